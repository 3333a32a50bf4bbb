''' <summary>
''' Converts text and DataTable cells between plain Unicode and numeric character references such as
''' "&amp;#233;", and can pass them through EncryptEngine when SharedVariables.UseEncryption is on.
''' ConvertToHTML_ and ConvertToHTML_back handle single strings. The table routines walk every row
''' and column, write results back into the cells in place, and call the string routines with the
''' flag False because they call EncryptEngine themselves. The back routines also turn
''' "$$$"-separated values into space-separated text, and they decrypt any string cell that starts
''' with "*".
''' </summary>
Public Class HtmlConverter
    ''' <summary>
    ''' Pass CheckEncrypt False when the text must not be encrypted here, as the table routine does.
    ''' </summary>
    Public Shared Function ConvertToHTML_(ByVal text As String, Optional ByVal CheckEncrypt As Boolean = True) As String
        If text Is Nothing Then Return Nothing

        ' For Each walks the string as it was when the loop began, so reassigning text inside the
        ' loop does not disturb it. A repeated character only causes a second Replace that finds
        ' nothing. A character outside the Basic Multilingual Plane arrives as two surrogate
        ' halves, and each half is encoded on its own because both are above 128.
        For Each a As Char In text
            ' Only code points above 128 are encoded, e.g. "é" (233) becomes "&#233;". Replace
            ' converts every occurrence of that character at once.
            If (AscW(a) > 128) Then
                Dim HTMLCODE As String = "&#" & AscW(a) & ";"

                text = text.Replace(a, HTMLCODE)
            End If
        Next

        ' Encoding runs before encryption, so the encrypted text carries the references;
        ' ConvertToHTML_back undoes the two steps in reverse order.
        If CheckEncrypt AndAlso SharedVariables.UseEncryption Then text = EncryptEngine.ConvertToEncrypted(text)

        Return text
    End Function

    Public Shared Function ConvertToHTML_back(ByVal text As String, Optional ByVal CheckDecrypt As Boolean = True) As String
        If text Is Nothing Then Return Nothing
        ' Decryption comes first, mirroring ConvertToHTML_; otherwise the "&#" search below would
        ' scan encrypted text.
        If CheckDecrypt Then
            If SharedVariables.UseEncryption Then text = EncryptEngine.ConvertToDecrypted(text)
        End If

        Dim start As Integer = 0
        Dim currentIndexAt As Integer = 0
        Dim theCode As String = Nothing

        Dim theText As String = text
        ' Text without any reference is returned at once, already decrypted if that step ran.
        If text.IndexOf("&#") = -1 Then Return text

        ' Positions are read from theText, an untouched copy, while replacements go into text, so
        ' shrinking text does not shift the positions being scanned. Starting at 1 lets the check
        ' look at the character before "#".
        For i As Integer = 1 To theText.Length - 1

            Dim c As String = theText.Chars(i)


            If c = "#" And theText.Chars(i - 1) = "&" Then
                currentIndexAt = theText.IndexOf(";", i + 1)
                Dim codeValue As Integer
                ' A code is accepted only when a ";" follows and everything between "#" and it is
                ' plain digits with a value up to 65535. NumberStyles.None rejects signs, spaces
                ' and hex. For example, "caf&#233;" at i = 4 finds ";" at 8 and reads "233".
                If currentIndexAt > i AndAlso Integer.TryParse(theText.Substring(i + 1, currentIndexAt - i - 1), Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, codeValue) AndAlso codeValue <= 65535 Then
                    theCode = theText.Substring(i + 1, currentIndexAt - i - 1)
                End If
            End If

            Dim HTMLCODE As String = "&#" & theCode & ";"

            'change code to unicode char
            Dim CONVERTED As String = ChrW(theCode)
            ' ChrW takes the digit string as a number, so "&#233;" becomes "é".
            text = text.Replace(HTMLCODE, CONVERTED)

        Next i

        ' A reference that failed the check, such as "&#x41;" or "&#70000;", stays in the result
        ' unchanged.
        Return text


    End Function
    ''' <summary>
    ''' Reverses ConvertTableHTML for a DataTable in place, working cell by cell: decryption or
    ''' "$$$" joining happens first, then reference decoding.
    ''' </summary>
    Public Shared Sub ConvertTableHTML_back(ByRef myTable As DataTable, Optional ByVal UseCode As Boolean = True)
        For i As Integer = 0 To myTable.Rows.Count - 1
            For j As Integer = 0 To myTable.Columns.Count - 1

                Dim theText As String = myTable.Rows(i)(j).ToString

                ' The type is checked by its name, so DBNull and numeric cells take the final Else
                ' branch, where only their ToString text is examined.
                If myTable.Rows(i)(j).GetType.ToString = "System.String" Then
                    If theText.Length > 0 Then
                        ' A leading "*" sends the cell to EncryptEngine.ConvertToDecrypted whether
                        ' or not UseEncryption is on.
                        If theText.Substring(0, 1) = "*" Then
                            If theText.IndexOf("$$$") > -1 Then
                                ' Split breaks on every single "$", so "p$$$q" gives "p", "", "",
                                ' "q". Empty pieces are skipped, each remaining piece is decrypted
                                ' separately, and the results are joined with spaces.
                                Dim arr() As String = theText.Split("$")
                                theText = ""
                                For ij As Integer = 0 To arr.Length - 1
                                    If arr(ij).Length > 0 Then
                                        theText &= (EncryptEngine.ConvertToDecrypted(arr(ij).Trim) & " ")
                                    End If
                                Next
                                myTable.Rows(i)(j) = theText.Trim
                            Else
                                theText = EncryptEngine.ConvertToDecrypted(theText)
                                myTable.Rows(i)(j) = theText.Trim
                            End If
                        Else
                            If theText.IndexOf("$$$") > -1 Then
                                ' Same joining without decryption: "a$$$b" becomes "a b".
                                Dim arr() As String = theText.Split("$")
                                theText = ""
                                For ij As Integer = 0 To arr.Length - 1
                                    If arr(ij).Length > 0 Then
                                        theText &= (arr(ij).Trim & " ")
                                    End If
                                Next
                                myTable.Rows(i)(j) = theText.Trim
                            End If
                        End If
                    Else
                        If theText.IndexOf("$$$") > -1 Then
                            Dim arr() As String = theText.Split("$")
                            theText = ""
                            For ij As Integer = 0 To arr.Length - 1

                                theText &= (arr(ij).Trim & " ")

                            Next
                            myTable.Rows(i)(j) = theText.Trim
                        End If
                    End If
                Else
                    If theText.IndexOf("$$$") > -1 Then
                        ' Unlike the string branches, empty pieces are kept here, so a value whose
                        ' text is "a$$$b" becomes the string "a   b" with three spaces.
                        Dim arr() As String = theText.Split("$")
                        theText = ""
                        For ij As Integer = 0 To arr.Length - 1

                            theText &= (arr(ij).Trim & " ")

                        Next
                        myTable.Rows(i)(j) = theText.Trim
                    End If
                End If

                ' theText now holds the decrypted or rejoined value, or the original text if
                ' neither step applied. References are therefore decoded after decryption, and
                ' False stops ConvertToHTML_back from decrypting a second time.
                If Not theText.IndexOf("&#") = -1 Then
                    If theText.IndexOf("$$$") > -1 Then
                        ' At this point only decrypted output can still contain "$$$"; each of its
                        ' pieces is decoded separately and rejoined with spaces.
                        Dim arr() As String = theText.Split("$")
                        theText = ""
                        For ij As Integer = 0 To arr.Length - 1
                            If arr(ij).Length > 0 Then
                                theText &= (ConvertToHTML_back(arr(ij).Trim, False) & " ")
                            End If
                        Next
                        myTable.Rows(i)(j) = theText.Trim
                    Else
                        theText = ConvertToHTML_back(theText, False)
                        myTable.Rows(i)(j) = theText.Trim
                    End If
                End If




            Next
        Next
    End Sub

    ''' <summary>
    ''' Encodes a DataTable in place: each non-empty String cell is first encrypted when UseCode and
    ''' UseEncryption are both on, then characters above 128 become references. Non-string cells and
    ''' empty strings are left untouched.
    ''' </summary>
    Public Shared Sub ConvertTableHTML(ByRef myTable As DataTable, Optional ByVal UseCode As Boolean = True)
        For i As Integer = 0 To myTable.Rows.Count - 1
            For j As Integer = 0 To myTable.Columns.Count - 1
                Dim theText As String = myTable.Rows(i)(j).ToString
                If myTable.Rows(i)(j).GetType.ToString = "System.String" Then
                    If UseCode Then
                        If theText.Length > 0 And SharedVariables.UseEncryption Then
                            ' The encrypted value is written back at once, and the encoding step
                            ' below then works on that encrypted text.
                            theText = EncryptEngine.ConvertToEncrypted(theText)
                            myTable.Rows(i)(j) = theText
                        End If
                    End If
                    ' Characters above 128 become codes; an encrypted value ("*...") has none.
                    ' False leaves encryption to UseCode above.
                    If theText.Length > 0 Then
                        theText = ConvertToHTML_(theText, False)
                        myTable.Rows(i)(j) = theText

                    End If


                End If
            Next
        Next


    End Sub

    ''' <summary>
    ''' Does the same steps as ConvertTableHTML_back, but myTable is late-bound, so any object whose
    ''' Rows and Columns expose Count and whose rows expose Item works. A missing member fails only
    ''' at run time, with a MissingMemberException.
    ''' </summary>
    Public Shared Sub ConvertObjectTableHTML_back(ByRef myTable As Object, Optional ByVal UseCode As Boolean = True)
        For i As Integer = 0 To myTable.Rows.Count - 1
            For j As Integer = 0 To myTable.Columns.Count - 1

                Dim theText As String = myTable.Rows(i).Item(j).ToString

                If myTable.Rows(i).Item(j).GetType.ToString = "System.String" Then
                    If theText.Length > 0 Then
                        ' A leading "*" marks the text for EncryptEngine.ConvertToDecrypted,
                        ' independent of UseEncryption.
                        If theText.Substring(0, 1) = "*" Then
                            If theText.IndexOf("$$$") > -1 Then
                                Dim arr() As String = theText.Split("$")
                                theText = ""
                                For ij As Integer = 0 To arr.Length - 1
                                    If arr(ij).Length > 0 Then
                                        theText &= (EncryptEngine.ConvertToDecrypted(arr(ij).Trim) & " ")
                                    End If
                                Next
                                myTable.Rows(i).Item(j) = theText.Trim
                            Else
                                theText = EncryptEngine.ConvertToDecrypted(theText)
                                myTable.Rows(i).Item(j) = theText.Trim
                            End If
                        Else
                            If theText.IndexOf("$$$") > -1 Then
                                Dim arr() As String = theText.Split("$")
                                theText = ""
                                For ij As Integer = 0 To arr.Length - 1
                                    If arr(ij).Length > 0 Then
                                        theText &= (arr(ij).Trim & " ")
                                    End If
                                Next
                                myTable.Rows(i).Item(j) = theText.Trim
                            End If
                        End If
                    Else
                        If theText.IndexOf("$$$") > -1 Then
                            Dim arr() As String = theText.Split("$")
                            theText = ""
                            For ij As Integer = 0 To arr.Length - 1

                                theText &= (arr(ij).Trim & " ")

                            Next
                            myTable.Rows(i).Item(j) = theText.Trim
                        End If
                    End If
                Else
                    If theText.IndexOf("$$$") > -1 Then
                        Dim arr() As String = theText.Split("$")
                        theText = ""
                        For ij As Integer = 0 To arr.Length - 1

                            theText &= (arr(ij).Trim & " ")

                        Next
                        myTable.Rows(i).Item(j) = theText.Trim
                    End If
                End If

                ' Decoding runs on the already decrypted or rejoined text, with False so that no
                ' second decryption happens.
                If Not theText.IndexOf("&#") = -1 Then
                    If theText.IndexOf("$$$") > -1 Then
                        Dim arr() As String = theText.Split("$")
                        theText = ""
                        For ij As Integer = 0 To arr.Length - 1
                            If arr(ij).Length > 0 Then
                                theText &= (ConvertToHTML_back(arr(ij).Trim, False) & " ")
                            End If
                        Next
                        myTable.Rows(i).Item(j) = theText.Trim
                    Else
                        theText = ConvertToHTML_back(theText, False)
                        myTable.Rows(i).Item(j) = theText.Trim
                    End If

                End If




            Next
        Next



    End Sub

End Class
