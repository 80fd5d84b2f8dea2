Imports Telroro.Framework.Platform
Imports Telroro.Tests

''' <summary>
''' Saves an action and a test case that runs it, runs the test case and prints what it left in the heap.
''' Arguments: a data folder and a name.
''' </summary>
Module Program
	Public Sub Greet(heap As IDictionary(Of String, Object), paramValues As IDictionary(Of String, Object))
		heap("greeting") = "Hello, " & paramValues("name") & "!"
	End Sub

	Sub Main(args As String())
		Dim session As New ESSession With {.DataFolder = Directory.CreateDirectory(args(0)).FullName}
		Dim actionGID As Guid = Guid.NewGuid()
		Dim action As New BE.Actions()
		action.Tables(0).Rows.Add(actionGID, "Greet", GetType(Program).AssemblyQualifiedName, "Greet")
		Dim actions As IBLL.Actions = New BLL.Actions()
		actions.Save(session, action)
		Dim testCaseGID As Guid = Guid.NewGuid()
		Dim testCase As New BE.TestCases()
		testCase.Tables(0).Rows.Add(testCaseGID, "Greeting")
		testCase.Tables(1).Rows.Add(testCaseGID, actionGID)
		Dim testCases As IBLL.TestCases = New BLL.TestCases()
		testCases.Save(session, testCase)
		Dim heap As New Dictionary(Of String, Object)()
		Dim engine As IEngine.Engine = New Engine.Engine()
		engine.ExecuteTestCase(session, testCaseGID, heap, New Dictionary(Of String, Object) From {{"name", args(1)}})
		Console.WriteLine(heap("greeting"))
	End Sub
End Module
