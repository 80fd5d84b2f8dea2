' Splits deleting an entity into three separate calls, PreDelete, Delete and PostDelete, each
' given a session and the entity GUID.
Imports Telroro.Framework.Platform

Namespace IBLL.Strategies
	Public Interface Delete
		Sub PreDelete(session As ESSession, entityGID As Guid)
		Sub Delete(session As ESSession, entityGID As Guid)
		Sub PostDelete(session As ESSession, entityGID As Guid)
	End Interface
End Namespace
