Public Class myCode
    Public Enum enm
        Encrypt
        Dekrypt
    End Enum
    Public Shared Function makeCode(ByVal text As String, ByVal e As enm) As String
        Dim Tmp As Integer
        Dim newString As String = ""
        text = Trim(text)
        makeCode = ""
        If e = enm.Encrypt Then
            For Tmp = 0 To text.Length - 1
                makeCode = makeCode & (7 * Asc(text(Tmp)))
                makeCode = makeCode + "x"
            Next
        ElseIf e = enm.Dekrypt Then
            For Tmp = 0 To text.Length - 1
                If CStr(text(Tmp)) <> "x" Then
                    newString = newString + text(Tmp)
                Else
                    makeCode = makeCode + Chr((CInt(newString) / 7))
                    newString = ""
                End If
            Next
        End If
    End Function
End Class
