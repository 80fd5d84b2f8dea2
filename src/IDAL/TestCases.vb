' Contract for test case data sets: lookups by GUID, name or description, namespace-scoped or
' unscoped read-all and save, an export read, and delete.
Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace IDAL
	Public Interface TestCases
		Function Read(session As ESSession, testCaseGID As Guid) As Telroro.Tests.BE.TestCases
		Sub Save(session As ESSession, testCaseDataSet As Telroro.Tests.BE.TestCases)
		Sub Save(session As ESSession, testCaseDataSet As Telroro.Tests.BE.TestCases, namespaceName As String)
		Function ReadAll(session As ESSession) As Telroro.Tests.BE.TestCases
		Function ReadAll(session As ESSession, nameSpaceName As String) As Telroro.Tests.BE.TestCases
		Function ReadAllForExport(session As ESSession) As Telroro.Tests.BE.TestCases
		Sub Delete(session As ESSession, testCaseGID As Guid)
		Function ReadByName(session As ESSession, name As String) As Telroro.Tests.BE.TestCases
		''' <summary>
		''' Like ReadByName, returns a data set that can hold several matching rows or none.
		''' </summary>
		Function ReadByDescription(session As ESSession, description As String) As Telroro.Tests.BE.TestCases
	End Interface
End Namespace
