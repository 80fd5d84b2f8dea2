Namespace BE
	Public Class Lists
		Inherits DataSet

		Public Sub New()
			Dim lists As DataTable = Tables.Add("Lists")
			lists.PrimaryKey = {lists.Columns.Add("ListGID", GetType(Guid))}
			lists.Columns.Add("Name")
			lists.Columns.Add("Namespace")
			Dim listTestCases As DataTable = Tables.Add("ListTestCases")
			' Relations.Add also adds a foreign key that cascades deletes, so removing or
			' filtering out a list row drops its ListTestCases rows too.
			Relations.Add(lists.PrimaryKey(0), listTestCases.Columns.Add("ListGID", GetType(Guid)))
			listTestCases.Columns.Add("TestCaseGID", GetType(Guid))
		End Sub
	End Class
End Namespace
