Imports Telroro.Framework.Platform

Namespace BLL
	''' <summary>
	''' Keeps every entity of one kind in one XML file in the session's DataFolder, named after T.
	''' </summary>
	Public MustInherit Class Store(Of T As {DataSet, New})
		Private Function FileOf(session As ESSession) As String
			Return Path.Combine(session.DataFolder, GetType(T).Name & ".xml")
		End Function

		Protected Function Load(session As ESSession) As T
			Dim data As New T()
			If File.Exists(FileOf(session)) Then data.ReadXml(FileOf(session))
			Return data
		End Function

		''' <summary>
		''' The stored entities whose column in the first table equals value, with their child rows.
		''' </summary>
		Protected Function Filter(session As ESSession, column As String, value As Object) As T
			Dim data As T = Load(session)
			For Each row As DataRow In data.Tables(0).Select()
				If Not row(column).Equals(value) Then row.Delete()
			Next
			data.AcceptChanges()
			Return data
		End Function

		Protected Sub Put(session As ESSession, data As T)
			Dim stored As T = Load(session)
			For Each row As DataRow In data.Tables(0).Rows
				stored.Tables(0).Rows.Find(row(0))?.Delete()
			Next
			stored.AcceptChanges()
			stored.Merge(data)
			stored.WriteXml(FileOf(session))
		End Sub

		Protected Sub Put(session As ESSession, data As T, namespaceName As String)
			For Each row As DataRow In data.Tables(0).Rows
				row("Namespace") = namespaceName
			Next
			Put(session, data)
		End Sub

		Friend Sub Remove(session As ESSession, entityGID As Guid)
			Dim stored As T = Load(session)
			stored.Tables(0).Rows.Find(entityGID)?.Delete()
			stored.WriteXml(FileOf(session))
		End Sub
	End Class
End Namespace
