' Exception carrying an optional test case GUID; when built with the message-only constructor,
' TestCaseGID stays Guid.Empty.
Namespace IEngine.Exceptions
	Public Class TestCaseExecutionStoppedException
		Inherits ApplicationException
		Private _testCaseGID As Guid = Guid.Empty
		Public ReadOnly Property TestCaseGID() As Guid
			Get
				Return _testCaseGID
			End Get
		End Property
		Public Sub New(message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(message As String, testCaseGID As Guid)
			MyBase.New(message)
			_testCaseGID = testCaseGID
		End Sub
	End Class
End Namespace
