Namespace BE
	Public Class Sets
		Inherits DataSet

		Public Sub New()
			Dim sets As DataTable = Tables.Add("Sets")
			sets.PrimaryKey = {sets.Columns.Add("SetGID", GetType(Guid))}
			sets.Columns.Add("Name")
			Dim setLists As DataTable = Tables.Add("SetLists")
			' The relation ties each SetLists row to its set, and deleting the set row cascades to
			' those rows.
			Relations.Add(sets.PrimaryKey(0), setLists.Columns.Add("SetGID", GetType(Guid)))
			setLists.Columns.Add("ListGID", GetType(Guid))
		End Sub
	End Class
End Namespace
