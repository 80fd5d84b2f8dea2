Namespace BE
	Public Class TestCases
		Inherits DataSet

		Public Sub New()
			Dim testCases As DataTable = Tables.Add("TestCases")
			testCases.PrimaryKey = {testCases.Columns.Add("TestCaseGID", GetType(Guid))}
			testCases.Columns.Add("Name")
			testCases.Columns.Add("Description")
			testCases.Columns.Add("Namespace")
			' Holds the full type name of the exception the engine should see thrown; the engine
			' compares it exactly, so a derived exception does not match.
			testCases.Columns.Add("ExpectedException")
			Dim testCaseActions As DataTable = Tables.Add("TestCaseActions")
			' Deleting a test case row cascades to its TestCaseActions rows, whose row order is
			' the order its actions run in.
			Relations.Add(testCases.PrimaryKey(0), testCaseActions.Columns.Add("TestCaseGID", GetType(Guid)))
			testCaseActions.Columns.Add("ActionGID", GetType(Guid))
		End Sub
	End Class
End Namespace
