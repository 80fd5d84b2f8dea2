' Stand-in for the maker's platform library, which cannot be had here:
' a session carries only the folder where the business classes keep their data files.
Namespace Platform
	Public Class ESSession
		Public Property DataFolder As String
	End Class
End Namespace
