Imports System.IO
Imports System.IO.File
Imports LORVATRO.UI
Imports LORVATRO.Var
Imports System.Data
''' <summary>
''' Decides whether the application may run, using files in the licence folder whose names start
''' with the application shortcut: ".dat" holds the trial dates, "1.dat" a licence code, "2.dat" a
''' block marker and "reg.dat" a registration marker. WriteXML separately builds a SOAP registration
''' message from user details and encoded machine values.
''' </summary>
Public Class EPOlicense

    ''' <summary>
    ''' Returns True when the application may continue. Without "1.dat" the trial path runs: the
    ''' date file is created once and then checked, and a failed check shows the licence form and
    ''' returns False whatever the user picks there. If "1.dat" exists but LicFileRead rejects it,
    ''' the form is shown and only Cancel returns False. Any exception, such as an unparsable date
    ''' line, returns False.
    ''' </summary>
    Public Function LicenceX(ByVal FileOptions As String) As Boolean
        Try
            'A varakozasi ido lejart, nincs LORVATRO1 koodunk, vagy jogosulatlanul lett kikapcsolva
            If LicFileUnblock = False Then
                LicenceCreate()
                If LicenceCheck() = False Then
                    Dim frmL As New frmLicence(SharedVariables.HomePage, SharedVariables.email, SharedVariables.ApplicationName, SharedVariables.WorkingDirectory, SharedVariables.LicenceName, SharedVariables.VersionMajor, SharedVariables.VersionMinor, FileOptions)
                    frmL.ShowDialog()
                    Return False
                End If
            ElseIf LicFileRead = False Then
                Dim frmE As New frmLicence(SharedVariables.HomePage, SharedVariables.email, SharedVariables.ApplicationName, SharedVariables.WorkingDirectory, SharedVariables.LicenceName, SharedVariables.VersionMajor, SharedVariables.VersionMinor, FileOptions)
                frmE.ShowDialog()
                ' Any result other than Cancel falls through to Return True.
                If frmE.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
            Else
                ' An accepted code does not remove an earlier block marker, so the form is offered
                ' again while "2.dat" remains.
                Dim fileSTR As String = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "2.dat"
                If File.Exists(fileSTR) Then
                    Dim frmE As New frmLicence(SharedVariables.HomePage, SharedVariables.email, SharedVariables.ApplicationName, SharedVariables.WorkingDirectory, SharedVariables.LicenceName, SharedVariables.VersionMajor, SharedVariables.VersionMinor, FileOptions)
                    frmE.ShowDialog()
                    If frmE.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Return False
                    End If
                End If
            End If
        Catch ex As Exception
            Debug.WriteLine(Err.Description)
            Return False
        End Try
        Return True
    End Function

    Public Sub LicenceCreate()
        Dim LicFile As String = Me.LicFile
        ' The early return keeps the first creation date, which LicenceCheck treats as the trial
        ' start.
        If File.Exists(LicFile) Then Exit Sub
        Dim fs As New FileStream(LicFile, FileMode.CreateNew)
        Dim sw As New StreamWriter(fs, System.Text.Encoding.ASCII)
        'Writing dates each month throw
        For act As Integer = 0 To 10
            sw.WriteLine(Now.AddMonths(-act - 1).ToShortDateString())
        Next
        'Writing today
        sw.WriteLine(Now.ToShortDateString())
        'Writing dates each month forw
        For act As Integer = 0 To 10
            sw.WriteLine(Now.AddMonths(act + 1).ToShortDateString())
        Next
        sw.Close()
        fs.Close()

    End Sub

    Public ReadOnly Property LicFile() As String
        Get
            Return SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & ".dat"
        End Get
    End Property

    ''' <summary>
    ''' True when "1.dat" exists; its contents are not looked at here.
    ''' </summary>
    Public ReadOnly Property LicFileUnblock() As Boolean
        Get
            If Not File.Exists(SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "1.dat") Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Reads only the first line of "1.dat". If it has a dash, only the part before the first dash
    ''' is validated, so "ABC-123" is checked as "ABC". Without a dash, the line must equal one of
    ''' two fixed codes, or the user's domain name must contain "SERVER". A rejected code leaves an
    ''' empty "2.dat" behind. An empty file makes ReadLine return Nothing, so IndexOf throws and the
    ''' Catch returns False without creating the marker.
    ''' </summary>
    Public ReadOnly Property LicFileRead() As Boolean
        Get
            Try
                Dim fileSTR As String
                fileSTR = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "1.dat"
                If File.Exists(fileSTR) = False Then Return False
                Dim sr As New StreamReader(fileSTR)
                Dim code As String = sr.ReadLine()
                Dim LicCode As String
                Dim ok As Boolean
                sr.Close()
                If code.IndexOf("-") > -1 Then
                    LicCode = code.Substring(0, code.IndexOf("-"))
                    ok = myCheck.LicenceCodeGenerated(0, LicCode)
                Else
                    If code = "EPOTECH01" Or code = "EPOPRO99" Or System.Environment.UserDomainName.IndexOf("SERVER") > -1 Then
                        ok = True
                    Else
                        ok = False
                    End If
                End If
                Dim fileBLL As String = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "2.dat"
                If Not ok Then
                    If File.Exists(fileBLL) = False Then
                        Dim fsb As New FileStream(fileBLL, FileMode.CreateNew)
                        fsb.Close()
                    End If
                End If
                Return ok
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' The block marker is always created empty: here and in LicenceCheck only its existence is
    ''' tested.
    ''' </summary>
    Public ReadOnly Property LicFileBlock() As String
        Get
            Return SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "2.dat"
        End Get
    End Property

    ''' <summary>
    ''' Only the existence of this file is checked, and only while the block marker is present.
    ''' </summary>
    Public ReadOnly Property LicFileReg() As String

        Get
            Return SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "reg.dat"
        End Get
    End Property

    Public Function LicenceCheck() As Boolean
        If File.Exists(LicFileBlock) = True Then
            If File.Exists(LicFileReg) Then
                Return True
            Else
                Return False
            End If
        End If
        Dim LicFile As String = Me.LicFile
        Dim fs As New FileStream(LicFile, FileMode.Open)
        Dim sr As New StreamReader(fs, System.Text.Encoding.ASCII, True)
        Dim datePrev As Date = CType(sr.ReadLine(), Date)
        Dim DateOnFile As Date
        Dim diff As Integer
        'Comparing dates each month throw
        For act As Integer = 1 To 10
            DateOnFile = CType(sr.ReadLine(), Date)
            diff = Date.Compare(datePrev, DateOnFile.AddMonths(act))
            diff = Math.Abs(diff)
            If diff >= 5 Then
                Dim msg As New msgboxLORVATRO(msgboxLORVATRO.dlg.msgERR, "Wrong reading", SharedVariables.ApplicationName, "", "")
                Return False
            End If
        Next
        DateOnFile = CType(sr.ReadLine(), Date)
        'Write out freedays
        If Date.Compare(DateOnFile.AddMonths(SharedVariables.FreeMonth), Now) >= 1 Then
            Debug.WriteLine("OK")
        Else
            ' Creating the marker sends every later call into the "reg.dat" branch at the top, so
            ' an expired trial cannot pass again. CreateNew cannot collide here, because an
            ' existing "2.dat" returns earlier.
            Dim fsBB As New FileStream(LicFileBlock, FileMode.CreateNew)
            fsBB.Close()
            Return False
        End If
        sr.Close()
        fs.Close()
        Return True
    End Function

    ''' <summary>
    ''' Returns a SOAP 1.1 envelope built as plain text, with one element per argument in the order
    ''' written below. The five LORVATRO elements carry makeCode Encode results for
    ''' Var.HDDinfo.getHDDnumber(0), DomainName(0) and MAC(0), plus Environment.MachineName and
    ''' UserName.
    ''' </summary>
    Shared Function WriteXML(ByVal Name As String, ByVal Organization As String, ByVal Address As String, ByVal City As String, ByVal Country As String, ByVal Phone As String, ByVal ZIP As String, _
                             ByVal Email As String, ByVal pLicName As String, ByVal pAppName As String, ByVal comModule As String, ByVal VersionMajor As String, ByVal VersionMinor As String, ByVal VersionBuild As String, ByVal VersionRevision As String, ByVal fileOptions As String) As String
        Dim XMLdoc As DataSet = New DataSet
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow = dt.NewRow
        Dim strXMLPackage As String
        XMLdoc.DataSetName = "Registration"
        dt.TableName = "Organization"
        With dt
            .Columns.Add("txtName")
            dr.Item("txtName") = Name
            .Columns.Add("txtOrganization")
            dr.Item("txtOrganization") = Organization
            .Columns.Add("txtAddress")
            dr.Item("txtAddress") = Address
            .Columns.Add("txtCity")
            dr.Item("txtCity") = City
            .Columns.Add("txtCountry")
            dr.Item("txtCountry") = Country
            .Columns.Add("txtPhone")
            dr.Item("txtPhone") = Phone
            .Columns.Add("txtEmail")
            dr.Item("txtEmail") = Email
            .Columns.Add("Zip")
            dr.Item("Zip") = ZIP
            .Columns.Add("LicenceCode")
            ' Any exception from the options lookup stores "N/A" instead.
            Try
                dr.Item("LicenceCode") = LORVATRO.config.options.returnValue("LicenceCode", fileOptions)
            Catch ex As Exception
                dr.Item("LicenceCode") = "N/A"
            End Try
            .Columns.Add("LORVATRO1")
            dr.Item("LORVATRO1") = LORVATRO.Secure.myCode.makeCode(Var.HDDinfo.getHDDnumber(0), LORVATRO.Secure.myCode.enm.Encode)
            .Columns.Add("LORVATRO2")
            dr.Item("LORVATRO2") = LORVATRO.Secure.myCode.makeCode(Var.HDDinfo.DomainName(0), LORVATRO.Secure.myCode.enm.Encode)
            .Columns.Add("LORVATRO3")
            dr.Item("LORVATRO3") = LORVATRO.Secure.myCode.makeCode(Var.HDDinfo.MAC(0), LORVATRO.Secure.myCode.enm.Encode)
            .Columns.Add("LORVATRO4")
            dr.Item("LORVATRO4") = LORVATRO.Secure.myCode.makeCode(Environment.MachineName, LORVATRO.Secure.myCode.enm.Encode)
            .Columns.Add("LORVATRO5")
            dr.Item("LORVATRO5") = LORVATRO.Secure.myCode.makeCode(Environment.UserName, LORVATRO.Secure.myCode.enm.Encode)
            .Columns.Add("LICENCE")
            dr.Item("LICENCE") = pLicName
            .Columns.Add("Modul")
            dr.Item("Modul") = comModule
            .Columns.Add("Product")
            dr.Item("Product") = pAppName
            .Columns.Add("MinorVersion")
            dr.Item("MinorVersion") = VersionMinor
            .Columns.Add("MajorVersion")
            dr.Item("MajorVersion") = VersionMajor
            .Columns.Add("Build")
            dr.Item("Build") = VersionBuild
            .Columns.Add("Revision")
            dr.Item("Revision") = VersionRevision
            .Columns.Add("Send")
            dr.Item("Send") = DateTime.Now
            .Rows.Add(dr)
        End With
        XMLdoc.Tables.Add(dt)
        XMLdoc.Clear()
        XMLdoc.Dispose()
        ' Chr(34) supplies the double quotes around the XML declaration and namespace attribute
        ' values.
        strXMLPackage = "<?xml version=" + Chr(34) + "1.0" + Chr(34) + " encoding=" + Chr(34) + "utf-8" + Chr(34) + "?>" + vbCrLf
        strXMLPackage = strXMLPackage + "    <soap:Envelope xmlns:xsi=" + Chr(34) + "http://www.w3.org/2001/XMLSchema-instance" + Chr(34) + " xmlns:xsd=" + Chr(34) + "http://www.w3.org/2001/XMLSchema" + Chr(34) + " xmlns:soap=" + Chr(34) + "http://schemas.xmlsoap.org/soap/envelope/" + Chr(34) + ">" + vbCrLf
        strXMLPackage = strXMLPackage + "        <soap:Body>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <Registration xmlns:lorvatro=" + Chr(34) + "http://www.vendor.example" + Chr(34) + ">" + vbCrLf
        strXMLPackage = strXMLPackage + "            <txtName>" & Name & "</txtName>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <TxtOrganization>" & Organization & "</TxtOrganization>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <txtAddress>" & Address & "</txtAddress>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <txtCity>" & City & "</txtCity>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <txtCountry>" & Country & "</txtCountry>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <txtPhone>" & Phone & "</txtPhone>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <txtemail>" & Email & "</txtemail>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <txtZip>" & ZIP & "</txtZip>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <LORVATRO1>" & LORVATRO.Secure.myCode.makeCode(Var.HDDinfo.getHDDnumber(0), LORVATRO.Secure.myCode.enm.Encode) & "</LORVATRO1>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <LORVATRO2>" & LORVATRO.Secure.myCode.makeCode(Var.HDDinfo.DomainName(0), LORVATRO.Secure.myCode.enm.Encode) & "</LORVATRO2>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <LORVATRO3>" & LORVATRO.Secure.myCode.makeCode(Var.HDDinfo.MAC(0), LORVATRO.Secure.myCode.enm.Encode) & "</LORVATRO3>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <LORVATRO4>" & LORVATRO.Secure.myCode.makeCode(Environment.MachineName, LORVATRO.Secure.myCode.enm.Encode) & "</LORVATRO4>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <LORVATRO5>" & LORVATRO.Secure.myCode.makeCode(Environment.UserName, LORVATRO.Secure.myCode.enm.Encode) & "</LORVATRO5>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <LICENCE>" & pLicName & "</LICENCE>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <Modul>" & comModule & "</Modul>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <Product>" & pAppName & "</Product>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <MinorVersion>" & VersionMinor & "</MinorVersion>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <MajorVersion>" & VersionMajor & "</MajorVersion>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <Build>" & VersionBuild & "</Build>" + vbCrLf
        strXMLPackage = strXMLPackage + "            <Revision>" & VersionRevision & "</Revision>" + vbCrLf
        ' DateTime.Now is turned into text with the current culture's default format, so this
        ' value varies with machine settings.
        strXMLPackage = strXMLPackage + "            <Send>" & DateTime.Now & "</Send>" + vbCrLf
        strXMLPackage = strXMLPackage + "            </Registration>" + vbCrLf
        strXMLPackage = strXMLPackage + "        </soap:Body>" + vbCrLf
        strXMLPackage = strXMLPackage + "    </soap:Envelope>"

        Return strXMLPackage
    End Function

End Class
