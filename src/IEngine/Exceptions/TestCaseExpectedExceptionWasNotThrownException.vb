' Exception holding only a message, with nothing added beyond ApplicationException.
Namespace IEngine.Exceptions
	Public Class TestCaseExpectedExceptionWasNotThrownException
		Inherits ApplicationException
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
	End Class
End Namespace
