Option Strict On
Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Friend WithEvents replaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents goToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeUpperCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeLowerCaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveResponse As System.Windows.Forms.ToolStripButton
    Friend WithEvents printToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents printPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToggleBookmarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviousBookmarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NextBookmarkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearBookmarksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents URLHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pictFirst As System.Windows.Forms.PictureBox
    Friend WithEvents txtCertificate As LORVATRO.UI.LORVATROFindRectangle
    Friend WithEvents lblCertificate As LORVATRO.UI.EPOlabel
    Friend WithEvents btnPostAll As LORVATRO.UI.EPObutton
    Private WithEvents LorvatroBrowser2 As LORVATRO.UI.LORVATROBrowser
#Region "Designer code"
    Public Sub New()
        MyBase.New()

        frmStart = New frmStart()
        change = True
        listener = False
        POST = True
        Interval = 0
        bResize = False
        bResizeHor = False
        useFireWall = False
        prBarValue = 10
        OpenNewCard = True
        IsJSONPGet = False
        Lorvatro_H = New ZensaLin.HTTPheaders(50) {}
        aArrayListURL = New System.Collections.ArrayList()
        OpenConfigurationFileDialogLastPath = ""
        aLORVATRO_I = New System.Collections.ArrayList()
        aLORVATRO_H = New System.Collections.ArrayList()
        aLORVATRO_R = New System.Collections.ArrayList()
        pLicence = "N/A"
        pProduct = "N/A"
        bConn = False
        aFTP = New System.Collections.ArrayList()
        aFTPdir = New System.Collections.ArrayList()
        aFTPfile = New System.Collections.ArrayList()
        pTransfer = eTransfer.NONE
        pBar = eBar.grow
        pLastTab = New System.Windows.Forms.TabPage()
        bCanChangePort = True
        _zoomLevel = 0
        urlList = New System.Windows.Forms.AutoCompleteStringCollection()

        frmStart.Show()
        frmStart.Refresh()
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ToolStripRequest.Renderer = New System.Windows.Forms.ToolStripProfessionalRenderer(New CustomProfessionalColors())
        ToolStripResponse.Renderer = New System.Windows.Forms.ToolStripProfessionalRenderer(New CustomProfessionalColors())
        TimerChange.Enabled = True

        rtxReceivedRequest = New LORVATRO.UI.LORVATROSourceControl()
        rtxtSendRequest = New LORVATRO.UI.LORVATROSourceControl()
        tab__0.Controls.Add(rtxtSendRequest)
        received_tab__0.Controls.Add(rtxReceivedRequest)

        rtxReceivedRequest.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        rtxReceivedRequest.BorderStyle = System.Windows.Forms.BorderStyle.None
        rtxReceivedRequest.Enabled = True
        rtxReceivedRequest.Location = New System.Drawing.Point(0, 0)
        rtxReceivedRequest.Name = "rtxReceivedRequest"
        rtxReceivedRequest.Size = New System.Drawing.Size(605, 211)
        rtxReceivedRequest.TabIndex = 0

        rtxtSendRequest.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        rtxtSendRequest.BorderStyle = System.Windows.Forms.BorderStyle.None
        rtxtSendRequest.Enabled = True
        rtxtSendRequest.Location = New System.Drawing.Point(0, 3)
        rtxtSendRequest.Name = "rtxtSendRequest"
        rtxtSendRequest.Size = New System.Drawing.Size(566, 208)
        rtxtSendRequest.TabIndex = 0

        numTimeout.Text = CStr(10)
        Me.BackColor = LORVATRO.UI.EPOcolors.backColorControls
        tab__0.BackColor = LORVATRO.UI.EPOcolors.backColorControls

        LocalSetting = Var.SharedVariables.WorkingDirectory & "\config\options.xml"
        LocalURLStorage = Var.SharedVariables.WorkingDirectory & "\config\LocalURLStorage.txt"

        Try
            Try
                txtURL.Text = LORVATRO.config.options.returnValue("savetxtlastURL", LocalSetting)
                numPort.Text = LORVATRO.config.options.returnValue("savetxtPort", LocalSetting)
                txtPassword.Text = LORVATRO.Secure.myCode.makeCode(LORVATRO.config.options.returnValue("savetxtPassword", LocalSetting), LORVATRO.Secure.myCode.enm.Decode)
                txtUsername.Text = LORVATRO.config.options.returnValue("savetxtLogin", LocalSetting)
            Catch ex As Exception
                txtURL.Text = ""
                numPort.Text = ""
                txtPassword.Text = ""
                txtUsername.Text = ""
            End Try

            OpenConfigurationFileDialogLastPath = LORVATRO.config.options.returnValue("lastConfigPath", LocalSetting)

            If LORVATRO.config.options.returnValue("savenumTimeOut", LocalSetting) <> "" Then
                numTimeout.Text = LORVATRO.config.options.returnValue("savenumTimeOut", LocalSetting)
            Else
                numTimeout.Text = CStr(10)
            End If

            If LORVATRO.config.options.returnValue("saveChboxUseFireWall", LocalSetting).Trim() <> "" Then
                useFireWall = CBool(LORVATRO.config.options.returnValue("saveChboxUseFireWall", LocalSetting))
            End If
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        LogDirectory = Now.Year.ToString & "_" & Now.Month.ToString & "_" & Now.Day.ToString
        If Not System.IO.Directory.Exists(Var.SharedVariables.WorkingDirectory & "XML\" & LogDirectory) Then
            System.IO.Directory.CreateDirectory(Var.SharedVariables.WorkingDirectory & "XML\" & LogDirectory)
        End If

        Try
            SetMyNAME()
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        LORVATRO.UI.ClassSharedVariables.ResolutionConst = 1024 / System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width

        AddHandler frmHeaders.UpdateSendHeaders, AddressOf UpdateSendHeaders
        AddHandler frmView.UpdateView, AddressOf UpdateView

        Try
            Mode = CType(CInt(LORVATRO.config.options.returnValue("saveMode", LocalSetting)), eMode)
        Catch
            Mode = eMode.HTTP_POST_GET
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        aLORVATRO_H = MakeHeaders()

        Try
            If txtURL.Text.Length = 0 Then txtURL.Text = "http://www.vendor.example"
            RefreshControls()
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        MakeHeaders_R_Blank()
        txtURL.Focus()

        Try
            OpenPrograms()
        Catch ex As Exception
        End Try

        Try
            If Var.SharedVariables.ConfigFile Is Nothing Then
                If System.IO.File.Exists(Var.SharedVariables.WorkingDirectory & "config\config_last.zip") Then
                    OpenConfiguration(Var.SharedVariables.WorkingDirectory & "config\config_last.zip")
                End If
            Else
                If System.IO.File.Exists(Var.SharedVariables.ConfigFile) Then
                    OpenConfiguration(Var.SharedVariables.ConfigFile)
                End If
                If Not Var.SharedVariables.SendFile Is Nothing Then
                    OpenFile(Var.SharedVariables.SendFile, False)
                End If
            End If
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        comMethod.SelectedIndex = 0
        If Var.SharedVariables.StartUP Then OpenTemplate()

        Try
            tabControlSend_SelectedIndexChanged(Nothing, Nothing)
            tabControlReceived_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub 'New

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MenuItem1 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents MenuItem5 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem6 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem7 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem8 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem9 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem10 As LORVATRO.UI.LorvatroItem2
#End Region

End Class
