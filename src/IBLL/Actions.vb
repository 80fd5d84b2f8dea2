' Contract for reading one action by its GUID, reading every action, and saving an Actions data
' set, each within a session.
Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace IBLL
	Public Interface Actions
		Function Read(session As ESSession, actionGID As Guid) As Telroro.Tests.BE.Actions
		Sub Save(session As ESSession, actionDataSet As Telroro.Tests.BE.Actions)
		Function ReadAll(session As ESSession) As Telroro.Tests.BE.Actions
	End Interface
End Namespace
