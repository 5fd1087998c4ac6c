''' <summary>
''' Signals that Wordtracker has refused further free searches for the day.
''' </summary>
Public Class WordtrackerException
	Inherits Exception
	
	Public Sub New(ByVal message As String)
		Call MyBase.New(message)
	End Sub
	
End Class
