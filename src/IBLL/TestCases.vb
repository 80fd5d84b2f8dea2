Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace IBLL
	''' <summary>
	''' Business contract for test cases.
	''' </summary>
	Public Interface TestCases
		Function Read(session As ESSession, testCaseGID As Guid) As Telroro.Tests.BE.TestCases
		Sub Save(session As ESSession, testCaseDataSet As Telroro.Tests.BE.TestCases)
		''' <summary>
		''' An implementing class must supply both Save overloads, the plain one and this one with a
		''' namespace name string.
		''' </summary>
		Sub Save(session As ESSession, testCaseDataSet As Telroro.Tests.BE.TestCases, namespaceName As String)
		Function ReadAll(session As ESSession) As Telroro.Tests.BE.TestCases
		''' <summary>
		''' ReadAll pairs with Save: one form takes only the session and the other also takes a
		''' namespace name string.
		''' </summary>
		Function ReadAll(session As ESSession, nameSpaceName As String) As Telroro.Tests.BE.TestCases
		''' <summary>
		''' ReadAllForExport is separate from ReadAll and has no namespace overload.
		''' </summary>
		Function ReadAllForExport(session As ESSession) As Telroro.Tests.BE.TestCases
		Sub Delete(session As ESSession, testCaseGID As Guid)
		''' <summary>
		''' This lookup takes a name string rather than a GID and returns the same TestCases type as
		''' Read.
		''' </summary>
		Function ReadByName(session As ESSession, name As String) As Telroro.Tests.BE.TestCases
		''' <summary>
		''' Like ReadByName, this lookup takes a plain string, here a description, and returns a
		''' TestCases value.
		''' </summary>
		Function ReadByDescription(session As ESSession, description As String) As Telroro.Tests.BE.TestCases
	End Interface
End Namespace
