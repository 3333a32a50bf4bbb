' This form collects a registrant's contact details, saves them as config\registration.xml under
' the application directory, and uploads that file. On load it fills the fields from any existing
' copy of that XML. On register it checks the required fields, builds the XML with
' EPOlicense.WriteXML (including the entry assembly's version), writes the file and then calls
' myMail. myMail reads the file back by path, so the write must come first. If the upload fails,
' badOffice opens a mail link and the XML file so the user can send it by hand.
Option Explicit On 
Imports LORVATRO.UI
Imports LORVATRO.Var
Imports LORVATRO.XMLProtocolModule
Imports System.Data


Partial Public Class frmRegistration

    ''' <summary>
    ''' Most paths append "config\..." straight onto this value, so it is expected to end with a
    ''' path separator.
    ''' </summary>
    Private pAppName As String
    Private pAppDir As String
    Private pEmail As String
    Private pLicName As String

    Private pMajor As Integer
    Private pMInor As Integer
    Private pFileNameOptions As String

    ''' <summary>
    ''' Fields are stored before InitializeComponent. pMajor and pMInor are only passed on to
    ''' frmRegistrationCode.
    ''' </summary>
    Public Sub New(ByVal AppName As String, ByVal AppDir As String, ByVal Email As String, ByVal LicName As String, ByVal major As Integer, ByVal minor As Integer, ByVal FileNameOptions As String)
        MyBase.New()
        pFileNameOptions = FileNameOptions
        pAppName = AppName
        pAppDir = AppDir
        pEmail = Email
        pLicName = LicName
        pMajor = major
        pMInor = minor
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' This runs only when Check() returns True. DialogResult is set to Cancel before the file is
    ''' written. The empty Catch means a failed write leaves the form open with no message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.myClick

        Try
            If Check() = True Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

                Dim bPass As Boolean = True

                Dim major As String = ""

                Dim minor As String = ""
                Dim build As String = ""
                Dim revision As String = ""
                Dim objAssembly As System.Reflection.Assembly 'Used to get the assembly version
                Dim objVersion As System.Version 'Used to set and get the version number of an assembly
                Dim xmlText As String
                objAssembly = System.Reflection.Assembly.GetEntryAssembly
                objVersion = objAssembly.GetName.Version
                major = objVersion.Major
                minor = objVersion.Minor
                build = objVersion.Build.ToString
                revision = objVersion.Revision
                xmlText = EPOlicense.WriteXML(txtName.Caption, TxtOrganization.Caption, txtAddress.Caption, txtCity.Caption, txtCountry.Caption, txtPhone.Caption, txtZip.Caption, txtemail.Caption, pLicName, pAppName, 0, major, minor, build, revision, pFileNameOptions)

                ' False makes the writer overwrite any existing file rather than append to it.
                Dim objStreamWriter As New System.IO.StreamWriter(pAppDir & "\config\registration.xml", False)
                objStreamWriter.Write(xmlText)
                objStreamWriter.Close()
                If bPass = True Then

                    Me.Close()
                End If
            End If
        Catch : End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub



    ''' <summary>
    ''' If the file has fewer than two tables or no Registration row, Tables(1) or Rows(0) throws.
    ''' The outer Catch then leaves every field blank.
    ''' </summary>
    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim XMLds As New DataSet
        Try

            If IO.File.Exists(pAppDir & "config\registration.xml") Then

                XMLds.ReadXml(pAppDir & "config\registration.xml")
                Dim XMLdt As DataTable = XMLds.Tables(1)
                Dim dr As DataRow = XMLds.Tables("Registration").Rows(0)
                If Not dr Is Nothing Then
                    Try

                        ' Each value is found by a column named after the control's Name, so
                        ' renaming a control breaks prefill. The first missing column stops the
                        ' remaining assignments and shows the error.
                        TxtOrganization.Text = CStr(dr(TxtOrganization.Name))
                        txtAddress.Text = CStr(dr(txtAddress.Name))
                        txtCity.Text = CStr(dr(txtCity.Name))
                        txtCountry.Text = CStr(dr(txtCountry.Name))
                        txtemail.Text = CStr(dr(txtemail.Name))
                        txtName.Text = CStr(dr(txtName.Name))
                        txtPhone.Text = CStr(dr(txtPhone.Name))
                        txtZip.Text = CStr(dr(txtZip.Name))
                    Catch : MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Errors) : End Try

                End If
                XMLdt = Nothing
            End If
            ' This is reached only when no exception occurred.
            XMLds.Clear()
            XMLds.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.myClick
        Dim bPass As Boolean = True

        Dim major As String = ""
        Dim minor As String = ""
        Dim build As String = ""
        Dim revision As String = ""
        Dim objAssembly As System.Reflection.Assembly 'Used to get the assembly version
        Dim objVersion As System.Version 'Used to set and get the version number of an assembly
        Dim xmlText As String
        objAssembly = System.Reflection.Assembly.GetEntryAssembly
        objVersion = objAssembly.GetName.Version
        major = objVersion.Major
        minor = objVersion.Minor
        build = objVersion.Build.ToString
        revision = objVersion.Revision


        ' If any required field is blank, this exits before anything is written or sent.
        If Verify() = False Then Exit Sub


        xmlText = EPOlicense.WriteXML(txtName.Caption, TxtOrganization.Caption, txtAddress.Caption, txtCity.Caption, txtCountry.Caption, txtPhone.Caption, txtZip.Caption, txtemail.Caption, pLicName, pAppName, 0, major, minor, build, revision, pFileNameOptions)

        ' The file must exist before myMail, which uploads it from this path.
        Dim objStreamWriter As New System.IO.StreamWriter(pAppDir & "config\registration.xml", False)
        objStreamWriter.Write(xmlText)
        objStreamWriter.Close()

        If bPass = True Then

            myMail()
            ' Yes is set whatever the upload outcome, because myMail reports its own failures.
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Me.Close()
        End If


    End Sub

    Public Sub myMail()

        Try

            Dim ptcMyXML As New HTTP.POST
            Dim strFilename As String
            Dim strSend As String


            strFilename = pAppDir & "config\registration.xml"
            Dim bOFF As Boolean
            ' bOFF is set by SendFile. True shows the returned text as information; otherwise a
            ' warning is shown and the manual fallback runs.
            strSend = ptcMyXML.SendFile("http://www.registration.example/myXMLTransmitter.php", "", "", 15, strFilename, bOFF)
            If bOFF = True Then
                MessageBox.Show(strSend, msgboxLORVATRO.dlg.Information)

            Else

                MessageBox.Show("Error - registration was not send." & vbCrLf & strSend, msgboxLORVATRO.dlg.Warning)
                badOffice()
            End If
        Catch ex As Exception
            ' An exception during the upload also triggers the mail fallback before the error is
            ' shown.
            badOffice()
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Errors)


        End Try
    End Sub

    Public Sub StoreRegistration()
        ' The file name is the licence working directory, then the application shortcut, then
        ' "reg.dat".
        Dim config As String = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "reg.dat"

        ' The existence check keeps FileMode.CreateNew from throwing, so an empty file is created
        ' only on the first call.
        If IO.File.Exists(config) = False Then

            Dim str As New IO.FileStream(config, IO.FileMode.CreateNew)

        End If

    End Sub

    Public Sub badOffice()
        Try
            ' Err.Description holds the most recent Visual Basic error text, which may be empty
            ' when reached from the SendFile failure branch.
            Dim x As New msgboxLORVATRO(msgboxLORVATRO.dlg.Errors, "Registration form was not send." & vbCrLf & Err.Description & vbCrLf & "Please copy XML file to the body message and send.", pAppName, "", "")


            ' This opens the default mail handler addressed to pEmail and then the XML file with
            ' its associated program, so the user can paste the content.
            System.Diagnostics.Process.Start("mailto:" & pEmail)
            System.Diagnostics.Process.Start(pAppDir & "config\registration.xml")
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Errors)
        End Try

    End Sub

    ''' <summary>
    ''' Only top-level controls are visited. Late binding reads CanBeBlank and Text, and controls
    ''' without them throw into the empty Catch and are skipped. The loop does not stop at the first
    ''' blank, so every blank required field is marked pale yellow and the result is False.
    ''' </summary>
    Private Function Verify() As Boolean
        Dim bVerified As Boolean = True
        For Each obj As Object In Me.Controls
            Try

                If obj.CanBeBlank = False Then

                    If obj.Text.Length = 0 Then
                        obj.Color = System.Drawing.Color.FromArgb(255, 255, 192)
                        bVerified = False
                    Else
                        obj.BackColor = System.Drawing.Color.White
                    End If
                End If
            Catch : End Try
        Next
        Return bVerified

    End Function

    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The registration-code dialog is shown modally, using the licence name, directory,
        ' version and application name passed to the constructor.
        Dim code As New frmRegistrationCode(pLicName, pAppDir, pMajor, pMInor, pAppName)
        code.ShowDialog()
    End Sub

    ''' <summary>
    ''' This handler and the two after it are empty.
    ''' </summary>
    Private Sub txtPhone_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.Load

    End Sub

    Private Sub txtName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.Load

    End Sub

    Private Sub txtZip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZip.Load

    End Sub
End Class
