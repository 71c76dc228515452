Module DVFlagExtention
    Public Function GetNameMultiLine(ByVal this As DVFlag) As String
        If DVFlag.避難してきた方 = this Then
            ' VB strings have no escapes, so "\n" stays a backslash followed by n.
            Return "避難して\nきた方"
        ElseIf DVFlag.市外へ避難した方 = this Then
            Return "市外へ避難\nした方"
        ElseIf DVFlag.支援対象者 = this Then
            Return "支援対象者"
        Else
            Return ""
        End If
    End Function

End Module
