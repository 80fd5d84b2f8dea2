Imports Telroro.Framework.Platform
Imports Telroro.Tests.IEngine.Exceptions

''' <summary>
''' Each test gets a new instance, hence its own folder, engine and heap, whose "log" starts empty.
''' </summary>
Public Class EngineTests
	Private ReadOnly session As New ESSession With {.DataFolder = Directory.CreateTempSubdirectory().FullName}
	Private ReadOnly engine As IEngine.Engine = New Engine.Engine()
	Private ReadOnly heap As New Dictionary(Of String, Object) From {{"log", ""}}

	Public Shared Sub First(heap As IDictionary(Of String, Object), paramValues As IDictionary(Of String, Object))
		' Appends "1" and then every parameter value, so {"name", "x"} gives "1x".
		heap("log") &= "1" & String.Concat(paramValues.Values)
	End Sub

	Public Shared Sub Second(heap As IDictionary(Of String, Object), paramValues As IDictionary(Of String, Object))
		heap("log") &= "2"
	End Sub

	Public Shared Sub Fail(heap As IDictionary(Of String, Object), paramValues As IDictionary(Of String, Object))
		' The engine receives this wrapped in TargetInvocationException and compares the inner
		' exception's full name, System.FormatException.
		Throw New FormatException("bad input")
	End Sub

	''' <summary>
	''' Stores one action per method name, in order, each pointing at a Shared method of this class,
	''' plus a test case that runs them.
	''' </summary>
	Private Function SaveTestCase(expectedException As String, ParamArray methodNames As String()) As Guid
		Dim testCaseGID As Guid = Guid.NewGuid()
		Dim testCase As New BE.TestCases()
		Dim actions As New BE.Actions()
		' Positional values fill Name, Description, Namespace and ExpectedException; Nothing
		' leaves ExpectedException unset, so no exception is expected.
		testCase.Tables(0).Rows.Add(testCaseGID, "Case", Nothing, Nothing, expectedException)
		For Each methodName As String In methodNames
			Dim actionGID As Guid = Guid.NewGuid()
			' The assembly-qualified name lets Type.GetType find this class from the engine's
			' assembly.
			actions.Tables(0).Rows.Add(actionGID, methodName, GetType(EngineTests).AssemblyQualifiedName, methodName)
			testCase.Tables(1).Rows.Add(testCaseGID, actionGID)
		Next
		' Actions.Save only replaces matching GIDs, so actions from earlier calls in the same test
		' stay stored.
		Call New BLL.Actions().Save(session, actions)
		Call New BLL.TestCases().Save(session, testCase)
		Return testCaseGID
	End Function

	<Fact>
	Public Sub ExecuteTestCaseRunsActionsInOrderWithParameterValues()
		engine.ExecuteTestCase(session, SaveTestCase(Nothing, "First", "Second"), heap, New Dictionary(Of String, Object) From {{"name", "x"}})
		' First writes "1x", then Second appends "2".
		Assert.Equal("1x2", CStr(heap("log")))
	End Sub

	<Fact>
	Public Sub ExceptionsDecideTheOutcome()
		Dim none As New Dictionary(Of String, Object)()
		' Fail throws the expected exception, so the engine returns before First runs and the log
		' stays empty.
		engine.ExecuteTestCase(session, SaveTestCase("System.FormatException", "Fail", "First"), heap, none)
		Assert.Equal("", CStr(heap("log")))
		' First throws nothing, so the expected FormatException is reported as not thrown.
		Assert.Throws(Of TestCaseExpectedExceptionWasNotThrownException)(Sub() engine.ExecuteTestCase(session, SaveTestCase("System.FormatException", "First"), heap, none))
		Dim stopped As Guid = SaveTestCase("System.ArgumentException", "Fail")
		' FormatException is not the expected ArgumentException, so the run stops with Fail's
		' message and this GID.
		Dim ex = Assert.Throws(Of TestCaseExecutionStoppedException)(Sub() engine.ExecuteTestCase(session, stopped, heap, none))
		Assert.Equal(stopped, ex.TestCaseGID)
		Assert.Equal("bad input", ex.Message)
	End Sub

	<Fact>
	Public Sub ExecuteSetRunsItsListsTestCasesInOrder()
		Dim listGID As Guid = Guid.NewGuid()
		Dim list As New BE.Lists()
		list.Tables(0).Rows.Add(listGID, "Smoke")
		list.Tables(1).Rows.Add(listGID, SaveTestCase(Nothing, "First"))
		' Rows keep their order, so the first test case runs before the second.
		list.Tables(1).Rows.Add(listGID, SaveTestCase(Nothing, "Second"))
		Call New BLL.Lists().Save(session, list)
		Dim setGID As Guid = Guid.NewGuid()
		Dim sets As New BE.Sets()
		sets.Tables(0).Rows.Add(setGID, "Nightly")
		sets.Tables(1).Rows.Add(setGID, listGID)
		' BLL.Sets only reads, so the set is written straight to the file Store reads for BE.Sets,
		' which is named after the type.
		sets.WriteXml(Path.Combine(session.DataFolder, "Sets.xml"))
		engine.ExecuteSet(session, setGID, heap)
		' First adds "1" with no parameter values, then Second adds "2".
		Assert.Equal("12", CStr(heap("log")))
	End Sub
End Class
