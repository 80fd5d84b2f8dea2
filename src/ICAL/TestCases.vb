' Contract for test case data sets: read by GUID, name or description, read all with or without a
' namespace, save, delete, and read all for export.
Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace ICAL
	Public Interface TestCases
		Function Read(session As ESSession, testCaseGID As Guid) As Telroro.Tests.BE.TestCases
		Sub Save(session As ESSession, testCaseDataSet As Telroro.Tests.BE.TestCases)
		Sub Save(session As ESSession, testCaseDataSet As Telroro.Tests.BE.TestCases, namespaceName As String)
		Function ReadAll(session As ESSession) As Telroro.Tests.BE.TestCases
		Function ReadAll(session As ESSession, nameSpaceName As String) As Telroro.Tests.BE.TestCases
        ''' <summary>
        ''' Separate from both ReadAll overloads and takes no namespace name.
        ''' </summary>
        Function ReadAllForExport(session As ESSession) As Telroro.Tests.BE.TestCases
        Sub Delete(session As ESSession, testCaseGID As Guid)
        ''' <summary>
        ''' Name and description lookups return a whole TestCases data set, which can hold several
        ''' rows or none.
        ''' </summary>
        Function ReadByName(session As ESSession, name As String) As Telroro.Tests.BE.TestCases
        Function ReadByDescription(session As ESSession, description As String) As Telroro.Tests.BE.TestCases
    End Interface
End Namespace
