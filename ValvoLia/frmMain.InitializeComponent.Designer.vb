Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain

    'NOTE: can be modified using the Windows Form Designer.  
    'Do not modify it with the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ttLORVATRO = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnConnect = New LORVATRO.UI.EPObutton
        Me.btnMore = New LORVATRO.UI.EPObutton
        Me.btnCreateWSDL = New LORVATRO.UI.EPObutton
        Me.ContextMenuClear = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClientSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ServerSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.URLHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuURL = New System.Windows.Forms.ContextMenu
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.Timer1 = New System.Timers.Timer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.ToolStripRequest = New System.Windows.Forms.ToolStrip
        Me.btnOpenRequest = New System.Windows.Forms.ToolStripButton
        Me.btnSaveSend = New System.Windows.Forms.ToolStripButton
        Me.btnSaveAS = New System.Windows.Forms.ToolStripButton
        Me.btnSaveAll = New System.Windows.Forms.ToolStripButton
        Me.btnBlankLeft = New System.Windows.Forms.ToolStripButton
        Me.btnFormat = New System.Windows.Forms.ToolStripButton
        Me.btnValidateRequest = New System.Windows.Forms.ToolStripButton
        Me.btnCloseRequest = New System.Windows.Forms.ToolStripButton
        Me.tabControlSend = New LORVATRO.UI.LORVATROTabControl
        Me.tab__0 = New LORVATRO.UI.EPOtabPage
        Me.ToolStripResponse = New System.Windows.Forms.ToolStrip
        Me.btnOpenResponse = New System.Windows.Forms.ToolStripButton
        Me.btnSaveResponse = New System.Windows.Forms.ToolStripButton
        Me.btnSaveReceivedAS = New System.Windows.Forms.ToolStripButton
        Me.btnSaveAllResponse = New System.Windows.Forms.ToolStripButton
        Me.btnBlankRight = New System.Windows.Forms.ToolStripButton
        Me.btnFormatResponse = New System.Windows.Forms.ToolStripButton
        Me.btnValidateXMLResponse = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteReceived = New System.Windows.Forms.ToolStripButton
        Me.tabControlReceived = New LORVATRO.UI.LORVATROTabControl
        Me.received_tab__0 = New System.Windows.Forms.TabPage
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.lblHeaders = New System.Windows.Forms.LinkLabel
        Me.rtxtSendHttpHeader = New LORVATRO.UI.EPOgrid
        Me.rtxtReceivedHttpHeader = New LORVATRO.UI.EPOgrid
        Me.lstInfo = New System.Windows.Forms.ListView
        Me.colRank = New System.Windows.Forms.ColumnHeader
        Me.colSend = New System.Windows.Forms.ColumnHeader
        Me.colReceived = New System.Windows.Forms.ColumnHeader
        Me.colDiff = New System.Windows.Forms.ColumnHeader
        Me.colDescription = New System.Windows.Forms.ColumnHeader
        Me.colResponse = New System.Windows.Forms.ColumnHeader
        Me.cmnuitemLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.itemLog = New System.Windows.Forms.ToolStripMenuItem
        Me.comMethod = New System.Windows.Forms.ComboBox
        Me.prBar = New System.Windows.Forms.ProgressBar
        Me.lblInfo = New System.Windows.Forms.Label
        Me.numRepeat = New System.Windows.Forms.TextBox
        Me.lblRepeat = New LORVATRO.UI.EPOlabel
        Me.numTimeout = New System.Windows.Forms.TextBox
        Me.numPort = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblTimeout = New LORVATRO.UI.EPOlabel
        Me.lblPort = New LORVATRO.UI.EPOlabel
        Me.Label2 = New LORVATRO.UI.EPOlabel
        Me.Label1 = New LORVATRO.UI.EPOlabel
        Me.lblURL = New LORVATRO.UI.EPOlabel
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.MenuMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemNew = New System.Windows.Forms.ToolStripMenuItem
        Me.AddXMLFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemSave = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemSaveAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemClose = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemCloseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.printToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.printPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveProgramLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.undoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.cutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.copyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.pasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.selectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.findToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.replaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.goToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeUpperCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeLowerCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.BookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToggleBookmarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreviousBookmarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NextBookmarkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearBookmarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.POSTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.POSTAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClientSideToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ServeSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ModifySendHeadersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportWSDLFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolCreateWSDLfile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator
        Me.EPOXMLConnectorEXCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EXCIntegrationWizardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.XMLWSDLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JSONToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONPFromLORVATROConnectorGETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CustomWSDLCreationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TalvozoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateTMIWSDLGETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemDisplay = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.whitespaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.wordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.endOfLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.zoomInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.zoomOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.resetZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.lineNumbersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DefaultSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HTTPStatusCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.SendFeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LicenseAgreementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.EnterLicenseCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RequestActivationCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterActivationCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer
        Me.pictFirst = New System.Windows.Forms.PictureBox
        Me.lblAdvert = New System.Windows.Forms.LinkLabel
        Me.btnPostAll = New LORVATRO.UI.EPObutton
        Me.txtURL = New System.Windows.Forms.ComboBox
        Me.btnEXC = New LORVATRO.UI.EPObutton
        Me.labelOtherMethods = New LORVATRO.UI.EPOlabel
        Me.btnView = New LORVATRO.UI.EPObutton
        Me.btnOpenConfig = New LORVATRO.UI.EPObutton
        Me.btnSaveConfig = New LORVATRO.UI.EPObutton
        Me.btnClear = New LORVATRO.UI.EPObutton
        Me.btnGet = New LORVATRO.UI.EPObutton
        Me.btnImportWSDL = New LORVATRO.UI.EPObutton
        Me.btnPost = New LORVATRO.UI.EPObutton
        Me.PanelPassword = New System.Windows.Forms.Panel
        Me.PanelPort = New System.Windows.Forms.Panel
        Me.PanelTimeOut = New System.Windows.Forms.Panel
        Me.PanelRepeat = New System.Windows.Forms.Panel
        Me.PanelUserName = New System.Windows.Forms.Panel
        Me.ContextMenuPost = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuPost = New System.Windows.Forms.ToolStripMenuItem
        Me.menuPostAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuCreateWSDL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemCreateWSDL = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemXSD = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuGet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuGet = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuGetCreateWSDL = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStripImportWSDL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemWSDLImport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemResponse = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuEXC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EXCIntegrationWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LORVATROConnectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XMLWSDLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JSONToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomWSDLCreationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TalvoZoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateTMIWSDLresponseTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerChange = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxLORVATRO = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtCertificate = New LORVATRO.UI.LORVATROFindRectangle
        Me.lblCertificate = New LORVATRO.UI.EPOlabel
        Me.ContextMenuClear.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.ToolStripRequest.SuspendLayout()
        Me.tabControlSend.SuspendLayout()
        Me.ToolStripResponse.SuspendLayout()
        Me.tabControlReceived.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.rtxtSendHttpHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtxtReceivedHttpHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuitemLog.SuspendLayout()
        Me.MenuMain.SuspendLayout()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        CType(Me.pictFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuPost.SuspendLayout()
        Me.ContextMenuCreateWSDL.SuspendLayout()
        Me.ContextMenuGet.SuspendLayout()
        Me.ContextMenuStripImportWSDL.SuspendLayout()
        Me.ContextMenuEXC.SuspendLayout()
        CType(Me.PictureBoxLORVATRO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ttLORVATRO
        '
        Me.ttLORVATRO.AutoPopDelay = 3000
        Me.ttLORVATRO.InitialDelay = 800
        Me.ttLORVATRO.IsBalloon = True
        Me.ttLORVATRO.ReshowDelay = 200
        Me.ttLORVATRO.ShowAlways = True
        '
        'btnConnect
        '
        Me.btnConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnConnect.Caption = "Connect"
        Me.btnConnect.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnConnect.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnConnect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnect.Image = Nothing
        Me.btnConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnConnect.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnConnect.Info = Nothing
        Me.btnConnect.Location = New System.Drawing.Point(105, 4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Ratio = 25
        Me.btnConnect.RectangleTextBox = False
        Me.btnConnect.Size = New System.Drawing.Size(19, 23)
        Me.btnConnect.TabIndex = 52
        Me.btnConnect.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnConnect, "Modify headers")
        Me.btnConnect.ToolTipText = Nothing
        Me.btnConnect.UseBackColorSame = False
        Me.btnConnect.UseRectangle = True
        Me.btnConnect.useResolution = False
        Me.btnConnect.Visible = False
        '
        'btnMore
        '
        Me.btnMore.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnMore.Caption = "<<"
        Me.btnMore.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnMore.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnMore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMore.Image = Nothing
        Me.btnMore.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMore.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMore.Info = Nothing
        Me.btnMore.Location = New System.Drawing.Point(636, 33)
        Me.btnMore.Name = "btnMore"
        Me.btnMore.Ratio = 25
        Me.btnMore.RectangleTextBox = False
        Me.btnMore.Size = New System.Drawing.Size(40, 23)
        Me.btnMore.TabIndex = 24
        Me.btnMore.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnMore, "Show / Hide other HTTP request parameters")
        Me.btnMore.ToolTipText = Nothing
        Me.btnMore.UseBackColorSame = False
        Me.btnMore.UseRectangle = True
        Me.btnMore.useResolution = False
        '
        'btnCreateWSDL
        '
        Me.btnCreateWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCreateWSDL.Caption = "    Create WSDL"
        Me.btnCreateWSDL.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCreateWSDL.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCreateWSDL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCreateWSDL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateWSDL.Image = CType(resources.GetObject("btnCreateWSDL.Image"), System.Drawing.Image)
        Me.btnCreateWSDL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateWSDL.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateWSDL.Info = ""
        Me.btnCreateWSDL.Location = New System.Drawing.Point(126, 65)
        Me.btnCreateWSDL.Name = "btnCreateWSDL"
        Me.btnCreateWSDL.Ratio = 25
        Me.btnCreateWSDL.RectangleTextBox = False
        Me.btnCreateWSDL.Size = New System.Drawing.Size(108, 23)
        Me.btnCreateWSDL.TabIndex = 91
        Me.btnCreateWSDL.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnCreateWSDL, "Create WSDL file from the definition ( request, response)")
        Me.btnCreateWSDL.ToolTipText = "Create WSDL file from the definition ( request, response)"
        Me.btnCreateWSDL.UseBackColorSame = False
        Me.btnCreateWSDL.UseRectangle = True
        Me.btnCreateWSDL.useResolution = False
        '
        'ContextMenuClear
        '
        Me.ContextMenuClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuClear.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientSideToolStripMenuItem, Me.ServerSideToolStripMenuItem, Me.LogFileToolStripMenuItem, Me.URLHistoryToolStripMenuItem, Me.AllToolStripMenuItem})
        Me.ContextMenuClear.Name = "ContextMenuClear"
        Me.ContextMenuClear.Size = New System.Drawing.Size(153, 114)
        '
        'ClientSideToolStripMenuItem
        '
        Me.ClientSideToolStripMenuItem.Name = "ClientSideToolStripMenuItem"
        Me.ClientSideToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ClientSideToolStripMenuItem.Text = "Request side"
        '
        'ServerSideToolStripMenuItem
        '
        Me.ServerSideToolStripMenuItem.Name = "ServerSideToolStripMenuItem"
        Me.ServerSideToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ServerSideToolStripMenuItem.Text = "Response side"
        '
        'LogFileToolStripMenuItem
        '
        Me.LogFileToolStripMenuItem.Name = "LogFileToolStripMenuItem"
        Me.LogFileToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LogFileToolStripMenuItem.Text = "Log"
        '
        'URLHistoryToolStripMenuItem
        '
        Me.URLHistoryToolStripMenuItem.Name = "URLHistoryToolStripMenuItem"
        Me.URLHistoryToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.URLHistoryToolStripMenuItem.Text = "URL history"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem.Text = "All Tabs && Log"
        '
        'cmnuURL
        '
        Me.cmnuURL.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem43})
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 0
        Me.MenuItem43.Text = "Generate WSDL"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        Me.Timer1.SynchronizingObject = Me
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 98)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstInfo)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Size = New System.Drawing.Size(1205, 346)
        Me.SplitContainer1.SplitterDistance = 287
        Me.SplitContainer1.TabIndex = 68
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Size = New System.Drawing.Size(1202, 343)
        Me.SplitContainer2.SplitterDistance = 282
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.Location = New System.Drawing.Point(4, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ToolStripRequest)
        Me.SplitContainer3.Panel1.Controls.Add(Me.tabControlSend)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnConnect)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.ToolStripResponse)
        Me.SplitContainer3.Panel2.Controls.Add(Me.tabControlReceived)
        Me.SplitContainer3.Size = New System.Drawing.Size(1194, 276)
        Me.SplitContainer3.SplitterDistance = 577
        Me.SplitContainer3.TabIndex = 0
        '
        'ToolStripRequest
        '
        Me.ToolStripRequest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripRequest.CanOverflow = False
        Me.ToolStripRequest.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripRequest.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpenRequest, Me.btnSaveSend, Me.btnSaveAS, Me.btnSaveAll, Me.btnBlankLeft, Me.btnFormat, Me.btnValidateRequest, Me.btnCloseRequest})
        Me.ToolStripRequest.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStripRequest.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripRequest.Name = "ToolStripRequest"
        Me.ToolStripRequest.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripRequest.Size = New System.Drawing.Size(577, 23)
        Me.ToolStripRequest.TabIndex = 53
        Me.ToolStripRequest.Text = "Request"
        '
        'btnOpenRequest
        '
        Me.btnOpenRequest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenRequest.Image = CType(resources.GetObject("btnOpenRequest.Image"), System.Drawing.Image)
        Me.btnOpenRequest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnOpenRequest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenRequest.Name = "btnOpenRequest"
        Me.btnOpenRequest.Size = New System.Drawing.Size(23, 18)
        Me.btnOpenRequest.Text = "Open file"
        '
        'btnSaveSend
        '
        Me.btnSaveSend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveSend.Image = My.Resources.Resources.ImageFileSave
        Me.btnSaveSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveSend.Name = "btnSaveSend"
        Me.btnSaveSend.Size = New System.Drawing.Size(23, 20)
        Me.btnSaveSend.Text = "Save file"
        '
        'btnSaveAS
        '
        Me.btnSaveAS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveAS.Image = CType(resources.GetObject("btnSaveAS.Image"), System.Drawing.Image)
        Me.btnSaveAS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveAS.Name = "btnSaveAS"
        Me.btnSaveAS.Size = New System.Drawing.Size(23, 19)
        Me.btnSaveAS.Text = "Save request as"
        '
        'btnSaveAll
        '
        Me.btnSaveAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveAll.Image = My.Resources.Resources.ImageFileSaveAll
        Me.btnSaveAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveAll.Name = "btnSaveAll"
        Me.btnSaveAll.Size = New System.Drawing.Size(23, 20)
        Me.btnSaveAll.Text = "Save All request files"
        '
        'btnBlankLeft
        '
        Me.btnBlankLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBlankLeft.Image = CType(resources.GetObject("btnBlankLeft.Image"), System.Drawing.Image)
        Me.btnBlankLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBlankLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBlankLeft.Name = "btnBlankLeft"
        Me.btnBlankLeft.Size = New System.Drawing.Size(23, 19)
        Me.btnBlankLeft.Text = "Create a new request file"
        '
        'btnFormat
        '
        Me.btnFormat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormat.Image = CType(resources.GetObject("btnFormat.Image"), System.Drawing.Image)
        Me.btnFormat.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(23, 19)
        Me.btnFormat.Text = "Format selected request file"
        '
        'btnValidateRequest
        '
        Me.btnValidateRequest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnValidateRequest.Image = CType(resources.GetObject("btnValidateRequest.Image"), System.Drawing.Image)
        Me.btnValidateRequest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnValidateRequest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnValidateRequest.Name = "btnValidateRequest"
        Me.btnValidateRequest.Size = New System.Drawing.Size(23, 19)
        Me.btnValidateRequest.Text = "Validate selected request file"
        '
        'btnCloseRequest
        '
        Me.btnCloseRequest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCloseRequest.Image = CType(resources.GetObject("btnCloseRequest.Image"), System.Drawing.Image)
        Me.btnCloseRequest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCloseRequest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCloseRequest.Name = "btnCloseRequest"
        Me.btnCloseRequest.Size = New System.Drawing.Size(23, 19)
        Me.btnCloseRequest.Text = "Delete selected request file"
        '
        'tabControlSend
        '
        Me.tabControlSend.AllowDrop = True
        Me.tabControlSend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tabControlSend.Controls.Add(Me.tab__0)
        Me.tabControlSend.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabControlSend.ItemSize = New System.Drawing.Size(60, 20)
        Me.tabControlSend.Location = New System.Drawing.Point(0, 29)
        Me.tabControlSend.Margin = New System.Windows.Forms.Padding(5)
        Me.tabControlSend.Name = "tabControlSend"
        Me.tabControlSend.Padding = New System.Drawing.Point(10, 10)
        Me.tabControlSend.SelectedIndex = 0
        Me.tabControlSend.Size = New System.Drawing.Size(577, 242)
        Me.tabControlSend.TabIndex = 21
        Me.tabControlSend.Tag = "CLEAR"
        '
        'tab__0
        '
        Me.tab__0.Location = New System.Drawing.Point(4, 24)
        Me.tab__0.Name = "tab__0"
        Me.tab__0.Size = New System.Drawing.Size(569, 214)
        Me.tab__0.TabIndex = 1
        Me.tab__0.Text = " Client Request"
        Me.tab__0.UseVisualStyleBackColor = True
        '
        'ToolStripResponse
        '
        Me.ToolStripResponse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStripResponse.CanOverflow = False
        Me.ToolStripResponse.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripResponse.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpenResponse, Me.btnSaveResponse, Me.btnSaveReceivedAS, Me.btnSaveAllResponse, Me.btnBlankRight, Me.btnFormatResponse, Me.btnValidateXMLResponse, Me.btnDeleteReceived})
        Me.ToolStripResponse.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStripResponse.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripResponse.Name = "ToolStripResponse"
        Me.ToolStripResponse.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripResponse.Size = New System.Drawing.Size(613, 23)
        Me.ToolStripResponse.TabIndex = 23
        Me.ToolStripResponse.Text = "Response"
        '
        'btnOpenResponse
        '
        Me.btnOpenResponse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpenResponse.Image = CType(resources.GetObject("btnOpenResponse.Image"), System.Drawing.Image)
        Me.btnOpenResponse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnOpenResponse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenResponse.Name = "btnOpenResponse"
        Me.btnOpenResponse.Size = New System.Drawing.Size(23, 18)
        Me.btnOpenResponse.Text = "Open response file"
        '
        'btnSaveResponse
        '
        Me.btnSaveResponse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveResponse.Image = My.Resources.Resources.ImageFileSave
        Me.btnSaveResponse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveResponse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveResponse.Name = "btnSaveResponse"
        Me.btnSaveResponse.Size = New System.Drawing.Size(23, 20)
        Me.btnSaveResponse.Text = "Save response"
        '
        'btnSaveReceivedAS
        '
        Me.btnSaveReceivedAS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveReceivedAS.Image = CType(resources.GetObject("btnSaveReceivedAS.Image"), System.Drawing.Image)
        Me.btnSaveReceivedAS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveReceivedAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveReceivedAS.Name = "btnSaveReceivedAS"
        Me.btnSaveReceivedAS.Size = New System.Drawing.Size(23, 19)
        Me.btnSaveReceivedAS.Text = "Save as selected response file"
        '
        'btnSaveAllResponse
        '
        Me.btnSaveAllResponse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveAllResponse.Image = My.Resources.Resources.ImageFileSaveAll
        Me.btnSaveAllResponse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSaveAllResponse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveAllResponse.Name = "btnSaveAllResponse"
        Me.btnSaveAllResponse.Size = New System.Drawing.Size(23, 20)
        Me.btnSaveAllResponse.Text = "Save All response files"
        '
        'btnBlankRight
        '
        Me.btnBlankRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBlankRight.Image = CType(resources.GetObject("btnBlankRight.Image"), System.Drawing.Image)
        Me.btnBlankRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBlankRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBlankRight.Name = "btnBlankRight"
        Me.btnBlankRight.Size = New System.Drawing.Size(23, 19)
        Me.btnBlankRight.Text = "Create a new response file"
        '
        'btnFormatResponse
        '
        Me.btnFormatResponse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFormatResponse.Image = CType(resources.GetObject("btnFormatResponse.Image"), System.Drawing.Image)
        Me.btnFormatResponse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnFormatResponse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFormatResponse.Name = "btnFormatResponse"
        Me.btnFormatResponse.Size = New System.Drawing.Size(23, 19)
        Me.btnFormatResponse.Text = "Format selected response file"
        '
        'btnValidateXMLResponse
        '
        Me.btnValidateXMLResponse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnValidateXMLResponse.Image = CType(resources.GetObject("btnValidateXMLResponse.Image"), System.Drawing.Image)
        Me.btnValidateXMLResponse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnValidateXMLResponse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnValidateXMLResponse.Name = "btnValidateXMLResponse"
        Me.btnValidateXMLResponse.Size = New System.Drawing.Size(23, 19)
        Me.btnValidateXMLResponse.Text = "Validate selected response file"
        '
        'btnDeleteReceived
        '
        Me.btnDeleteReceived.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteReceived.Image = CType(resources.GetObject("btnDeleteReceived.Image"), System.Drawing.Image)
        Me.btnDeleteReceived.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDeleteReceived.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteReceived.Name = "btnDeleteReceived"
        Me.btnDeleteReceived.Size = New System.Drawing.Size(23, 19)
        Me.btnDeleteReceived.Text = "Delete selected response file"
        '
        'tabControlReceived
        '
        Me.tabControlReceived.AllowDrop = True
        Me.tabControlReceived.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tabControlReceived.Controls.Add(Me.received_tab__0)
        Me.tabControlReceived.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabControlReceived.ItemSize = New System.Drawing.Size(60, 20)
        Me.tabControlReceived.Location = New System.Drawing.Point(0, 29)
        Me.tabControlReceived.Margin = New System.Windows.Forms.Padding(5)
        Me.tabControlReceived.Name = "tabControlReceived"
        Me.tabControlReceived.Padding = New System.Drawing.Point(10, 10)
        Me.tabControlReceived.SelectedIndex = 0
        Me.tabControlReceived.Size = New System.Drawing.Size(613, 242)
        Me.tabControlReceived.TabIndex = 22
        '
        'received_tab__0
        '
        Me.received_tab__0.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.received_tab__0.Location = New System.Drawing.Point(4, 24)
        Me.received_tab__0.Name = "received_tab__0"
        Me.received_tab__0.Size = New System.Drawing.Size(605, 214)
        Me.received_tab__0.TabIndex = 0
        Me.received_tab__0.Text = "Server Response"
        Me.received_tab__0.UseVisualStyleBackColor = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.lblHeaders)
        Me.SplitContainer4.Panel1.Controls.Add(Me.rtxtSendHttpHeader)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.rtxtReceivedHttpHeader)
        Me.SplitContainer4.Size = New System.Drawing.Size(1202, 57)
        Me.SplitContainer4.SplitterDistance = 581
        Me.SplitContainer4.TabIndex = 0
        '
        'lblHeaders
        '
        Me.lblHeaders.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeaders.AutoSize = True
        Me.lblHeaders.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblHeaders.Location = New System.Drawing.Point(3, 43)
        Me.lblHeaders.Name = "lblHeaders"
        Me.lblHeaders.Size = New System.Drawing.Size(87, 13)
        Me.lblHeaders.TabIndex = 62
        Me.lblHeaders.TabStop = True
        Me.lblHeaders.Text = "Change Headers"
        '
        'rtxtSendHttpHeader
        '
        Me.rtxtSendHttpHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.rtxtSendHttpHeader.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.rtxtSendHttpHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtSendHttpHeader.CaptionVisible = False
        Me.rtxtSendHttpHeader.DataMember = ""
        Me.rtxtSendHttpHeader.FlatMode = True
        Me.rtxtSendHttpHeader.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.rtxtSendHttpHeader.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxtSendHttpHeader.Location = New System.Drawing.Point(4, 3)
        Me.rtxtSendHttpHeader.Name = "rtxtSendHttpHeader"
        Me.rtxtSendHttpHeader.ReadOnly = True
        Me.rtxtSendHttpHeader.RowHeaderWidth = 0
        Me.rtxtSendHttpHeader.Size = New System.Drawing.Size(572, 38)
        Me.rtxtSendHttpHeader.TabIndex = 44
        '
        'rtxtReceivedHttpHeader
        '
        Me.rtxtReceivedHttpHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.rtxtReceivedHttpHeader.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.rtxtReceivedHttpHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtReceivedHttpHeader.CaptionVisible = False
        Me.rtxtReceivedHttpHeader.DataMember = ""
        Me.rtxtReceivedHttpHeader.FlatMode = True
        Me.rtxtReceivedHttpHeader.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.rtxtReceivedHttpHeader.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxtReceivedHttpHeader.Location = New System.Drawing.Point(3, 3)
        Me.rtxtReceivedHttpHeader.Name = "rtxtReceivedHttpHeader"
        Me.rtxtReceivedHttpHeader.ReadOnly = True
        Me.rtxtReceivedHttpHeader.RowHeaderWidth = 0
        Me.rtxtReceivedHttpHeader.Size = New System.Drawing.Size(610, 54)
        Me.rtxtReceivedHttpHeader.TabIndex = 45
        '
        'lstInfo
        '
        Me.lstInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lstInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colRank, Me.colSend, Me.colReceived, Me.colDiff, Me.colDescription, Me.colResponse})
        Me.lstInfo.ContextMenuStrip = Me.cmnuitemLog
        Me.lstInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstInfo.FullRowSelect = True
        Me.lstInfo.GridLines = True
        Me.lstInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstInfo.MultiSelect = False
        Me.lstInfo.Name = "lstInfo"
        Me.lstInfo.Size = New System.Drawing.Size(150, 46)
        Me.lstInfo.TabIndex = 0
        Me.lstInfo.UseCompatibleStateImageBehavior = False
        Me.lstInfo.View = System.Windows.Forms.View.Details
        '
        'colRank
        '
        Me.colRank.Text = "Rank"
        Me.colRank.Width = 0
        '
        'colSend
        '
        Me.colSend.Text = "Send"
        Me.colSend.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colSend.Width = 130
        '
        'colReceived
        '
        Me.colReceived.Text = "Received"
        Me.colReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colReceived.Width = 130
        '
        'colDiff
        '
        Me.colDiff.Text = "Diff"
        Me.colDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colDescription
        '
        Me.colDescription.Text = "Description"
        '
        'colResponse
        '
        Me.colResponse.Text = "Response"
        Me.colResponse.Width = 150
        '
        'cmnuitemLog
        '
        Me.cmnuitemLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.cmnuitemLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itemLog})
        Me.cmnuitemLog.Name = "cmnuitemLog"
        Me.cmnuitemLog.Size = New System.Drawing.Size(125, 26)
        '
        'itemLog
        '
        Me.itemLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.itemLog.Name = "itemLog"
        Me.itemLog.Size = New System.Drawing.Size(124, 22)
        Me.itemLog.Text = "Clear Log"
        '
        'comMethod
        '
        Me.comMethod.BackColor = System.Drawing.Color.White
        Me.comMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comMethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.comMethod.FormattingEnabled = True
        Me.comMethod.Items.AddRange(New Object() {"GET-POST", "PUT", "OPTIONS", "HEAD", "DELETE", "TRACE", "CONNECT", "PATCH"})
        Me.comMethod.Location = New System.Drawing.Point(863, 65)
        Me.comMethod.Name = "comMethod"
        Me.comMethod.Size = New System.Drawing.Size(112, 21)
        Me.comMethod.TabIndex = 68
        '
        'prBar
        '
        Me.prBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prBar.Location = New System.Drawing.Point(1110, 557)
        Me.prBar.Name = "prBar"
        Me.prBar.Size = New System.Drawing.Size(100, 15)
        Me.prBar.Step = 1
        Me.prBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prBar.TabIndex = 69
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(6, 554)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 70
        '
        'numRepeat
        '
        Me.numRepeat.BackColor = System.Drawing.Color.White
        Me.numRepeat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.numRepeat.Location = New System.Drawing.Point(741, 38)
        Me.numRepeat.Name = "numRepeat"
        Me.numRepeat.Size = New System.Drawing.Size(40, 13)
        Me.numRepeat.TabIndex = 7
        Me.numRepeat.Text = "1"
        Me.numRepeat.Visible = False
        '
        'lblRepeat
        '
        Me.lblRepeat.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblRepeat.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRepeat.Location = New System.Drawing.Point(683, 34)
        Me.lblRepeat.Name = "lblRepeat"
        Me.lblRepeat.Size = New System.Drawing.Size(55, 20)
        Me.lblRepeat.TabIndex = 71
        Me.lblRepeat.Text = "Repeat:"
        Me.lblRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRepeat.useResolution = False
        Me.lblRepeat.Visible = False
        '
        'numTimeout
        '
        Me.numTimeout.BackColor = System.Drawing.Color.White
        Me.numTimeout.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.numTimeout.Location = New System.Drawing.Point(590, 38)
        Me.numTimeout.Name = "numTimeout"
        Me.numTimeout.Size = New System.Drawing.Size(40, 13)
        Me.numTimeout.TabIndex = 6
        Me.numTimeout.Text = "10"
        '
        'numPort
        '
        Me.numPort.BackColor = System.Drawing.Color.Gainsboro
        Me.numPort.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.numPort.Enabled = False
        Me.numPort.Location = New System.Drawing.Point(467, 37)
        Me.numPort.Name = "numPort"
        Me.numPort.Size = New System.Drawing.Size(56, 13)
        Me.numPort.TabIndex = 5
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.Color.White
        Me.txtUsername.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUsername.Location = New System.Drawing.Point(88, 36)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(133, 13)
        Me.txtUsername.TabIndex = 2
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.Color.White
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPassword.Location = New System.Drawing.Point(300, 36)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = "*"c
        Me.txtPassword.Size = New System.Drawing.Size(124, 13)
        Me.txtPassword.TabIndex = 4
        '
        'lblTimeout
        '
        Me.lblTimeout.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblTimeout.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblTimeout.Location = New System.Drawing.Point(521, 34)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(66, 20)
        Me.lblTimeout.TabIndex = 59
        Me.lblTimeout.Text = "Timeout(s):"
        Me.lblTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTimeout.useResolution = False
        '
        'lblPort
        '
        Me.lblPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblPort.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblPort.Location = New System.Drawing.Point(428, 33)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(36, 20)
        Me.lblPort.TabIndex = 57
        Me.lblPort.Text = "Port:"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPort.useResolution = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(14, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Username:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.useResolution = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(229, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Password:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.useResolution = False
        '
        'lblURL
        '
        Me.lblURL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblURL.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblURL.Location = New System.Drawing.Point(8, 9)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(70, 20)
        Me.lblURL.TabIndex = 4
        Me.lblURL.Text = "Destination:"
        Me.lblURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblURL.useResolution = False
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.rtxtSendHttpHeader
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'MenuMain
        '
        Me.MenuMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ActionsToolStripMenuItem, Me.ViewStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuMain.Size = New System.Drawing.Size(1214, 24)
        Me.MenuMain.TabIndex = 2
        Me.MenuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemNew, Me.AddXMLFileToolStripMenuItem, Me.ToolStripSeparator4, Me.ToolStripMenuItemSave, Me.ToolStripMenuItemSaveAs, Me.ToolStripMenuItemSaveAll, Me.ToolStripMenuItem1, Me.ToolStripMenuItemClose, Me.ToolStripMenuItemCloseAll, Me.ToolStripMenuItem15, Me.ToolStripSeparator5, Me.printToolStripMenuItem, Me.printPreviewToolStripMenuItem, Me.ToolStripSeparator11, Me.OpenConfigurationToolStripMenuItem, Me.SaveConfigurationToolStripMenuItem, Me.ToolStripMenuItem2, Me.SaveProgramLogToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ToolStripMenuItemNew
        '
        Me.ToolStripMenuItemNew.Image = CType(resources.GetObject("ToolStripMenuItemNew.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItemNew.Name = "ToolStripMenuItemNew"
        Me.ToolStripMenuItemNew.ShortcutKeyDisplayString = "Ctrl+N"
        Me.ToolStripMenuItemNew.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItemNew.Text = "New"
        '
        'AddXMLFileToolStripMenuItem
        '
        Me.AddXMLFileToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.AddXMLFileToolStripMenuItem.Image = My.Resources.Resources.ImageFileOpen
        Me.AddXMLFileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AddXMLFileToolStripMenuItem.Name = "AddXMLFileToolStripMenuItem"
        Me.AddXMLFileToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+O"
        Me.AddXMLFileToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.AddXMLFileToolStripMenuItem.Text = "Open"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(231, 6)
        '
        'ToolStripMenuItemSave
        '
        Me.ToolStripMenuItemSave.Image = CType(resources.GetObject("ToolStripMenuItemSave.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItemSave.Name = "ToolStripMenuItemSave"
        Me.ToolStripMenuItemSave.ShortcutKeyDisplayString = "Ctrl+S"
        Me.ToolStripMenuItemSave.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItemSave.Text = "Save"
        '
        'ToolStripMenuItemSaveAs
        '
        Me.ToolStripMenuItemSaveAs.Image = CType(resources.GetObject("ToolStripMenuItemSaveAs.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemSaveAs.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItemSaveAs.Name = "ToolStripMenuItemSaveAs"
        Me.ToolStripMenuItemSaveAs.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItemSaveAs.Text = "Save As ..."
        '
        'ToolStripMenuItemSaveAll
        '
        Me.ToolStripMenuItemSaveAll.Image = CType(resources.GetObject("ToolStripMenuItemSaveAll.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemSaveAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItemSaveAll.Name = "ToolStripMenuItemSaveAll"
        Me.ToolStripMenuItemSaveAll.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItemSaveAll.Text = "Save All"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(231, 6)
        '
        'ToolStripMenuItemClose
        '
        Me.ToolStripMenuItemClose.Name = "ToolStripMenuItemClose"
        Me.ToolStripMenuItemClose.ShortcutKeyDisplayString = "Ctrl+W"
        Me.ToolStripMenuItemClose.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItemClose.Text = "Close"
        '
        'ToolStripMenuItemCloseAll
        '
        Me.ToolStripMenuItemCloseAll.Name = "ToolStripMenuItemCloseAll"
        Me.ToolStripMenuItemCloseAll.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItemCloseAll.Text = "Close All"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(234, 22)
        Me.ToolStripMenuItem15.Text = "Close all But Active Document"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(231, 6)
        '
        'printToolStripMenuItem
        '
        Me.printToolStripMenuItem.Image = My.Resources.Resources.ImageFilePrint
        Me.printToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.printToolStripMenuItem.Name = "printToolStripMenuItem"
        Me.printToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+P"
        Me.printToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.printToolStripMenuItem.Text = "Print"
        '
        'printPreviewToolStripMenuItem
        '
        Me.printPreviewToolStripMenuItem.Name = "printPreviewToolStripMenuItem"
        Me.printPreviewToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.printPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(231, 6)
        '
        'OpenConfigurationToolStripMenuItem
        '
        Me.OpenConfigurationToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.OpenConfigurationToolStripMenuItem.Name = "OpenConfigurationToolStripMenuItem"
        Me.OpenConfigurationToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.OpenConfigurationToolStripMenuItem.Text = "Open Configuration"
        '
        'SaveConfigurationToolStripMenuItem
        '
        Me.SaveConfigurationToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SaveConfigurationToolStripMenuItem.Name = "SaveConfigurationToolStripMenuItem"
        Me.SaveConfigurationToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SaveConfigurationToolStripMenuItem.Text = "Save Configuration"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.AutoSize = False
        Me.ToolStripMenuItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(231, 1)
        '
        'SaveProgramLogToolStripMenuItem
        '
        Me.SaveProgramLogToolStripMenuItem.AutoSize = False
        Me.SaveProgramLogToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SaveProgramLogToolStripMenuItem.Name = "SaveProgramLogToolStripMenuItem"
        Me.SaveProgramLogToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SaveProgramLogToolStripMenuItem.Text = "Save Program Log"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.AutoSize = False
        Me.ToolStripMenuItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(231, 1)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = "Alt+F4"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.undoToolStripMenuItem, Me.ToolStripMenuItem10, Me.ToolStripSeparator7, Me.cutToolStripMenuItem, Me.copyToolStripMenuItem, Me.pasteToolStripMenuItem, Me.ToolStripSeparator8, Me.selectAllToolStripMenuItem, Me.ToolStripSeparator9, Me.findToolStripMenuItem, Me.replaceToolStripMenuItem, Me.goToToolStripMenuItem, Me.ToolStripSeparator10, Me.AdvancedToolStripMenuItem, Me.ToolStripMenuItem8, Me.BookmarksToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'undoToolStripMenuItem
        '
        Me.undoToolStripMenuItem.Image = My.Resources.Resources.ImageEditUndo
        Me.undoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.undoToolStripMenuItem.Name = "undoToolStripMenuItem"
        Me.undoToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Z"
        Me.undoToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.undoToolStripMenuItem.Text = "&Undo"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = My.Resources.Resources.ImageEditRedo
        Me.ToolStripMenuItem10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.ShortcutKeyDisplayString = "Ctrl+Y"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripMenuItem10.Text = "Redo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(161, 6)
        '
        'cutToolStripMenuItem
        '
        Me.cutToolStripMenuItem.Image = My.Resources.Resources.ImageEditCut
        Me.cutToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cutToolStripMenuItem.Name = "cutToolStripMenuItem"
        Me.cutToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+X"
        Me.cutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.cutToolStripMenuItem.Text = "Cut"
        '
        'copyToolStripMenuItem
        '
        Me.copyToolStripMenuItem.Image = My.Resources.Resources.ImageEditCopy
        Me.copyToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.copyToolStripMenuItem.Name = "copyToolStripMenuItem"
        Me.copyToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.copyToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.copyToolStripMenuItem.Text = "Copy"
        '
        'pasteToolStripMenuItem
        '
        Me.pasteToolStripMenuItem.Image = My.Resources.Resources.ImageEditPaste
        Me.pasteToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.pasteToolStripMenuItem.Name = "pasteToolStripMenuItem"
        Me.pasteToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+V"
        Me.pasteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.pasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(161, 6)
        '
        'selectAllToolStripMenuItem
        '
        Me.selectAllToolStripMenuItem.Name = "selectAllToolStripMenuItem"
        Me.selectAllToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+A"
        Me.selectAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.selectAllToolStripMenuItem.Text = "Select All"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(161, 6)
        '
        'findToolStripMenuItem
        '
        Me.findToolStripMenuItem.Name = "findToolStripMenuItem"
        Me.findToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+F"
        Me.findToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.findToolStripMenuItem.Text = "Find"
        '
        'replaceToolStripMenuItem
        '
        Me.replaceToolStripMenuItem.Name = "replaceToolStripMenuItem"
        Me.replaceToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+H"
        Me.replaceToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.replaceToolStripMenuItem.Text = "Replace"
        '
        'goToToolStripMenuItem
        '
        Me.goToToolStripMenuItem.Name = "goToToolStripMenuItem"
        Me.goToToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.goToToolStripMenuItem.Text = "Go To"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(161, 6)
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MakeUpperCaseToolStripMenuItem, Me.MakeLowerCaseToolStripMenuItem})
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AdvancedToolStripMenuItem.Text = "Advanced"
        '
        'MakeUpperCaseToolStripMenuItem
        '
        Me.MakeUpperCaseToolStripMenuItem.Name = "MakeUpperCaseToolStripMenuItem"
        Me.MakeUpperCaseToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MakeUpperCaseToolStripMenuItem.Text = "Make &Upper Case"
        '
        'MakeLowerCaseToolStripMenuItem
        '
        Me.MakeLowerCaseToolStripMenuItem.Name = "MakeLowerCaseToolStripMenuItem"
        Me.MakeLowerCaseToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MakeLowerCaseToolStripMenuItem.Text = "Make &Lower Case"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(161, 6)
        '
        'BookmarksToolStripMenuItem
        '
        Me.BookmarksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToggleBookmarkToolStripMenuItem, Me.PreviousBookmarkToolStripMenuItem, Me.NextBookmarkToolStripMenuItem, Me.ClearBookmarksToolStripMenuItem})
        Me.BookmarksToolStripMenuItem.Name = "BookmarksToolStripMenuItem"
        Me.BookmarksToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.BookmarksToolStripMenuItem.Text = "Boo&kmarks"
        '
        'ToggleBookmarkToolStripMenuItem
        '
        Me.ToggleBookmarkToolStripMenuItem.Name = "ToggleBookmarkToolStripMenuItem"
        Me.ToggleBookmarkToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ToggleBookmarkToolStripMenuItem.Text = "&Toggle Bookmark"
        '
        'PreviousBookmarkToolStripMenuItem
        '
        Me.PreviousBookmarkToolStripMenuItem.Name = "PreviousBookmarkToolStripMenuItem"
        Me.PreviousBookmarkToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.PreviousBookmarkToolStripMenuItem.Text = "&Previous Bookmark"
        '
        'NextBookmarkToolStripMenuItem
        '
        Me.NextBookmarkToolStripMenuItem.Name = "NextBookmarkToolStripMenuItem"
        Me.NextBookmarkToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NextBookmarkToolStripMenuItem.Text = "Next &Bookmark"
        '
        'ClearBookmarksToolStripMenuItem
        '
        Me.ClearBookmarksToolStripMenuItem.Name = "ClearBookmarksToolStripMenuItem"
        Me.ClearBookmarksToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ClearBookmarksToolStripMenuItem.Text = "&Clear Bookmarks"
        '
        'ActionsToolStripMenuItem
        '
        Me.ActionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.POSTToolStripMenuItem, Me.POSTAllToolStripMenuItem, Me.GETToolStripMenuItem, Me.ToolStripMenuItem5, Me.ClearToolStripMenuItem, Me.ToolStripMenuItem6, Me.ModifySendHeadersToolStripMenuItem, Me.ToolStripMenuItem7, Me.ImportWSDLFileToolStripMenuItem, Me.toolCreateWSDLfile, Me.ToolStripMenuItem21, Me.EPOXMLConnectorEXCToolStripMenuItem})
        Me.ActionsToolStripMenuItem.Name = "ActionsToolStripMenuItem"
        Me.ActionsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ActionsToolStripMenuItem.Text = "Actions"
        '
        'POSTToolStripMenuItem
        '
        Me.POSTToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.POSTToolStripMenuItem.Name = "POSTToolStripMenuItem"
        Me.POSTToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.POSTToolStripMenuItem.Text = "Post"
        '
        'POSTAllToolStripMenuItem
        '
        Me.POSTAllToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.POSTAllToolStripMenuItem.Name = "POSTAllToolStripMenuItem"
        Me.POSTAllToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.POSTAllToolStripMenuItem.Text = "Post All"
        '
        'GETToolStripMenuItem
        '
        Me.GETToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.GETToolStripMenuItem.Name = "GETToolStripMenuItem"
        Me.GETToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.GETToolStripMenuItem.Text = "Get"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(184, 6)
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ClearToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientSideToolStripMenuItem1, Me.ServeSideToolStripMenuItem, Me.LogToolStripMenuItem, Me.AllToolStripMenuItem1})
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ClearToolStripMenuItem.Text = "Clear"
        '
        'ClientSideToolStripMenuItem1
        '
        Me.ClientSideToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSideToolStripMenuItem1.Name = "ClientSideToolStripMenuItem1"
        Me.ClientSideToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.ClientSideToolStripMenuItem1.Text = "Request side"
        '
        'ServeSideToolStripMenuItem
        '
        Me.ServeSideToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ServeSideToolStripMenuItem.Name = "ServeSideToolStripMenuItem"
        Me.ServeSideToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ServeSideToolStripMenuItem.Text = "Response side"
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.LogToolStripMenuItem.Text = "Log"
        '
        'AllToolStripMenuItem1
        '
        Me.AllToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.AllToolStripMenuItem1.Name = "AllToolStripMenuItem1"
        Me.AllToolStripMenuItem1.Size = New System.Drawing.Size(215, 22)
        Me.AllToolStripMenuItem1.Text = "Request && Response && log"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(184, 6)
        '
        'ModifySendHeadersToolStripMenuItem
        '
        Me.ModifySendHeadersToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ModifySendHeadersToolStripMenuItem.Name = "ModifySendHeadersToolStripMenuItem"
        Me.ModifySendHeadersToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ModifySendHeadersToolStripMenuItem.Text = "Modify Send Headers"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.AutoSize = False
        Me.ToolStripMenuItem7.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(184, 1)
        '
        'ImportWSDLFileToolStripMenuItem
        '
        Me.ImportWSDLFileToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ImportWSDLFileToolStripMenuItem.Name = "ImportWSDLFileToolStripMenuItem"
        Me.ImportWSDLFileToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ImportWSDLFileToolStripMenuItem.Text = "Import WSDL File"
        '
        'toolCreateWSDLfile
        '
        Me.toolCreateWSDLfile.Name = "toolCreateWSDLfile"
        Me.toolCreateWSDLfile.Size = New System.Drawing.Size(187, 22)
        Me.toolCreateWSDLfile.Text = "Create WSDL File"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(184, 6)
        Me.ToolStripMenuItem21.Visible = False
        '
        'EPOXMLConnectorEXCToolStripMenuItem
        '
        Me.EPOXMLConnectorEXCToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EXCIntegrationWizardToolStripMenuItem1, Me.XMLWSDLToolStripMenuItem1, Me.JSONToolStripMenuItem1, Me.ToolStripSeparator3, Me.CustomWSDLCreationToolStripMenuItem1})
        Me.EPOXMLConnectorEXCToolStripMenuItem.Name = "EPOXMLConnectorEXCToolStripMenuItem"
        Me.EPOXMLConnectorEXCToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.EPOXMLConnectorEXCToolStripMenuItem.Text = "LORVATRO Connector "
        '
        'EXCIntegrationWizardToolStripMenuItem1
        '
        Me.EXCIntegrationWizardToolStripMenuItem1.Name = "EXCIntegrationWizardToolStripMenuItem1"
        Me.EXCIntegrationWizardToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
        Me.EXCIntegrationWizardToolStripMenuItem1.Text = "LORVATRO Connector Integration Wizard"
        '
        'XMLWSDLToolStripMenuItem1
        '
        Me.XMLWSDLToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1, Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1, Me.CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem, Me.CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem})
        Me.XMLWSDLToolStripMenuItem1.Name = "XMLWSDLToolStripMenuItem1"
        Me.XMLWSDLToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
        Me.XMLWSDLToolStripMenuItem1.Text = "LORVATRO Connector WSDL"
        '
        'CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1
        '
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1.Name = "CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1"
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1.Size = New System.Drawing.Size(368, 22)
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1.Text = "Create WSDL from LORVATRO Connector (GET)"
        '
        'CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1
        '
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1.Name = "CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1"
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1.Size = New System.Drawing.Size(368, 22)
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1.Text = "Create WSDL from LORVATRO Connector (GET) + XSD"
        '
        'CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem
        '
        Me.CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem.Name = "CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem"
        Me.CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem.Text = "Create WSDL from LORVATRO Connector (response tab)"
        '
        'CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem
        '
        Me.CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem.Name = "CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem"
        Me.CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem.Text = "Create WSDL from LORVATRO Connector (response tab) + XSD"
        '
        'JSONToolStripMenuItem1
        '
        Me.JSONToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem, Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2, Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem1, Me.CreateJSONPFromLORVATROConnectorGETToolStripMenuItem})
        Me.JSONToolStripMenuItem1.Name = "JSONToolStripMenuItem1"
        Me.JSONToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
        Me.JSONToolStripMenuItem1.Text = "LORVATRO Connector JSON"
        '
        'CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem
        '
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Name = "CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem"
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Text = "Create JSON  from LORVATRO Connector (response tab ifjson)"
        '
        'CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2
        '
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2.Name = "CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2"
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2.Text = "Create JSONP  from LORVATRO Connector (response tab ifjson)"
        '
        'CreateJSONFromLORVATROConnectorGETToolStripMenuItem1
        '
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem1.Name = "CreateJSONFromLORVATROConnectorGETToolStripMenuItem1"
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem1.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem1.Text = "Create JSON  from LORVATRO Connector (GET)"
        '
        'CreateJSONPFromLORVATROConnectorGETToolStripMenuItem
        '
        Me.CreateJSONPFromLORVATROConnectorGETToolStripMenuItem.Name = "CreateJSONPFromLORVATROConnectorGETToolStripMenuItem"
        Me.CreateJSONPFromLORVATROConnectorGETToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONPFromLORVATROConnectorGETToolStripMenuItem.Text = "Create JSONP  from LORVATRO Connector (GET)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(252, 6)
        '
        'CustomWSDLCreationToolStripMenuItem1
        '
        Me.CustomWSDLCreationToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TalvozoToolStripMenuItem})
        Me.CustomWSDLCreationToolStripMenuItem1.Name = "CustomWSDLCreationToolStripMenuItem1"
        Me.CustomWSDLCreationToolStripMenuItem1.Size = New System.Drawing.Size(255, 22)
        Me.CustomWSDLCreationToolStripMenuItem1.Text = "Custom WSDL Creation"
        '
        'TalvozoToolStripMenuItem
        '
        Me.TalvozoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateTMIWSDLFromEXCToolStripMenuItem1, Me.CreateTMIWSDLGETToolStripMenuItem})
        Me.TalvozoToolStripMenuItem.Name = "TalvozoToolStripMenuItem"
        Me.TalvozoToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.TalvozoToolStripMenuItem.Text = "TalvoZo"
        '
        'CreateTMIWSDLFromEXCToolStripMenuItem1
        '
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1.Name = "CreateTMIWSDLFromEXCToolStripMenuItem1"
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1.Text = "Create BRAVIBEX WSDL (response tab)"
        '
        'CreateTMIWSDLGETToolStripMenuItem
        '
        Me.CreateTMIWSDLGETToolStripMenuItem.Name = "CreateTMIWSDLGETToolStripMenuItem"
        Me.CreateTMIWSDLGETToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CreateTMIWSDLGETToolStripMenuItem.Text = "Create BRAVIBEX WSDL (GET)"
        '
        'ViewStripMenuItem
        '
        Me.ViewStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDisplay, Me.ToolStripSeparator6, Me.whitespaceToolStripMenuItem, Me.wordWrapToolStripMenuItem, Me.endOfLineToolStripMenuItem, Me.ToolStripSeparator1, Me.zoomInToolStripMenuItem, Me.zoomOutToolStripMenuItem, Me.resetZoomToolStripMenuItem, Me.ToolStripSeparator2, Me.lineNumbersToolStripMenuItem})
        Me.ViewStripMenuItem.Name = "ViewStripMenuItem"
        Me.ViewStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewStripMenuItem.Text = "View"
        '
        'ToolStripMenuItemDisplay
        '
        Me.ToolStripMenuItemDisplay.Name = "ToolStripMenuItemDisplay"
        Me.ToolStripMenuItemDisplay.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItemDisplay.Text = "Display"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(145, 6)
        '
        'whitespaceToolStripMenuItem
        '
        Me.whitespaceToolStripMenuItem.CheckOnClick = True
        Me.whitespaceToolStripMenuItem.Name = "whitespaceToolStripMenuItem"
        Me.whitespaceToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.whitespaceToolStripMenuItem.Text = "W&hitespace"
        '
        'wordWrapToolStripMenuItem
        '
        Me.wordWrapToolStripMenuItem.CheckOnClick = True
        Me.wordWrapToolStripMenuItem.Name = "wordWrapToolStripMenuItem"
        Me.wordWrapToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.wordWrapToolStripMenuItem.Text = "&Word Wrap"
        '
        'endOfLineToolStripMenuItem
        '
        Me.endOfLineToolStripMenuItem.CheckOnClick = True
        Me.endOfLineToolStripMenuItem.Name = "endOfLineToolStripMenuItem"
        Me.endOfLineToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.endOfLineToolStripMenuItem.Text = "&End of Line"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(145, 6)
        '
        'zoomInToolStripMenuItem
        '
        Me.zoomInToolStripMenuItem.Name = "zoomInToolStripMenuItem"
        Me.zoomInToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.zoomInToolStripMenuItem.Text = "Zoom &In"
        '
        'zoomOutToolStripMenuItem
        '
        Me.zoomOutToolStripMenuItem.Name = "zoomOutToolStripMenuItem"
        Me.zoomOutToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.zoomOutToolStripMenuItem.Text = "Zoom &Out"
        '
        'resetZoomToolStripMenuItem
        '
        Me.resetZoomToolStripMenuItem.Name = "resetZoomToolStripMenuItem"
        Me.resetZoomToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.resetZoomToolStripMenuItem.Text = "Reset &Zoom"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'lineNumbersToolStripMenuItem
        '
        Me.lineNumbersToolStripMenuItem.Checked = True
        Me.lineNumbersToolStripMenuItem.CheckOnClick = True
        Me.lineNumbersToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.lineNumbersToolStripMenuItem.Name = "lineNumbersToolStripMenuItem"
        Me.lineNumbersToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.lineNumbersToolStripMenuItem.Text = "Line Nu&mbers"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultSettingsToolStripMenuItem, Me.TemplatesToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Settings"
        '
        'DefaultSettingsToolStripMenuItem
        '
        Me.DefaultSettingsToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DefaultSettingsToolStripMenuItem.Name = "DefaultSettingsToolStripMenuItem"
        Me.DefaultSettingsToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.DefaultSettingsToolStripMenuItem.Text = "Preferences"
        '
        'TemplatesToolStripMenuItem
        '
        Me.TemplatesToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.TemplatesToolStripMenuItem.Text = "Templates"
        Me.TemplatesToolStripMenuItem.Visible = False
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTTPStatusCodeToolStripMenuItem, Me.ToolStripMenuItem11, Me.SendFeedbackToolStripMenuItem, Me.LicenseAgreementToolStripMenuItem, Me.ToolStripMenuItem12, Me.EnterLicenseCodeToolStripMenuItem, Me.RequestActivationCodeToolStripMenuItem, Me.EnterActivationCodeToolStripMenuItem, Me.ToolStripMenuItem13, Me.HelpToolStripMenuItem1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HTTPStatusCodeToolStripMenuItem
        '
        Me.HTTPStatusCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.HTTPStatusCodeToolStripMenuItem.Name = "HTTPStatusCodeToolStripMenuItem"
        Me.HTTPStatusCodeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.HTTPStatusCodeToolStripMenuItem.Text = "Common HTTP Status Codes"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.AutoSize = False
        Me.ToolStripMenuItem11.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(226, 1)
        '
        'SendFeedbackToolStripMenuItem
        '
        Me.SendFeedbackToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SendFeedbackToolStripMenuItem.Name = "SendFeedbackToolStripMenuItem"
        Me.SendFeedbackToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SendFeedbackToolStripMenuItem.Text = "Send Feedback"
        '
        'LicenseAgreementToolStripMenuItem
        '
        Me.LicenseAgreementToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.LicenseAgreementToolStripMenuItem.Name = "LicenseAgreementToolStripMenuItem"
        Me.LicenseAgreementToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.LicenseAgreementToolStripMenuItem.Text = "License Agreement"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(226, 6)
        '
        'EnterLicenseCodeToolStripMenuItem
        '
        Me.EnterLicenseCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.EnterLicenseCodeToolStripMenuItem.Name = "EnterLicenseCodeToolStripMenuItem"
        Me.EnterLicenseCodeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.EnterLicenseCodeToolStripMenuItem.Text = "Enter Licence Code"
        '
        'RequestActivationCodeToolStripMenuItem
        '
        Me.RequestActivationCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.RequestActivationCodeToolStripMenuItem.Name = "RequestActivationCodeToolStripMenuItem"
        Me.RequestActivationCodeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.RequestActivationCodeToolStripMenuItem.Text = "Request Activation Code"
        '
        'EnterActivationCodeToolStripMenuItem
        '
        Me.EnterActivationCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.EnterActivationCodeToolStripMenuItem.Name = "EnterActivationCodeToolStripMenuItem"
        Me.EnterActivationCodeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.EnterActivationCodeToolStripMenuItem.Text = "Enter Activation Code"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(226, 6)
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'SplitContainerMain
        '
        Me.SplitContainerMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerMain.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        Me.SplitContainerMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerMain.Panel1
        '
        Me.SplitContainerMain.Panel1.Controls.Add(Me.pictFirst)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.lblAdvert)
        Me.SplitContainerMain.Panel1MinSize = 67
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.AutoScroll = True
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnPostAll)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.txtURL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnEXC)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.labelOtherMethods)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnCreateWSDL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.comMethod)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblURL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnMore)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.txtPassword)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnView)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.numRepeat)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnOpenConfig)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblRepeat)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnSaveConfig)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.numPort)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnClear)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.numTimeout)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnGet)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnImportWSDL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnPost)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.PanelPassword)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblPort)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.PanelPort)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblTimeout)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.PanelTimeOut)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.PanelRepeat)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.txtUsername)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.PanelUserName)
        Me.SplitContainerMain.Panel2MinSize = 100
        Me.SplitContainerMain.Size = New System.Drawing.Size(1211, 524)
        Me.SplitContainerMain.SplitterDistance = 73
        Me.SplitContainerMain.TabIndex = 88
        '
        'pictFirst
        '
        Me.pictFirst.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictFirst.Image = My.Resources.Resources.LORVATROConnector
        Me.pictFirst.Location = New System.Drawing.Point(12, 0)
        Me.pictFirst.Name = "pictFirst"
        Me.pictFirst.Size = New System.Drawing.Size(277, 70)
        Me.pictFirst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictFirst.TabIndex = 89
        Me.pictFirst.TabStop = False
        '
        'lblAdvert
        '
        Me.lblAdvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAdvert.Location = New System.Drawing.Point(297, 23)
        Me.lblAdvert.Name = "lblAdvert"
        Me.lblAdvert.Size = New System.Drawing.Size(559, 18)
        Me.lblAdvert.TabIndex = 88
        Me.lblAdvert.TabStop = True
        Me.lblAdvert.Text = "Buy LORVATRO Transmitter User Edition and use it as simple GUI for web service calls." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnPostAll
        '
        Me.btnPostAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnPostAll.Caption = "  POST ALL"
        Me.btnPostAll.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnPostAll.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnPostAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPostAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPostAll.Image = CType(resources.GetObject("btnPostAll.Image"), System.Drawing.Image)
        Me.btnPostAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPostAll.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPostAll.Info = ""
        Me.btnPostAll.Location = New System.Drawing.Point(797, 32)
        Me.btnPostAll.Name = "btnPostAll"
        Me.btnPostAll.Ratio = 25
        Me.btnPostAll.RectangleTextBox = False
        Me.btnPostAll.Size = New System.Drawing.Size(100, 23)
        Me.btnPostAll.TabIndex = 100
        Me.btnPostAll.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPostAll.ToolTipText = "Perform HTTP POST & SOAP ALL"
        Me.btnPostAll.UseBackColorSame = False
        Me.btnPostAll.UseRectangle = True
        Me.btnPostAll.useResolution = False
        Me.btnPostAll.Visible = False
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtURL.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtURL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtURL.Location = New System.Drawing.Point(84, 8)
        Me.txtURL.MaxDropDownItems = 10
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(993, 21)
        Me.txtURL.TabIndex = 94
        '
        'btnEXC
        '
        Me.btnEXC.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnEXC.Caption = " LORVATRO"
        Me.btnEXC.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnEXC.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnEXC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEXC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEXC.Image = CType(resources.GetObject("btnEXC.Image"), System.Drawing.Image)
        Me.btnEXC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEXC.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEXC.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.btnEXC.Info = ""
        Me.btnEXC.Location = New System.Drawing.Point(678, 65)
        Me.btnEXC.Name = "btnEXC"
        Me.btnEXC.Ratio = 25
        Me.btnEXC.RectangleTextBox = False
        Me.btnEXC.Size = New System.Drawing.Size(100, 23)
        Me.btnEXC.TabIndex = 93
        Me.btnEXC.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnEXC.ToolTipText = "LORVATRO Connector"
        Me.btnEXC.UseBackColorSame = False
        Me.btnEXC.UseRectangle = True
        Me.btnEXC.useResolution = False
        '
        'labelOtherMethods
        '
        Me.labelOtherMethods.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.labelOtherMethods.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.labelOtherMethods.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.labelOtherMethods.ForeColor = System.Drawing.Color.Black
        Me.labelOtherMethods.Location = New System.Drawing.Point(774, 65)
        Me.labelOtherMethods.Name = "labelOtherMethods"
        Me.labelOtherMethods.Size = New System.Drawing.Size(88, 20)
        Me.labelOtherMethods.TabIndex = 92
        Me.labelOtherMethods.Text = "Other Methods:"
        Me.labelOtherMethods.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labelOtherMethods.useResolution = False
        '
        'btnView
        '
        Me.btnView.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnView.Caption = "Display"
        Me.btnView.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnView.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = CType(resources.GetObject("btnView.Image"), System.Drawing.Image)
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.Info = ""
        Me.btnView.Location = New System.Drawing.Point(1075, 65)
        Me.btnView.Name = "btnView"
        Me.btnView.Ratio = 25
        Me.btnView.RectangleTextBox = False
        Me.btnView.Size = New System.Drawing.Size(90, 23)
        Me.btnView.TabIndex = 49
        Me.btnView.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnView.ToolTipText = "Show / hide windows"
        Me.btnView.UseBackColorSame = False
        Me.btnView.UseRectangle = True
        Me.btnView.useResolution = False
        '
        'btnOpenConfig
        '
        Me.btnOpenConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenConfig.Caption = "      Open Config"
        Me.btnOpenConfig.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOpenConfig.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenConfig.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpenConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenConfig.Image = CType(resources.GetObject("btnOpenConfig.Image"), System.Drawing.Image)
        Me.btnOpenConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenConfig.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenConfig.Info = ""
        Me.btnOpenConfig.Location = New System.Drawing.Point(241, 65)
        Me.btnOpenConfig.Name = "btnOpenConfig"
        Me.btnOpenConfig.Ratio = 25
        Me.btnOpenConfig.RectangleTextBox = False
        Me.btnOpenConfig.Size = New System.Drawing.Size(105, 23)
        Me.btnOpenConfig.TabIndex = 26
        Me.btnOpenConfig.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOpenConfig.ToolTipText = "Open configuration with XML files to client side"
        Me.btnOpenConfig.UseBackColorSame = False
        Me.btnOpenConfig.UseRectangle = True
        Me.btnOpenConfig.useResolution = False
        '
        'btnSaveConfig
        '
        Me.btnSaveConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveConfig.Caption = "     Save Config"
        Me.btnSaveConfig.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSaveConfig.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveConfig.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSaveConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSaveConfig.Image = CType(resources.GetObject("btnSaveConfig.Image"), System.Drawing.Image)
        Me.btnSaveConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveConfig.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveConfig.Info = ""
        Me.btnSaveConfig.Location = New System.Drawing.Point(353, 65)
        Me.btnSaveConfig.Name = "btnSaveConfig"
        Me.btnSaveConfig.Ratio = 25
        Me.btnSaveConfig.RectangleTextBox = False
        Me.btnSaveConfig.Size = New System.Drawing.Size(105, 23)
        Me.btnSaveConfig.TabIndex = 28
        Me.btnSaveConfig.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveConfig.ToolTipText = "Save all open XML files to configuration XML file"
        Me.btnSaveConfig.UseBackColorSame = False
        Me.btnSaveConfig.UseRectangle = True
        Me.btnSaveConfig.useResolution = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClear.Caption = "    Clear"
        Me.btnClear.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClear.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.ForeColor = System.Drawing.Color.Black
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.Info = ""
        Me.btnClear.Location = New System.Drawing.Point(985, 65)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Ratio = 25
        Me.btnClear.RectangleTextBox = False
        Me.btnClear.Size = New System.Drawing.Size(80, 23)
        Me.btnClear.TabIndex = 33
        Me.btnClear.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClear.ToolTipText = "Clear tabs and log"
        Me.btnClear.UseBackColorSame = False
        Me.btnClear.UseRectangle = True
        Me.btnClear.useResolution = False
        '
        'btnGet
        '
        Me.btnGet.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnGet.Caption = " GET"
        Me.btnGet.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnGet.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnGet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGet.Image = CType(resources.GetObject("btnGet.Image"), System.Drawing.Image)
        Me.btnGet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGet.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGet.Info = ""
        Me.btnGet.Location = New System.Drawing.Point(465, 65)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Ratio = 25
        Me.btnGet.RectangleTextBox = False
        Me.btnGet.Size = New System.Drawing.Size(100, 23)
        Me.btnGet.TabIndex = 35
        Me.btnGet.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnGet.ToolTipText = "Perform HTTP GET"
        Me.btnGet.UseBackColorSame = False
        Me.btnGet.UseRectangle = True
        Me.btnGet.useResolution = False
        '
        'btnImportWSDL
        '
        Me.btnImportWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnImportWSDL.Caption = "     Import WSDL"
        Me.btnImportWSDL.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnImportWSDL.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnImportWSDL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImportWSDL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportWSDL.Image = CType(resources.GetObject("btnImportWSDL.Image"), System.Drawing.Image)
        Me.btnImportWSDL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportWSDL.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportWSDL.Info = ""
        Me.btnImportWSDL.Location = New System.Drawing.Point(11, 65)
        Me.btnImportWSDL.Name = "btnImportWSDL"
        Me.btnImportWSDL.Ratio = 25
        Me.btnImportWSDL.RectangleTextBox = False
        Me.btnImportWSDL.Size = New System.Drawing.Size(108, 23)
        Me.btnImportWSDL.TabIndex = 50
        Me.btnImportWSDL.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnImportWSDL.ToolTipText = "Import WSDL into LORVATRO Transmitter for calling web services (creates an URI/request" & _
            "/response instance)"
        Me.btnImportWSDL.UseBackColorSame = False
        Me.btnImportWSDL.UseRectangle = True
        Me.btnImportWSDL.useResolution = False
        '
        'btnPost
        '
        Me.btnPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnPost.Caption = " POST"
        Me.btnPost.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnPost.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnPost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPost.Image = CType(resources.GetObject("btnPost.Image"), System.Drawing.Image)
        Me.btnPost.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPost.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPost.Info = ""
        Me.btnPost.Location = New System.Drawing.Point(570, 65)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.Ratio = 25
        Me.btnPost.RectangleTextBox = False
        Me.btnPost.Size = New System.Drawing.Size(100, 23)
        Me.btnPost.TabIndex = 5
        Me.btnPost.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPost.ToolTipText = "Perform HTTP POST & SOAP"
        Me.btnPost.UseBackColorSame = False
        Me.btnPost.UseRectangle = True
        Me.btnPost.useResolution = False
        '
        'PanelPassword
        '
        Me.PanelPassword.BackColor = System.Drawing.Color.White
        Me.PanelPassword.Location = New System.Drawing.Point(294, 32)
        Me.PanelPassword.Name = "PanelPassword"
        Me.PanelPassword.Size = New System.Drawing.Size(136, 20)
        Me.PanelPassword.TabIndex = 96
        '
        'PanelPort
        '
        Me.PanelPort.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelPort.Location = New System.Drawing.Point(465, 33)
        Me.PanelPort.Name = "PanelPort"
        Me.PanelPort.Size = New System.Drawing.Size(59, 21)
        Me.PanelPort.TabIndex = 97
        '
        'PanelTimeOut
        '
        Me.PanelTimeOut.BackColor = System.Drawing.Color.White
        Me.PanelTimeOut.Location = New System.Drawing.Point(588, 34)
        Me.PanelTimeOut.Name = "PanelTimeOut"
        Me.PanelTimeOut.Size = New System.Drawing.Size(44, 21)
        Me.PanelTimeOut.TabIndex = 98
        '
        'PanelRepeat
        '
        Me.PanelRepeat.BackColor = System.Drawing.Color.White
        Me.PanelRepeat.Location = New System.Drawing.Point(737, 34)
        Me.PanelRepeat.Name = "PanelRepeat"
        Me.PanelRepeat.Size = New System.Drawing.Size(47, 21)
        Me.PanelRepeat.TabIndex = 99
        Me.PanelRepeat.Visible = False
        '
        'PanelUserName
        '
        Me.PanelUserName.BackColor = System.Drawing.Color.White
        Me.PanelUserName.Location = New System.Drawing.Point(84, 32)
        Me.PanelUserName.Name = "PanelUserName"
        Me.PanelUserName.Size = New System.Drawing.Size(144, 20)
        Me.PanelUserName.TabIndex = 95
        '
        'ContextMenuPost
        '
        Me.ContextMenuPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuPost.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPost, Me.menuPostAll})
        Me.ContextMenuPost.Name = "ContextMenuPost"
        Me.ContextMenuPost.Size = New System.Drawing.Size(115, 48)
        '
        'menuPost
        '
        Me.menuPost.Name = "menuPost"
        Me.menuPost.Size = New System.Drawing.Size(114, 22)
        Me.menuPost.Text = "Post"
        '
        'menuPostAll
        '
        Me.menuPostAll.Name = "menuPostAll"
        Me.menuPostAll.Size = New System.Drawing.Size(114, 22)
        Me.menuPostAll.Text = "Post All"
        '
        'ContextMenuCreateWSDL
        '
        Me.ContextMenuCreateWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuCreateWSDL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCreateWSDL, Me.ToolStripMenuItemXSD})
        Me.ContextMenuCreateWSDL.Name = "ContextMenuCreateWSDL"
        Me.ContextMenuCreateWSDL.Size = New System.Drawing.Size(197, 48)
        '
        'ToolStripMenuItemCreateWSDL
        '
        Me.ToolStripMenuItemCreateWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItemCreateWSDL.Name = "ToolStripMenuItemCreateWSDL"
        Me.ToolStripMenuItemCreateWSDL.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemCreateWSDL.Text = "Create WSDL"
        '
        'ToolStripMenuItemXSD
        '
        Me.ToolStripMenuItemXSD.Name = "ToolStripMenuItemXSD"
        Me.ToolStripMenuItemXSD.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemXSD.Text = "Create WSDL ( XSD file)"
        '
        'ContextMenuGet
        '
        Me.ContextMenuGet.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuGet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuGet, Me.ToolStripMenuGetCreateWSDL})
        Me.ContextMenuGet.Name = "ContextMenuGet"
        Me.ContextMenuGet.Size = New System.Drawing.Size(256, 48)
        '
        'ToolStripMenuGet
        '
        Me.ToolStripMenuGet.Name = "ToolStripMenuGet"
        Me.ToolStripMenuGet.Size = New System.Drawing.Size(255, 22)
        Me.ToolStripMenuGet.Text = "Get"
        '
        'ToolStripMenuGetCreateWSDL
        '
        Me.ToolStripMenuGetCreateWSDL.Name = "ToolStripMenuGetCreateWSDL"
        Me.ToolStripMenuGetCreateWSDL.Size = New System.Drawing.Size(255, 22)
        Me.ToolStripMenuGetCreateWSDL.Text = "Create WSDL from LORVATRO Connector"
        Me.ToolStripMenuGetCreateWSDL.Visible = False
        '
        'ContextMenuStripImportWSDL
        '
        Me.ContextMenuStripImportWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuStripImportWSDL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemWSDLImport, Me.ToolStripMenuItemResponse})
        Me.ContextMenuStripImportWSDL.Name = "ContextMenuStripImportWSDL"
        Me.ContextMenuStripImportWSDL.Size = New System.Drawing.Size(287, 48)
        '
        'ToolStripMenuItemWSDLImport
        '
        Me.ToolStripMenuItemWSDLImport.Name = "ToolStripMenuItemWSDLImport"
        Me.ToolStripMenuItemWSDLImport.Size = New System.Drawing.Size(286, 22)
        Me.ToolStripMenuItemWSDLImport.Text = "Import WSDL Using Wizard"
        '
        'ToolStripMenuItemResponse
        '
        Me.ToolStripMenuItemResponse.Name = "ToolStripMenuItemResponse"
        Me.ToolStripMenuItemResponse.Size = New System.Drawing.Size(286, 22)
        Me.ToolStripMenuItemResponse.Text = "Import WSDL From Server Response Tab"
        '
        'ContextMenuEXC
        '
        Me.ContextMenuEXC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EXCIntegrationWizardToolStripMenuItem, Me.LORVATROConnectorToolStripMenuItem, Me.CustomWSDLCreationToolStripMenuItem})
        Me.ContextMenuEXC.Name = "ContextMenuEXC"
        Me.ContextMenuEXC.Size = New System.Drawing.Size(256, 70)
        '
        'EXCIntegrationWizardToolStripMenuItem
        '
        Me.EXCIntegrationWizardToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EXCIntegrationWizardToolStripMenuItem.Name = "EXCIntegrationWizardToolStripMenuItem"
        Me.EXCIntegrationWizardToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.EXCIntegrationWizardToolStripMenuItem.Text = "LORVATRO Connector Integration Wizard"
        '
        'LORVATROConnectorToolStripMenuItem
        '
        Me.LORVATROConnectorToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.LORVATROConnectorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMLWSDLToolStripMenuItem, Me.JSONToolStripMenuItem})
        Me.LORVATROConnectorToolStripMenuItem.Name = "LORVATROConnectorToolStripMenuItem"
        Me.LORVATROConnectorToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.LORVATROConnectorToolStripMenuItem.Text = "LORVATRO Connector"
        '
        'XMLWSDLToolStripMenuItem
        '
        Me.XMLWSDLToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.XMLWSDLToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem, Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem, Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem, Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem})
        Me.XMLWSDLToolStripMenuItem.Name = "XMLWSDLToolStripMenuItem"
        Me.XMLWSDLToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.XMLWSDLToolStripMenuItem.Text = "LORVATRO Connector WSDL"
        '
        'CreateWSDLFromLORVATROConnectorGETToolStripMenuItem
        '
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem.Name = "CreateWSDLFromLORVATROConnectorGETToolStripMenuItem"
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CreateWSDLFromLORVATROConnectorGETToolStripMenuItem.Text = "Create WSDL from LORVATRO Connector (GET)"
        '
        'CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem
        '
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem.Name = "CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem"
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem.Text = "Create WSDL from LORVATRO Connector (GET) + XSD"
        '
        'CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem
        '
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem.Name = "CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem"
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem.Text = "Create WSDL from LORVATRO Connector (response tab ifwsdl)"
        '
        'CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem
        '
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem.Name = "CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem"
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem.Size = New System.Drawing.Size(402, 22)
        Me.CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem.Text = "Create WSDL from LORVATRO Connector (response tab ifwsdl) + XSD"
        '
        'JSONToolStripMenuItem
        '
        Me.JSONToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.JSONToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem, Me.CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem, Me.CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1, Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1})
        Me.JSONToolStripMenuItem.Name = "JSONToolStripMenuItem"
        Me.JSONToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.JSONToolStripMenuItem.Text = "LORVATRO Connector JSON"
        '
        'CreateJSONFromLORVATROConnectorGETToolStripMenuItem
        '
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem.Name = "CreateJSONFromLORVATROConnectorGETToolStripMenuItem"
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONFromLORVATROConnectorGETToolStripMenuItem.Text = "Create JSON  from LORVATRO Connector (GET)"
        '
        'CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem
        '
        Me.CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Name = "CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem"
        Me.CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Text = "Create JSONP  from LORVATRO Connector (GET)"
        '
        'CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1
        '
        Me.CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1.Name = "CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1"
        Me.CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1.Text = "Create JSON  from LORVATRO Connector (response tab ifjson)"
        '
        'CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1
        '
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1.Name = "CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1"
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1.Size = New System.Drawing.Size(372, 22)
        Me.CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1.Text = "Create JSONP  from LORVATRO Connector (response tab ifjson)"
        '
        'CustomWSDLCreationToolStripMenuItem
        '
        Me.CustomWSDLCreationToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CustomWSDLCreationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TalvoZoToolStripMenuItem1})
        Me.CustomWSDLCreationToolStripMenuItem.Name = "CustomWSDLCreationToolStripMenuItem"
        Me.CustomWSDLCreationToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.CustomWSDLCreationToolStripMenuItem.Text = "Custom WSDL Creation"
        '
        'TalvoZoToolStripMenuItem1
        '
        Me.TalvoZoToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.TalvoZoToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateTMIWSDLFromEXCToolStripMenuItem2, Me.CreateTMIWSDLresponseTabToolStripMenuItem})
        Me.TalvoZoToolStripMenuItem1.Name = "TalvoZoToolStripMenuItem1"
        Me.TalvoZoToolStripMenuItem1.Size = New System.Drawing.Size(123, 22)
        Me.TalvoZoToolStripMenuItem1.Text = "TalvoZo"
        '
        'CreateTMIWSDLFromEXCToolStripMenuItem2
        '
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.Name = "CreateTMIWSDLFromEXCToolStripMenuItem2"
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.Size = New System.Drawing.Size(278, 22)
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.Text = "Create BRAVIBEX WSDL (response tab ifwsdl)"
        '
        'CreateTMIWSDLresponseTabToolStripMenuItem
        '
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.Name = "CreateTMIWSDLresponseTabToolStripMenuItem"
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.Text = "Create BRAVIBEX WSDL (GET)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem4.Text = "ToolStripMenuItem4"
        '
        'TimerChange
        '
        Me.TimerChange.Interval = 700
        '
        'PictureBoxLORVATRO
        '
        Me.PictureBoxLORVATRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxLORVATRO.Image = My.Resources.Resources.LORVATROConsulting
        Me.PictureBoxLORVATRO.Location = New System.Drawing.Point(1112, 2)
        Me.PictureBoxLORVATRO.Name = "PictureBoxLORVATRO"
        Me.PictureBoxLORVATRO.Size = New System.Drawing.Size(98, 38)
        Me.PictureBoxLORVATRO.TabIndex = 104
        Me.PictureBoxLORVATRO.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.ProgressIndicator2
        Me.PictureBox1.Location = New System.Drawing.Point(1008, 557)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 15)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtCertificate
        '
        Me.txtCertificate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCertificate.BackColor = System.Drawing.Color.White
        Me.txtCertificate.Caption = Nothing
        Me.txtCertificate.DefaultExt = "*.cer"
        Me.txtCertificate.FileName = ""
        Me.txtCertificate.InitDir = Nothing
        Me.txtCertificate.Location = New System.Drawing.Point(74, 552)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Size = New System.Drawing.Size(928, 20)
        Me.txtCertificate.TabIndex = 107
        Me.txtCertificate.Type = LORVATRO.UI.LORVATROFindRectangle.eAction.Open
        Me.txtCertificate.Visible = False
        '
        'lblCertificate
        '
        Me.lblCertificate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCertificate.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblCertificate.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblCertificate.Location = New System.Drawing.Point(1, 553)
        Me.lblCertificate.Name = "lblCertificate"
        Me.lblCertificate.Size = New System.Drawing.Size(66, 20)
        Me.lblCertificate.TabIndex = 106
        Me.lblCertificate.Text = "Certificate:"
        Me.lblCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCertificate.useResolution = False
        Me.lblCertificate.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1214, 573)
        Me.Controls.Add(Me.txtCertificate)
        Me.Controls.Add(Me.lblCertificate)
        Me.Controls.Add(Me.PictureBoxLORVATRO)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.prBar)
        Me.Controls.Add(Me.SplitContainerMain)
        Me.Controls.Add(Me.MenuMain)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = False
        Me.MainMenuStrip = Me.MenuMain
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LORVATRO Transmitter"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuClear.ResumeLayout(False)
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.ToolStripRequest.ResumeLayout(False)
        Me.ToolStripRequest.PerformLayout()
        Me.tabControlSend.ResumeLayout(False)
        Me.ToolStripResponse.ResumeLayout(False)
        Me.ToolStripResponse.PerformLayout()
        Me.tabControlReceived.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.rtxtSendHttpHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtxtReceivedHttpHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuitemLog.ResumeLayout(False)
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.PerformLayout()
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.PerformLayout()
        Me.SplitContainerMain.ResumeLayout(False)
        CType(Me.pictFirst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuPost.ResumeLayout(False)
        Me.ContextMenuCreateWSDL.ResumeLayout(False)
        Me.ContextMenuGet.ResumeLayout(False)
        Me.ContextMenuStripImportWSDL.ResumeLayout(False)
        Me.ContextMenuEXC.ResumeLayout(False)
        CType(Me.PictureBoxLORVATRO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
