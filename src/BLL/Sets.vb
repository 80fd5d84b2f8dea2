Imports Telroro.Framework.Platform

Namespace BLL
	Public Class Sets
		Inherits Store(Of BE.Sets)
		Implements IBLL.Sets

		Public Function Read(session As ESSession, setGID As Guid) As BE.Sets Implements IBLL.Sets.Read
			' Reading is the only operation offered here; the tests store sets by writing Sets.xml
			' directly.
			Return Filter(session, "SetGID", setGID)
		End Function
	End Class
End Namespace
