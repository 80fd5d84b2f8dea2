Imports Telroro.Framework.Platform

Namespace BLL
	Public Class Lists
		Inherits Store(Of BE.Lists)
		Implements IBLL.Lists

		Public Function Read(session As ESSession, listGID As Guid) As BE.Lists Implements IBLL.Lists.Read
			Return Filter(session, "ListGID", listGID)
		End Function

		Public Sub Save(session As ESSession, listDataSet As BE.Lists) Implements IBLL.Lists.Save
			Put(session, listDataSet)
		End Sub

		''' <summary>
		''' Stamps namespaceName on each list row of the passed data set itself before storing it.
		''' </summary>
		Public Sub Save(session As ESSession, listDataSet As BE.Lists, namespaceName As String) Implements IBLL.Lists.Save
			Put(session, listDataSet, namespaceName)
		End Sub

		Public Function ReadAll(session As ESSession) As BE.Lists Implements IBLL.Lists.ReadAll
			Return Load(session)
		End Function

		Public Function ReadAll(session As ESSession, nameSpaceName As String) As BE.Lists Implements IBLL.Lists.ReadAll
			' Exact match on Namespace; lists saved without one hold no value and are never
			' returned here.
			Return Filter(session, "Namespace", nameSpaceName)
		End Function

		Public Sub Delete(session As ESSession, listGID As Guid) Implements IBLL.Lists.Delete
			' Deleting the list row cascades to its ListTestCases rows before the file is
			' rewritten.
			Remove(session, listGID)
		End Sub

		Public Function DoesTestCaseParticipateInList(session As ESSession, testCaseGID As Guid) As Boolean Implements IBLL.Lists.DoesTestCaseParticipateInList
			' Scans every stored list's ListTestCases rows; the test case delete strategy calls
			' this to refuse deleting a test case that is still listed.
			Return Load(session).Tables("ListTestCases").Select().Any(Function(row) row("TestCaseGID").Equals(testCaseGID))
		End Function
	End Class
End Namespace
