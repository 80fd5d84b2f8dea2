Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace IBLL
	''' <summary>
	''' Only Read is declared here: there is no Save, ReadAll or Delete.
	''' </summary>
	Public Interface Sets
		Function Read(session As ESSession, setGID As Guid) As Telroro.Tests.BE.Sets
	End Interface
End Namespace
