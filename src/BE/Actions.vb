Namespace BE
	Public Class Actions
		Inherits DataSet

		''' <summary>
		''' Callers pass row values positionally in column order ActionGID, Name, TypeName,
		''' MethodName; the untyped columns hold strings.
		''' </summary>
		Public Sub New()
			Dim actions As DataTable = Tables.Add("Actions")
			actions.PrimaryKey = {actions.Columns.Add("ActionGID", GetType(Guid))}
			actions.Columns.Add("Name")
			actions.Columns.Add("TypeName")
			actions.Columns.Add("MethodName")
		End Sub
	End Class
End Namespace
