Imports Telroro.Framework.Platform
Imports Telroro.Tests.IEngine.Exceptions

Namespace Engine
	Public Class Engine
		Implements IEngine.Engine

		''' <summary>
		''' Each BLL object reads the session's data folder on every call, so the engine keeps no
		''' data between runs.
		''' </summary>
		Private ReadOnly _testCases As IBLL.TestCases = New BLL.TestCases()
		Private ReadOnly _lists As IBLL.Lists = New BLL.Lists()
		Private ReadOnly _sets As IBLL.Sets = New BLL.Sets()
		Private ReadOnly _actions As IBLL.Actions = New BLL.Actions()

		''' <summary>
		''' Runs the test case's actions in order; it passes when the exception that it expects is thrown.
		''' </summary>
		Public Sub ExecuteTestCase(session As ESSession, testCaseGID As Guid, heap As IDictionary(Of String, Object), paramValues As IDictionary(Of String, Object)) Implements IEngine.Engine.ExecuteTestCase
			' Precondition: testCaseGID must be stored, since Rows(0) below reads its single row.
			Dim testCase As BE.TestCases = _testCases.Read(session, testCaseGID)
			' An unset ExpectedException reads as an empty string, meaning no exception is
			' expected.
			Dim expected As String = testCase.Tables(0).Rows(0)("ExpectedException").ToString()
			For Each testCaseAction As DataRow In testCase.Tables("TestCaseActions").Rows
				' Each referenced action must be stored as well.
				Dim action As DataRow = _actions.Read(session, testCaseAction("ActionGID")).Tables(0).Rows(0)
				Try
					' The method is found by name on a type resolved from its stored name and
					' invoked with no instance, so it must be Shared or a Module member taking the
					' heap and parameter values; exceptions it throws arrive wrapped in
					' TargetInvocationException.
					Type.GetType(action("TypeName"), True).GetMethod(action("MethodName")).Invoke(Nothing, {heap, paramValues})
				Catch ex As Reflection.TargetInvocationException
					' An exact full-name match ends the test case as passed and skips its
					' remaining actions; for example, Fail then First with System.FormatException
					' expected leaves First unrun.
					If ex.InnerException.GetType().FullName = expected Then Return
					' Any other exception stops the run with the action's message and the test
					' case GID.
					Throw New TestCaseExecutionStoppedException(ex.InnerException.Message, testCaseGID)
				End Try
			Next
			' Reached only when every action ran without throwing.
			If expected <> "" Then Throw New TestCaseExpectedExceptionWasNotThrownException("Expected exception " & expected & " was not thrown.")
		End Sub

		Public Sub ExecuteSet(session As ESSession, setGID As Guid, heap As IDictionary(Of String, Object)) Implements IEngine.Engine.ExecuteSet
			' Lists run in the order of the set's SetLists rows, and all of them share one heap.
			For Each setList As DataRow In _sets.Read(session, setGID).Tables("SetLists").Rows
				ExecuteList(session, setList("ListGID"), heap)
			Next
		End Sub

		Public Sub ExecuteList(session As ESSession, listGID As Guid, heap As IDictionary(Of String, Object)) Implements IEngine.Engine.ExecuteList
			For Each listTestCase As DataRow In _lists.Read(session, listGID).Tables("ListTestCases").Rows
				' Each test case gets fresh, empty parameter values but the same heap, so later
				' test cases see what earlier ones stored.
				ExecuteTestCase(session, listTestCase("TestCaseGID"), heap, New Dictionary(Of String, Object)())
			Next
		End Sub
	End Class
End Namespace
