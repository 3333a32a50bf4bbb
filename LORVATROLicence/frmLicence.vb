' Shows a licence dialog with homepage and email links, from which the user can open a
' registration dialog or an activation-code dialog. The constructor stores the application and
' licence parameters, and the button handlers pass them on to those sub-forms. The result of the
' last activation dialog is kept and becomes this form's DialogResult when Button1 closes it.
' Pressing Delete or clicking lblDateChange removes a .dat file in the shared licence directory.
#Region " Imports "

Imports LORVATRO.Secure.Licence
Imports LORVATRO.Var

#End Region

Public Class frmLicence
    Private pEmail As String
    Private pHomePage As String
    Private pAppName As String
    Private pAppDir As String
    Private pLicname As String
    Private pMajor As Integer
    Private pMinor As Integer
    ''' <summary>
    ''' Starts as Cancel, so closing through Button1 before any activation attempt reports Cancel to
    ''' the caller.
    ''' </summary>
    Private dialoResult As System.Windows.Forms.DialogResult = DialogResult.Cancel
    ''' <summary>
    ''' naziv .dat fajla koji ce se formirati u CreateLicencFile methodi
    ''' </summary>
    ''' <remarks></remarks>
    Private pFileNameOptions As String


    ''' <summary>
    ''' The parameters are stored before InitializeComponent runs, and the Load handler later copies
    ''' the homepage and email into the link labels.
    ''' </summary>
    Public Sub New(ByVal homepage As String, ByVal email As String, ByVal appname As String, ByVal appDir As String, ByVal licName As String, ByVal major As Integer, ByVal minor As Integer, ByVal FileNameOptions As String)
        MyBase.New()
        pFileNameOptions = FileNameOptions
        pEmail = email
        pHomePage = homepage
        pAppName = appname
        pAppDir = appDir
        pLicname = licName
        pMajor = major
        pMinor = minor
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        'Defining Visual Structure

        lblLIcence.BackColor = Color.FromArgb(253, 227, 117)
        lblLIcence.ForeColor = Color.FromArgb(137, 39, 2)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub picLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLog.Click
        System.Diagnostics.Process.Start(pHomePage)
    End Sub

    Private Sub lblWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start(pHomePage)
    End Sub

    ''' <summary>
    ''' Returns whatever the last activation dialog returned, so the caller sees the activation
    ''' outcome rather than a fixed result.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Button1.myClick
        Me.DialogResult = dialoResult
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(pHomePage)
    End Sub


    Private Sub lblEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail.LinkClicked
        ' The mailto: prefix asks the shell to open a new message addressed to pEmail.
        System.Diagnostics.Process.Start("mailto:" & pEmail)

    End Sub


    Private Sub frmLicence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LinkLabel1.Text = pHomePage
        lblEmail.Text = pEmail
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnRegister.myClick
        ' The registration dialog's result is ignored and does not change dialoResult.
        Dim frmReg As New frmRegistration(pAppName, pAppDir, pEmail, pLicname, pMajor, pMinor, pFileNameOptions)
        frmReg.ShowDialog()
    End Sub

    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnCode.myClick
        Dim frmActCode As New frmActivateCode(pLicname, pAppDir, pMajor, pMinor, pAppName)
        ' Each attempt overwrites the stored result, so the last one wins: OK followed by Cancel
        ' leaves Cancel.
        dialoResult = frmActCode.ShowDialog()
    End Sub

    Private Sub lblDateChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDateChange.Click
        DeleteFile()
    End Sub

    Private Sub DeleteFile()
        ' Plain concatenation, so WorkingDirectoryLicence must end with a separator; "C:\Lic\"
        ' with shortcut "ABC" gives "C:\Lic\ABC2.dat".
        Dim filePath As String = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "2.dat"
        ' The check makes a missing file a no-op.
        If System.IO.File.Exists(filePath) Then
            System.IO.File.Delete(filePath)
        End If
    End Sub

    ''' <summary>
    ''' The Delete key has the same effect as clicking lblDateChange.
    ''' </summary>
    Private Sub frmLicence_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteFile()
        End If
    End Sub
End Class
