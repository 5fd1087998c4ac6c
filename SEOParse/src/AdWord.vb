''' <summary>
''' One search-engine ad: its title, two text lines, display and destination URLs, local info and
''' its position among the ads of a search. Printed marks an ad already sent to the printer.
''' </summary>
Public Class AdWord
    Public Property Title As String
    Public Property TextLine1 As String
    Public Property TextLine2 As String
    Public Property URLLine As String
    Public Property DestinationURL As String
    Public Property LocalInfo As String
    Public Property Position As Long
    Public Property Printed As Boolean
End Class
