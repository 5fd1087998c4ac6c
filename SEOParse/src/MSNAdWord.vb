''' <summary>
''' Adds no members; behaves exactly as its base, AdWord.
''' </summary>
Public Class MSNAdWord
    Inherits AdWord
End Class
