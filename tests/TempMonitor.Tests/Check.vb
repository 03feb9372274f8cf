' The test's assertions.
Module Check
    ''' <summary>
    ''' A failure throws a plain Exception whose message carries what.
    ''' </summary>
    Sub IsTrue(ByVal condition As Boolean, ByVal what As String)
        If Not condition Then Throw New Exception("expected true: " & what)
    End Sub

    Sub IsFalse(ByVal condition As Boolean, ByVal what As String)
        IsTrue(Not condition, what)
    End Sub

    ''' <summary>
    ''' Values of different types still count as equal when their strings match, so 1 and 1L pass,
    ''' as Dialogs' count against 1 needs.
    ''' </summary>
    Sub AreEqual(ByVal expected As Object, ByVal actual As Object)
        If Not Object.Equals(expected, actual) AndAlso CStr(expected) <> CStr(actual) Then
            Throw New Exception("expected " & CStr(expected) & ", got " & CStr(actual))
        End If
    End Sub
End Module
