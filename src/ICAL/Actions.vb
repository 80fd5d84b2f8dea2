' Declares the same action operations as the other Actions interfaces: read one by GUID, read all,
' and save a data set.
Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace ICAL
    Public Interface Actions
		Function Read(session As ESSession, actionGID As Guid) As Telroro.Tests.BE.Actions
		Sub Save(session As ESSession, actionDataSet As Telroro.Tests.BE.Actions)
		Function ReadAll(session As ESSession) As Telroro.Tests.BE.Actions
	End Interface
End Namespace
