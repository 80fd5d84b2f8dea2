Imports Telroro.Tests.BE
Imports Telroro.Framework.Platform

Namespace IBLL
	''' <summary>
	''' Business contract for lists, with members identical to IDAL.Lists and ICAL.Lists.
	''' </summary>
	Public Interface Lists
		Function Read(session As ESSession, listGID As Guid) As Telroro.Tests.BE.Lists
		Sub Save(session As ESSession, listDataSet As Telroro.Tests.BE.Lists)
		''' <summary>
		''' This Save overload adds a namespace name string, so an implementing class must supply
		''' both Save overloads.
		''' </summary>
		Sub Save(session As ESSession, listDataSet As Telroro.Tests.BE.Lists, namespaceName As String)
		Function ReadAll(session As ESSession) As Telroro.Tests.BE.Lists
		''' <summary>
		''' Like Save, ReadAll comes in a session-only form and a form that also takes a namespace
		''' name string.
		''' </summary>
		Function ReadAll(session As ESSession, nameSpaceName As String) As Telroro.Tests.BE.Lists
		Sub Delete(session As ESSession, listGID As Guid)
		''' <summary>
		''' This method takes a test case GID rather than a list GID.
		''' </summary>
		Function DoesTestCaseParticipateInList(session As ESSession, testCaseGID As Guid) As Boolean
	End Interface
End Namespace
