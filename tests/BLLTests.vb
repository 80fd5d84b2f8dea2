Imports Telroro.Framework.Platform

''' <summary>
''' xUnit makes a new instance for each test, so each test gets its own temporary data folder and
''' GID.
''' </summary>
Public Class BLLTests
	Private ReadOnly session As New ESSession With {.DataFolder = Directory.CreateTempSubdirectory().FullName}
	Private ReadOnly testCases As IBLL.TestCases = New BLL.TestCases()
	Private ReadOnly testCaseGID As Guid = Guid.NewGuid()

	Private Function NewTestCase(gid As Guid, name As String) As BE.TestCases
		Dim testCase As New BE.TestCases()
		' The description becomes the name plus " test", which ReadByDescription below looks up;
		' Namespace and ExpectedException stay unset.
		testCase.Tables(0).Rows.Add(gid, name, name & " test")
		' The action row points at a GID under which no action is stored; these tests never run
		' it.
		testCase.Tables(1).Rows.Add(gid, Guid.NewGuid())
		Return testCase
	End Function

	<Fact>
	Public Sub SavedTestCaseIsFoundByEveryReadAndReplacedOnSave()
		testCases.Save(session, NewTestCase(testCaseGID, "Login"), "Shop")
		' Saving the same GID again replaces the stored case and its action row instead of adding
		' them, so the counts below are 2, not 3.
		testCases.Save(session, NewTestCase(testCaseGID, "Login"), "Shop")
		' A different namespace keeps this case out of ReadAll(session, "Shop").
		testCases.Save(session, NewTestCase(Guid.NewGuid(), "Logout"), "Other")
		For Each found As BE.TestCases In {testCases.Read(session, testCaseGID), testCases.ReadByName(session, "Login"), testCases.ReadByDescription(session, "Login test"), testCases.ReadAll(session, "Shop")}
			Assert.Equal(testCaseGID, found.Tables(0).Rows.Cast(Of DataRow).Single()("TestCaseGID"))
			Assert.Single(found.Tables("TestCaseActions").Rows)
		Next
		For Each found As BE.TestCases In {testCases.ReadAll(session), testCases.ReadAllForExport(session)}
			Assert.Equal(2, found.Tables(0).Rows.Count)
			Assert.Equal(2, found.Tables(1).Rows.Count)
		Next
	End Sub

	<Fact>
	Public Sub TestCaseThatAListRunsIsNotDeleted()
		Dim lists As IBLL.Lists = New BLL.Lists()
		Dim listGID As Guid = Guid.NewGuid()
		testCases.Save(session, NewTestCase(testCaseGID, "Login"))
		Dim list As New BE.Lists()
		list.Tables(0).Rows.Add(listGID, "Smoke")
		list.Tables(1).Rows.Add(listGID, testCaseGID)
		lists.Save(session, list)
		Assert.True(lists.DoesTestCaseParticipateInList(session, testCaseGID))
		' The listed test case makes PreDelete throw, and the read that follows checks the case
		' survived.
		Assert.Throws(Of InvalidOperationException)(Sub() testCases.Delete(session, testCaseGID))
		Assert.Single(testCases.Read(session, testCaseGID).Tables(0).Rows)
		lists.Delete(session, listGID)
		' With the list gone nothing refers to the case, and the cascade also clears its
		' TestCaseActions row.
		testCases.Delete(session, testCaseGID)
		Assert.Empty(testCases.ReadAll(session).Tables(0).Rows)
		Assert.Empty(testCases.ReadAll(session).Tables(1).Rows)
	End Sub
End Class
