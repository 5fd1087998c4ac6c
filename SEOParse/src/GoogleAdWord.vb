Public Class GoogleAdWord
    Inherits AdWord

End Class
