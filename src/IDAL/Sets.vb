' Declares a single read of a Sets data set by GUID.
Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace IDAL
	Public Interface Sets
		Function Read(session As ESSession, setGID As Guid) As Telroro.Tests.BE.Sets
	End Interface
End Namespace
