Imports Telroro.Framework.Platform

Namespace BLL
	Public Class TestCases
		Inherits Store(Of BE.TestCases)
		Implements IBLL.TestCases

		Public Function Read(session As ESSession, testCaseGID As Guid) As BE.TestCases Implements IBLL.TestCases.Read
			Return Filter(session, "TestCaseGID", testCaseGID)
		End Function

		Public Sub Save(session As ESSession, testCaseDataSet As BE.TestCases) Implements IBLL.TestCases.Save
			Put(session, testCaseDataSet)
		End Sub

		Public Sub Save(session As ESSession, testCaseDataSet As BE.TestCases, namespaceName As String) Implements IBLL.TestCases.Save
			' Sets Namespace on every test case row of the given data set, then replaces stored
			' rows with the same GIDs.
			Put(session, testCaseDataSet, namespaceName)
		End Sub

		Public Function ReadAll(session As ESSession) As BE.TestCases Implements IBLL.TestCases.ReadAll
			Return Load(session)
		End Function

		Public Function ReadAll(session As ESSession, nameSpaceName As String) As BE.TestCases Implements IBLL.TestCases.ReadAll
			' Exact match; test cases saved without a namespace never appear here.
			Return Filter(session, "Namespace", nameSpaceName)
		End Function

		Public Function ReadAllForExport(session As ESSession) As BE.TestCases Implements IBLL.TestCases.ReadAllForExport
			' Same full load as ReadAll: every test case with all its action rows.
			Return Load(session)
		End Function

		Public Sub Delete(session As ESSession, testCaseGID As Guid) Implements IBLL.TestCases.Delete
			Dim strategy As IBLL.Strategies.Delete = New Strategies.DeleteTestCase()
			' PreDelete throws InvalidOperationException while any list still holds the test case,
			' so Delete below never runs then; Delete removes the row and, by cascade, its
			' TestCaseActions rows.
			strategy.PreDelete(session, testCaseGID)
			strategy.Delete(session, testCaseGID)
			strategy.PostDelete(session, testCaseGID)
		End Sub

		Public Function ReadByName(session As ESSession, name As String) As BE.TestCases Implements IBLL.TestCases.ReadByName
			' Exact, case-sensitive match through Equals; several test cases sharing a name are
			' all returned.
			Return Filter(session, "Name", name)
		End Function

		Public Function ReadByDescription(session As ESSession, description As String) As BE.TestCases Implements IBLL.TestCases.ReadByDescription
			' Same exact match, on Description.
			Return Filter(session, "Description", description)
		End Function
	End Class
End Namespace
