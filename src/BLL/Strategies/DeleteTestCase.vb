Imports Telroro.Framework.Platform

Namespace BLL.Strategies
	Public Class DeleteTestCase
		Implements IBLL.Strategies.Delete

		''' <summary>
		''' Refuses while a list still runs the test case, which it would otherwise run after it is gone.
		''' </summary>
		Public Sub PreDelete(session As ESSession, entityGID As Guid) Implements IBLL.Strategies.Delete.PreDelete
			If New Lists().DoesTestCaseParticipateInList(session, entityGID) Then Throw New InvalidOperationException("A list still runs test case " & entityGID.ToString() & ".")
		End Sub

		Public Sub Delete(session As ESSession, entityGID As Guid) Implements IBLL.Strategies.Delete.Delete
			Call New TestCases().Remove(session, entityGID)
		End Sub

		Public Sub PostDelete(session As ESSession, entityGID As Guid) Implements IBLL.Strategies.Delete.PostDelete
		End Sub
	End Class
End Namespace
