''' <summary>
''' Gathers text helpers, the editor view settings, and the classes that persist service definitions
''' as XML. Utils trims and strips strings, tests whether a file is text, and reads a file with a
''' decoder chosen from its XML declaration. cService builds the per-name file paths under
''' PRO_Services. Its nested cHeader keeps one Destination row per file, and cFolder keeps a Folders
''' table in the file named after its list. Both round-trip their data through DataSet.ReadXml and
''' WriteXml.
''' </summary>
Public Class Utils
    Private Shared pSetPathTmp As String

    ' Editor view state chosen in the View menu (frmMain), kept so new editor tabs open the same way
    ' (SCide.Utils.SetScintillaToCurrentOptions applies it). The two enm values hold
    ' ScintillaNET.WhitespaceMode and ScintillaNET.LineWrappingMode; zoom is points added to the
    ' editor font; the margin width is in pixels, 0 hiding the line numbers (shown at start).
    Public Shared enmWhitespaceMode As Integer
    Public Shared enmLineWrappingMode As Integer
    Public Shared enmendOfLineToolStripMenuItem As Boolean
    Public Shared zoom As Integer
    Public Shared LINE_NUMBERS_MARGIN_WIDTH As Integer = 35

    ''' <summary>
    ''' Keeps at most the first 255 characters, so a 300-character string loses its last 45 and
    ''' shorter input comes back unchanged. Nothing throws on Length.
    ''' </summary>
    Public Shared Function ConvertString255(ByVal str As String) As String
        Dim r As String
        r = str
        If str.Length > 255 Then
            r = str.Substring(0, 255)
        End If
        Return r
    End Function

    ''' <summary>
    ''' Asks the shell to start excel with the path passed as the argument string exactly as given.
    ''' It returns without waiting for Excel.
    ''' </summary>
    Public Shared Sub StartExcelWithFileName(ByVal FileName As String)
        System.Diagnostics.Process.Start("excel", FileName)

    End Sub

    ''' <summary>
    ''' Reads the whole file with the reader's default decoding and calls it text unless it contains
    ''' Chr(2). Any read failure, such as a missing or locked file, also gives False.
    ''' </summary>
    Public Shared Function FindFileTypeIsText(ByVal FileName As String) As Boolean
        Dim pRetIsTextFile As Boolean
        Try
            Dim r As String
            Dim s As System.IO.StreamReader
            s = New System.IO.StreamReader(FileName)
            r = s.ReadToEnd()
            s.Close()
            s = Nothing
            If r.IndexOf(Chr(2)) <> -1 Then
                Return False
            End If
            pRetIsTextFile = True
            Return pRetIsTextFile
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes every CR and LF, paired or lone, so "a" &amp; vbCrLf &amp; "b" &amp; vbLf &amp; "c"
    ''' becomes "abc". Other whitespace is kept.
    ''' </summary>
    Public Shared Function RemoveEmptyCharacters(ByVal Input As String) As String
        Dim ret As String
        ret = Input
        ret = ret.Replace(vbCrLf, "")
        ret = ret.Replace(vbCr, "")
        ret = ret.Replace(vbLf, "")
        Return ret
    End Function

    ''' <summary>
    ''' Line breaks are stripped from both the input and Find before matching, so a Find written
    ''' across lines can still match. ReplaceWith is inserted as given. A Find made only of line
    ''' breaks becomes empty, and String.Replace throws on an empty search string.
    ''' </summary>
    Public Shared Function ReplaceString(ByVal Input As String, ByVal Find As String, ByVal ReplaceWith As String) As String
        Input = RemoveEmptyCharacters(Input)
        Find = RemoveEmptyCharacters(Find)
        Dim retString As String

        retString = Input.Replace(Find, ReplaceWith)

        Return retString
    End Function

    ''' <summary>
    ''' Returns the whole file as one string, choosing the decoder from the first line's XML
    ''' declaration. The labels UTF-8, UTF-16 and UTF-32 map to fixed encodings, and any other label
    ''' goes to Encoding.GetEncoding. A line without a readable declaration is treated as UTF-8. An
    ''' empty file gives "", and an empty first line returns only the text after it. On any error
    ''' the user sees a message box and gets sWholeFileOld.
    ''' </summary>
    Public Shared Function LoadStreamWithEncodingDetection(ByVal fileXML As String) As String
        Dim lineOne, encodingFormat As String
        ' This reader uses StreamReader's default decoding with byte-order-mark detection, and
        ' only its first line decides the path taken.
        Dim sFile As New System.IO.StreamReader(fileXML)
        Dim ReturnMe As String = ""
        encodingFormat = ""

        Dim sWholeFileOld As String
        sWholeFileOld = ""

        Dim sReaderDefaultUTF8 As System.IO.StreamReader
        Dim sReaderDefaultUTF16 As System.IO.StreamReader
        Dim sReaderDefaultUTF32 As System.IO.StreamReader

        Dim ecoding As System.Text.Encoding
        Dim sReader As System.IO.StreamReader

        Try

            lineOne = sFile.ReadLine

            If Not lineOne Is Nothing Then
                If lineOne.Length > 0 Then
                    Try
                        ' If either marker is absent, IndexOf gives -1 and Substring throws, which
                        ' the Catch below turns into UTF-8.
                        lineOne = lineOne.Substring(lineOne.IndexOf("<?"), lineOne.IndexOf("?>"))
                        If lineOne.ToUpper.IndexOf("ENCODING=") > -1 Then
                            ' Takes the text after ENCODING= up to the next space, then strips
                            ' quotes and a trailing ?>. For encoding="UTF-8"?>, this gives
                            ' "UTF-8"?>, then UTF-8?>, then UTF-8.
                            encodingFormat = lineOne.Substring(lineOne.ToUpper.IndexOf("ENCODING=") + 9).Trim().Split(" "c)(0)
                            encodingFormat = encodingFormat.Replace("""", "").Replace("'", "")
                            encodingFormat = encodingFormat.Replace("?>", "")
                        Else
                            ' A declaration without an encoding is UTF-8, as XML has it.
                            encodingFormat = "UTF-8"
                        End If

                    Catch ex As Exception
                        encodingFormat = "UTF-8"
                    End Try

                    ' An attribute written as encoding="" is the only way to reach here with an
                    ' empty label. The remaining lines are then read with the first reader.
                    If encodingFormat.Length > 0 Then

                        ' Labels are matched case-sensitively, so utf-8 skips these three branches
                        ' and is resolved by GetEncoding instead.
                        If encodingFormat = "UTF-8" Then
                            'default configuration
                            sFile.Close()
                            ' Reopening starts again at byte 0, so the declaration line is
                            ' included in the returned text.
                            sReaderDefaultUTF8 = New System.IO.StreamReader(fileXML, System.Text.Encoding.UTF8)
                            ReturnMe = sReaderDefaultUTF8.ReadToEnd()
                            sReaderDefaultUTF8.Close()
                        ElseIf encodingFormat = "UTF-16" Then
                            'unicode configuration
                            sFile.Close()
                            ' Encoding.Unicode is little-endian UTF-16, but a byte-order mark in
                            ' the file still takes precedence because StreamReader detects marks
                            ' by default.
                            sReaderDefaultUTF16 = New System.IO.StreamReader(fileXML, System.Text.Encoding.Unicode)
                            ReturnMe = sReaderDefaultUTF16.ReadToEnd()
                            sReaderDefaultUTF16.Close()
                        ElseIf encodingFormat = "UTF-32" Then
                            sFile.Close()
                            sReaderDefaultUTF32 = New System.IO.StreamReader(fileXML, System.Text.Encoding.UTF32)
                            ReturnMe = sReaderDefaultUTF32.ReadToEnd()
                            sReaderDefaultUTF32.Close()

                        Else

                            ' The rest of the file after line one, in the default decoding, is
                            ' saved first so the Catch has something to return if GetEncoding or
                            ' the reread fails.
                            sWholeFileOld = sFile.ReadToEnd
                            sFile.Close()
                            ' An unrecognised label makes GetEncoding throw, which sends control
                            ' to the Catch.
                            ecoding = Text.Encoding.GetEncoding(encodingFormat)
                            sReader = New System.IO.StreamReader(fileXML, ecoding)
                            ReturnMe = sReader.ReadToEnd
                            sReader.Close()
                        End If
                    Else
                        ReturnMe = sFile.ReadToEnd()
                        sFile.Close()
                    End If
                Else
                    ReturnMe = sFile.ReadToEnd()
                    sFile.Close()
                End If
            End If
            ' Closing a reader that is already closed has no effect, so this is reached on every
            ' path, including the empty file, where ReturnMe stays "".
            sFile.Close()
            Return ReturnMe
        Catch ex As Exception

            MsgBox("Detect encoding problem:" & ex.Message)
            ' This is "" unless the failure happened after the generic branch read the file.
            Return sWholeFileOld

        End Try

    End Function
End Class

''' <summary>
''' Carries a service name plus the path and check helpers. Every file lives at pDirectory &amp;
''' name &amp; ".xml".
''' </summary>
Public Class cService
    Private pName As String
    ''' <summary>
    ''' Evaluated once, when the class is first used, so later changes to the shared working
    ''' directory do not move these files.
    ''' </summary>
    Private Shared pDirectory As String = SharedVariables.WorkingDirectoryPROOnly & "PRO_Services\"

    Public Sub New()

    End Sub

    Public Sub New(ByVal name As String)
        pName = name
    End Sub


    ''' <summary>
    ''' One service destination, stored as the first row of the Destination table in the file named
    ''' after Name.
    ''' </summary>
    Public Class cHeader
        Protected pUrl As String
        Protected pUser As String
        Protected pTimeout As Integer
        Protected pProtocol As Integer
        Protected pPort As Integer
        Protected pRunning As Boolean
        Protected pPassword As String
        Protected pID As String
        Protected pName As String

        ''' <summary>
        ''' TimeManagement exchanges these values as Integer, so Immediately, Scheduled and Never
        ''' appear as 0, 1 and 2 in the XML.
        ''' </summary>
        Enum eTimeManagement
            Immediately
            Scheduled
            Never
        End Enum
        Protected pTimeManagement As eTimeManagement = eTimeManagement.Immediately

        ''' <summary>
        ''' Rejects a Nothing or empty name because the name becomes the file name. The
        ''' parameterless constructor skips this check.
        ''' </summary>
        Public Sub New(ByVal Name As String)
            pName = Name
            If pName Is Nothing OrElse pName = "" Then
                Throw New System.Exception("Name of service list can not be blank")
            End If
        End Sub
        Public Sub New()

        End Sub

        ''' <summary>
        ''' The value is stored as the enum but exposed as Integer. The setter converts without
        ''' checking, so a value outside 0 to 2 is kept as given.
        ''' </summary>
        Public Property TimeManagement() As Integer
            Get
                Return pTimeManagement
            End Get
            Set(ByVal value As Integer)
                pTimeManagement = value
            End Set
        End Property

        Public Property ID() As String
            Get
                Return pID
            End Get
            Set(ByVal value As String)
                pID = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Return pPassword
            End Get
            Set(ByVal value As String)
                pPassword = value
            End Set
        End Property

        Public Property Protocol() As Integer
            Get
                Return pProtocol
            End Get
            Set(ByVal value As Integer)
                pProtocol = value
            End Set
        End Property

        Public Property Timeout() As Integer
            Get
                Return pTimeout
            End Get
            Set(ByVal value As Integer)
                pTimeout = value
            End Set
        End Property

        Public Property User() As String
            Get
                Return pUser
            End Get
            Set(ByVal value As String)
                pUser = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return pName
            End Get
            Set(ByVal value As String)
                pName = value
            End Set
        End Property

        Public Property Url() As String
            Get
                Return pUrl
            End Get
            Set(ByVal value As String)
                pUrl = value
            End Set
        End Property

        Public Property Running() As Boolean
            Get
                Return pRunning
            End Get
            Set(ByVal value As Boolean)
                pRunning = value
            End Set
        End Property

        Public Property Port() As Integer
            Get
                Return pPort
            End Get
            Set(ByVal value As Integer)
                pPort = value
            End Set
        End Property

        ''' <summary>
        ''' Name must be set first, since it picks the file. A missing file, table or row throws.
        ''' Each cell is converted implicitly to its property type, so a DBNull cell or a
        ''' non-numeric PORT also throws.
        ''' </summary>
        Public Function LoadfromXML() As Boolean
            Dim sendSet As New System.Data.DataSet
            Dim sendRow As System.Data.DataRow
            Dim sendTable As System.Data.DataTable
            sendSet.ReadXml(FileName(Name))
            sendTable = sendSet.Tables("Destination")
            sendRow = sendTable.Rows(0)
            pName = sendRow("NAME")
            Url = sendRow("URL")
            Port = sendRow("PORT")
            User = sendRow("USER")
            Password = sendRow("PASSWORD")
            Timeout = sendRow("TIMEOUT")
            Protocol = sendRow("PROTOCOL")
            Running = sendRow("RUNNING")
            ID = sendRow("ID")
            TimeManagement = sendRow("TIMEMANAGEMENT")
            Return True
        End Function

        ''' <summary>
        ''' Merges into the existing file when there is one. It adds any missing columns and
        ''' overwrites the first Destination row. Otherwise it builds a Configuration dataset
        ''' holding a one-row Destination table.
        ''' </summary>
        Public Function SavetoXML() As Boolean
            Dim f As New System.Data.DataSet
            Dim r As System.Data.DataRow
            Dim tbl As System.Data.DataTable
            If CheckFile(Name) Then
                f.ReadXml(FileName(Name))
            End If
            If f.Tables.Contains("Destination") Then
                tbl = f.Tables("Destination")
            Else
                tbl = New System.Data.DataTable
                f.DataSetName = "Configuration"
                tbl.TableName = "Destination"
            End If
            If Not tbl.Columns.Contains("NAME") Then
                tbl.Columns.Add("NAME")
            End If
            If Not tbl.Columns.Contains("URL") Then
                tbl.Columns.Add("URL")
            End If
            If Not tbl.Columns.Contains("PORT") Then
                tbl.Columns.Add("PORT")
            End If
            If Not tbl.Columns.Contains("USER") Then
                tbl.Columns.Add("USER")
            End If
            If Not tbl.Columns.Contains("PASSWORD") Then
                tbl.Columns.Add("PASSWORD")
            End If
            If Not tbl.Columns.Contains("TIMEOUT") Then
                tbl.Columns.Add("TIMEOUT")
            End If
            If Not tbl.Columns.Contains("PROTOCOL") Then
                tbl.Columns.Add("PROTOCOL")
            End If
            If Not tbl.Columns.Contains("RUNNING") Then
                tbl.Columns.Add("RUNNING")
            End If
            If Not tbl.Columns.Contains("ID") Then
                tbl.Columns.Add("ID")
            End If
            If Not tbl.Columns.Contains("TIMEMANAGEMENT") Then
                tbl.Columns.Add("TIMEMANAGEMENT")
            End If


            ' A table loaded from the file has its first row reused, so each file holds a single
            ' destination.
            If f.Tables.Contains("Destination") Then
                r = tbl.Rows(0)
            Else
                r = tbl.NewRow
            End If

            r("NAME") = pName
            r("URL") = Url
            ' A port of 0 is written as 80, and any other value is written unchanged.
            If Port = 0 Then
                r("PORT") = 80
            Else
                r("PORT") = Port
            End If
            r("USER") = User
            r("PASSWORD") = Password
            r("TIMEOUT") = Timeout
            ' The file always receives 0 here, whatever Protocol holds, so LoadfromXML then sets
            ' Protocol to 0.
            r("PROTOCOL") = 0
            r("RUNNING") = Running
            r("ID") = ID
            r("TIMEMANAGEMENT") = TimeManagement
            ' A new row and table are attached only after the row is filled in.
            If Not f.Tables.Contains("Destination") Then
                tbl.Rows.Add(r)
                f.Tables.Add(tbl)
            End If
            f.WriteXml(FileName(Name))
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Throws when no name is set, then creates the services directory if it is missing. Failure
    ''' shows up only as an exception, never as a False result.
    ''' </summary>
    Private Function Check() As Boolean
        CheckName()
        CheckDirectory()
        Return True
    End Function


    Private Function CheckName() As Boolean
        ' In Visual Basic a string compared with Nothing is treated as "", so both tests catch the
        ' same cases.
        If pName = Nothing OrElse pName = "" Then
            Throw New System.Exception("Select the name")
        End If
        Return True
    End Function

    ''' <summary>
    ''' With create False, nothing is checked. In every case the result is True.
    ''' </summary>
    Private Function CheckDirectory(Optional ByVal create As Boolean = True) As Boolean
        If create = True Then
            If System.IO.Directory.Exists(pDirectory) = False Then
                System.IO.Directory.CreateDirectory(pDirectory)
            End If
        End If
        Return True
    End Function

    Private Shared Function CheckFile(ByVal name As String) As Boolean
        Return System.IO.File.Exists(FileName(name))
    End Function

    Private Shared Function DeleteFile(ByVal name As String) As Boolean
        If System.IO.File.Exists(FileName(name)) = True Then
            System.IO.File.Delete(FileName(name))
        End If
        Return True
    End Function

    ''' <summary>
    ''' Tells cFolder.SaveToXML whether to append a new row (create) or overwrite row 0 (update).
    ''' </summary>
    Public Enum Action
        update
        create
    End Enum

    ''' <summary>
    ''' Always appends .xml. Unlike CServiceFunction.FileName, it never returns a name unchanged.
    ''' </summary>
    Private Shared ReadOnly Property FileName(ByVal name As String) As String
        Get
            Return pDirectory & name & ".xml"
        End Get
    End Property

    ''' <summary>
    ''' One watched folder, stored as a row of the Folders table in the file named after its list.
    ''' It defaults to running and recursive.
    ''' </summary>
    Public Class cFolder
        Protected pFolder As String
        Protected pMask As String
        Protected pRunning As Boolean = True
        Protected pID As String
        Protected pRecursive As Boolean = True
        Protected pNAme As String
        Public Sub New(ByVal name As String)
            pNAme = name
            If pNAme Is Nothing OrElse pNAme = "" Then
                Throw New System.Exception("Name of service list can not be blank")
            End If
        End Sub

        Public Property Folder() As String
            Get
                Return pFolder
            End Get
            Set(ByVal Value As String)
                pFolder = Value
            End Set
        End Property

        Public Property Mask() As String
            Get
                Return pMask
            End Get
            Set(ByVal Value As String)
                pMask = Value
            End Set
        End Property

        Public Property Running() As Boolean
            Get
                Return pRunning
            End Get
            Set(ByVal Value As Boolean)
                pRunning = Value
            End Set
        End Property
        Public Property ID() As String
            Get
                Return pID
            End Get
            Set(ByVal Value As String)
                pID = Value
            End Set
        End Property
        Public Property Recursive() As Boolean
            Get
                Return pRecursive
            End Get
            Set(ByVal Value As Boolean)
                pRecursive = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads FOLDER, MASK, ID and RECURSIVE. DataRow lookup falls back to case-insensitive
        ''' column names, so these match the mixed-case columns that SaveToXML writes.
        ''' </summary>
        Public Sub LoadFromXML(ByVal sendRow As System.Data.DataRow)
            pFolder = sendRow("FOLDER")
            pMask = sendRow("MASK")
            pID = sendRow("ID")
            pRecursive = sendRow("RECURSIVE")
        End Sub

        ''' <summary>
        ''' Requires a folder, then reads the list file unconditionally, so the file must already
        ''' exist. It adds any missing columns, then appends a new row for Action.create or
        ''' overwrites row 0 for Action.update.
        ''' </summary>
        Public Function SaveToXML(ByVal e As Action) As Boolean
            If pFolder Is Nothing OrElse pFolder = "" Then
                Throw New System.Exception("Folder can not be blank.")
            End If
            Dim f As New System.Data.DataSet
            Dim r As System.Data.DataRow
            Dim tbl As New System.Data.DataTable
            f.ReadXml(FileName(pNAme))
            If (f.Tables.Contains("Folders")) Then
                tbl = f.Tables("Folders")
            Else
                tbl.TableName = "Folders"
            End If
            If Not (tbl.Columns.Contains("Folder")) Then
                tbl.Columns.Add("Folder")
            End If
            If Not (tbl.Columns.Contains("Mask")) Then
                tbl.Columns.Add("Mask")
            End If
            If Not (tbl.Columns.Contains("Running")) Then
                tbl.Columns.Add("Running")
            End If
            If Not (tbl.Columns.Contains("ID")) Then
                tbl.Columns.Add("ID")
            End If
            If Not (tbl.Columns.Contains("Recursive")) Then
                tbl.Columns.Add("Recursive")
            End If
            If e = Action.create Then
                r = tbl.NewRow
            Else
                r = tbl.Rows(0)
            End If
            r("Folder") = pFolder
            r("Mask") = pMask
            ' RUNNING and RECURSIVE resolve to the Running and Recursive columns through
            ' case-insensitive lookup.
            r("RUNNING") = pRunning
            r("ID") = pID
            r("RECURSIVE") = pRecursive
            If e = Action.create Then tbl.Rows.Add(r)
            ' A table built in this call is attached only after its row has been added, which
            ' creates Folders on the first save.
            If Not (f.Tables.Contains("Folders")) Then f.Tables.Add(tbl)
            f.WriteXml(FileName(pNAme))
            Return True
        End Function

        ''' <summary>
        ''' Also stores folderName in pFolder. It removes every row whose Folder cell equals
        ''' folderName, then rewrites the file, so a Folders table must already exist.
        ''' </summary>
        Public Function Delete(ByVal folderName As String) As Boolean
            pFolder = folderName
            If pFolder Is Nothing OrElse pFolder = "" Then
                Throw New System.Exception("Folder can not be blank.")
            End If
            Dim f As New System.Data.DataSet
            Dim tbl As System.Data.DataTable
            f.ReadXml(FileName(pNAme))
            tbl = f.Tables("Folders")
            Dim i As Integer
            For i = tbl.Rows.Count - 1 To 0 Step -1
                ' Walking from the last row means RemoveAt never shifts a row not yet checked.
                ' This exit keeps Rows(i) in range.
                If i > tbl.Rows.Count - 1 Then Exit For
                ' Every row that matches is removed, so duplicates disappear in a single call.
                If tbl.Rows(i)("Folder") = folderName Then tbl.Rows.RemoveAt(i)
            Next
            f.WriteXml(FileName(pNAme))
            Return True
        End Function
    End Class

End Class
