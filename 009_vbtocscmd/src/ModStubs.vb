' Debug-only helpers that log an exception's text or fail an assertion on unreachable paths.
Namespace vbtocscmd
Module ModStubs

    Sub HandleException(ByVal ex As Exception)
        Debug.WriteLine(ex.ToString & ", " & ex.Message)
    End Sub

	Sub ShouldntGetHere()
		Debug.Assert(False)
	End Sub
End Module
End Namespace
