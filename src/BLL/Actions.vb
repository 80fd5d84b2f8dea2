Imports Telroro.Framework.Platform

Namespace BLL
	Public Class Actions
		Inherits Store(Of BE.Actions)
		Implements IBLL.Actions

		Public Function Read(session As ESSession, actionGID As Guid) As BE.Actions Implements IBLL.Actions.Read
			' Returns a data set holding only the matching action, or no rows when the GID is not
			' stored.
			Return Filter(session, "ActionGID", actionGID)
		End Function

		Public Sub Save(session As ESSession, actionDataSet As BE.Actions) Implements IBLL.Actions.Save
			' Replaces any stored action with the same GID and keeps all others.
			Put(session, actionDataSet)
		End Sub

		Public Function ReadAll(session As ESSession) As BE.Actions Implements IBLL.Actions.ReadAll
			' Empty when no Actions.xml exists yet.
			Return Load(session)
		End Function
	End Class
End Namespace
