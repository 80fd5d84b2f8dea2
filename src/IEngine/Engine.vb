' Contract for running a test case, a set or a list by GUID, each receiving a caller-supplied heap
' dictionary keyed by string.
Imports Telroro.Framework.Platform
Imports System.Collections.Generic

Namespace IEngine
	Public Interface Engine
        ''' <summary>
        ''' Only test case execution also receives a dictionary of parameter values.
        ''' </summary>
        Sub ExecuteTestCase(session As ESSession, testCaseGID As Guid, heap As IDictionary(Of String, Object), paramValues As IDictionary(Of String, Object))
        Sub ExecuteSet(session As ESSession, setGID As Guid, heap As IDictionary(Of String, Object))
        Sub ExecuteList(session As ESSession, listGID As Guid, heap As IDictionary(Of String, Object))
    End Interface
End Namespace
