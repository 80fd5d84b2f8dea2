' Declares read-one, read-all and save operations for Actions data sets, each taking a session.
Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace IDAL
	Public Interface Actions
		Function Read(session As ESSession, actionGID As Guid) As Telroro.Tests.BE.Actions
		Sub Save(session As ESSession, actionDataSet As Telroro.Tests.BE.Actions)
		Function ReadAll(session As ESSession) As Telroro.Tests.BE.Actions
	End Interface
End Namespace
