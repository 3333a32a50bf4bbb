' Fills an about dialog with version, build and release-date details, and opens the home page or
' an email link given to the constructor. On load the entry assembly is resolved first, because
' the build-date helpers read it. The release date comes from the assembly version numbers,
' falling back to the file's last-write time when those numbers look invalid. F9 writes the shown
' labels into a small PHP script.
Imports System.IO
Imports System.Reflection

Public Class frmAbout2
    Inherits LORVATRO.UI.frmUI
    Private pHomePAge As String
    Private pEmail As String
    ''' <summary>
    ''' Both values may be Nothing; they are stored for the labels and the link handlers.
    ''' </summary>
    Sub New(Optional ByVal HomePage As String = Nothing, Optional ByVal email As String = Nothing)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pHomePAge = HomePage
        pEmail = email

    End Sub

    Private Sub frmAbout2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Results As FileVersionInfo

        ' This must run before DoReplacements, which reads this field. When there is no entry
        ' assembly, the executing assembly is used instead.
        If _objEntryAssembly Is Nothing Then _objEntryAssembly = Assembly.GetEntryAssembly()
        If _objEntryAssembly Is Nothing Then _objEntryAssembly = Assembly.GetExecutingAssembly()


        lblWeb.Text = pHomePAge
        lblEmail.Text = pEmail

        lblVersion.Text = Var.SharedVariables.VersionMajor & "." & Var.SharedVariables.VersionMinor
        Results = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        lblReleased.Text = Results.FilePrivatePart
        lblBuilt.Text = Results.FileBuildPart


        ' Each DoReplacements call computes the build date again.
        lblDateRelease.Text = DoReplacements("%builddate%") & "   " & DoReplacements("%buildtime%")



    End Sub


    Private Sub lblWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked
        ' The shell opens the stored home page with its default handler.
        Call System.Diagnostics.Process.Start(pHomePAge)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.myClick
        Me.Close()

    End Sub

    Private Sub lblEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail.LinkClicked

        Call System.Diagnostics.Process.Start("mailto:" & pEmail)

    End Sub

    Private Sub btnSystemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New LORVATRO.Licence.frmSystemInfo
    End Sub


#Region " DoReplacements / Reflection "

    ''' <summary>
    ''' Only the two placeholder tokens are replaced, with the long date and the short time of the
    ''' entry assembly's build date.
    ''' </summary>
    Private Function DoReplacements(ByVal strAny As String) As String
        Dim datTemp As Date
        datTemp = AssemblyBuildDate(_objEntryAssembly)
        strAny = strAny.Replace("%builddate%", datTemp.ToLongDateString())
        strAny = strAny.Replace("%buildtime%", datTemp.ToShortTimeString())
        Return strAny
    End Function

    Private _objEntryAssembly As Assembly
    ''' <summary>
    ''' For example, Build 7000 and Revision 21600 give 7000 days after the base date plus 43200
    ''' seconds, which is noon. An hour is added when daylight saving applies on that day.
    ''' </summary>
    Private Function AssemblyBuildDate(ByVal objAssembly As System.Reflection.Assembly, Optional ByVal blnForceFileDate As Boolean = False) As Date
        Dim objVersion As Version = objAssembly.GetName().Version()
        If blnForceFileDate Then
            Return AssemblyFileTime(objAssembly)
        Else
            Dim datBuild As Date = CDate("01/01/2000").AddDays(objVersion.Build).AddSeconds(objVersion.Revision * 2)
            ' The hour is added based on whether daylight saving is in effect at the
            ' build date.
            If TimeZone.IsDaylightSavingTime(datBuild, TimeZone.CurrentTimeZone.GetDaylightChanges(datBuild.Year)) Then datBuild = datBuild.AddHours(1)
            ' If reversion part of version number is 0 or progressed past current date/time
            ' Then the value is invalid (as might be for example if .NET's default identification)
            If DateTime.Compare(datBuild, DateTime.Now) > 0 Or (objVersion.Build < 730) Or (objVersion.Revision = 0) Then
                ' File date seems to be a more likely date, so use that instead
                Return AssemblyFileTime(objAssembly)
            Else
                Return datBuild
            End If
        End If
    End Function
    ''' <summary>
    ''' Any failure to read the file time gives DateTime.MaxValue, which is then formatted like a
    ''' real date.
    ''' </summary>
    Private Function AssemblyFileTime(ByVal objAssembly As System.Reflection.Assembly) As Date
        Try
            Return System.IO.File.GetLastWriteTime(objAssembly.Location)
        Catch ex As Exception
            Return DateTime.MaxValue
        End Try
    End Function
    ''' <summary>
    ''' A placeholder text is returned when reading CodeBase throws NotSupportedException.
    ''' </summary>
    Private Function AssemblyCodeBase(ByVal objAssembly As System.Reflection.Assembly) As String
        Dim strTemp As String
        Try
            strTemp = objAssembly.CodeBase()
        Catch ex As NotSupportedException
            strTemp = "(not supported)"
        End Try
        Return strTemp
    End Function



    Private Sub btnLicense_myClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The registration dialog is built from the shared licence, directory, version and name
        ' values and is shown modally.
        Dim frm As New LORVATRO.Licence.frmRegistrationCode(Var.SharedVariables.LicenceName, _
                                             Var.SharedVariables.WorkingDirectory, _
                                              Var.SharedVariables.VersionMajor, _
                                               Var.SharedVariables.VersionMinor, _
                                               Var.SharedVariables.ApplicationName)

        frm.ShowDialog()

    End Sub

    Private Sub btnNewVersion_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewVersion.myClick
    End Sub


    Private Sub frmAbout2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F9 Then

            Dim sw As StreamWriter
            ' File.CreateText replaces any existing file at this path. The script echoes the
            ' version, release-date and build label texts.
            sw = File.CreateText("e:\Jobs\LORVATRO\php\myLastVersion.php")
            sw.WriteLine("<?")
            sw.WriteLine("$data='LORVATRO Transmitter';")
            sw.WriteLine("$data .=' version:" & lblVersion.Text & "';")
            sw.WriteLine("$data .=' release date:" & lblDateRelease.Text & "';")
            sw.WriteLine("$data .=' build:" & lblBuilt.Text & "';")
            sw.WriteLine("echo $data;")
            sw.WriteLine("?>")
            sw.Close()
        End If
    End Sub
#End Region

End Class
