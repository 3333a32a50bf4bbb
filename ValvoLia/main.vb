' Entry point that records the command line and version details in the shared variables. It then
' checks the options, creates the XML and Log folders, and works out the licence state before
' running the main form. Each setup step has its own Try block. A failure in one step shows a
' message or writes a debug line, and startup carries on with the next step. The only early exit
' is cancelling a licence dialog.
#Region " Imports "
Imports System.IO
Imports System.Windows.Forms

Imports LORVATRO.UI
#End Region

Module main
    <STAThread()> _
    Public Sub Main(ByVal Args As String())

        Try

            Dim arguments As String = ""
            If Args.Length > 0 Then
                For i As Integer = 0 To Args.Length - 1
                    ' Every argument is followed by a space, so "a" and "b" give "a b ". No
                    ' arguments give an empty string.
                    arguments = arguments & Args(i) & " "
                Next
            End If

            Var.SharedVariables.Argument = arguments


            LORVATRO.UI.EPOcolors.ColorSchema = LORVATRO.UI.EPOcolors.eColorSchema.One

            Dim ver As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
            Var.SharedVariables.ApplicationName = "LORVATRO Transmitter " & ver.FileMajorPart & "." & ver.FileMinorPart & "." & ver.FileBuildPart
            Var.SharedVariables.VersionMajor = ver.FileMajorPart
            Var.SharedVariables.VersionMinor = ver.FileMinorPart
            Var.SharedVariables.Build = ver.FileBuildPart
            Var.SharedVariables.Revision = ver.FilePrivatePart
            Var.SharedVariables.ApplicationNameEXE = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
            Var.SharedVariables.ApplicationShortCut = "XML"
            Var.SharedVariables.LicenceName = "XMLTR"
            Var.SharedVariables.FreeMonth = 1

        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Critical)
        End Try

        Try

            ' The options are checked before the folders below are created from WorkingDirectory.
            LORVATRO.config.options.Check()

        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Critical)
        End Try

        Try
            ' The folder name is appended directly, so WorkingDirectory must end with a path
            ' separator for XML and Log to be created inside it.
            If Not Directory.Exists(Var.SharedVariables.WorkingDirectory & "XML") Then
                Directory.CreateDirectory(Var.SharedVariables.WorkingDirectory & "XML")
            End If
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Critical)
        End Try

        Try
            If Not Directory.Exists(Var.SharedVariables.WorkingDirectory & "Log") Then
                Directory.CreateDirectory(Var.SharedVariables.WorkingDirectory & "Log")
            End If
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Critical)
        End Try


        Dim Lic As New LORVATRO.Licence.EPOlicense()

        Try
            ' If LicFileUnblock returns False, a licence is created and then checked. Freeware is
            ' set either way, and Shareware stays True only when the check fails.
            If Not Lic.LicFileUnblock Then
                Lic.LicenceCreate()
                If Not Lic.LicenceCheck() Then
                    Var.SharedVariables.Freeware = True
                    Var.SharedVariables.Shareware = True
                Else
                    Var.SharedVariables.Freeware = True
                    Var.SharedVariables.Shareware = False
                End If
            Else
                ' If the licence file cannot be read, the licence dialog is shown. Cancelling it
                ' ends Main before the main form opens.
                If Not Lic.LicFileRead Then
                    Dim frmLic As New LORVATRO.Licence.frmLicence(Var.SharedVariables.HomePage, Var.SharedVariables.email, Var.SharedVariables.ApplicationName, Var.SharedVariables.WorkingDirectory, Var.SharedVariables.LicenceName, Var.SharedVariables.VersionMajor, Var.SharedVariables.VersionMinor, Var.SharedVariables.WorkingDirectory)
                    frmLic.ShowDialog()
                    If frmLic.DialogResult = DialogResult.Cancel Then
                        Exit Sub
                    End If
                Else
                    ' With the default shortcut "XML", this looks for "XML2.dat" in the licence
                    ' directory. If that file exists, the dialog is shown and can still cancel
                    ' startup.
                    Dim FileLic As String = Var.SharedVariables.WorkingDirectoryLicence & Var.SharedVariables.ApplicationShortCut & "2.dat"
                    If File.Exists(FileLic) Then
                        Dim frmLicen As New LORVATRO.Licence.frmLicence(Var.SharedVariables.HomePage, Var.SharedVariables.email, Var.SharedVariables.ApplicationName, Var.SharedVariables.WorkingDirectory, Var.SharedVariables.LicenceName, Var.SharedVariables.VersionMajor, Var.SharedVariables.VersionMinor, Var.SharedVariables.WorkingDirectory)
                        frmLicen.ShowDialog()
                        If frmLicen.DialogResult = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                    Var.SharedVariables.Freeware = False
                End If
            End If
        Catch ex As Exception
            ' Licence errors are only written to debug output, so the main form still starts
            ' afterwards.
            Debug.WriteLine(Err.Description)
        End Try

        Try
            Application.Run(New frmMain)
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try

    End Sub


End Module
