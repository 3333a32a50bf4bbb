Partial Class frmOptionXMLTransmitter
    Inherits UI.frmUI

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSave As LORVATRO.UI.EPObutton
    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents savetxtproxyUser As LORVATRO.UI.EPOtextbox
    Friend WithEvents saveChboxUseFireWall As LORVATRO.UI.EPOcheckbox
    Friend WithEvents savetxtproxyPass As LORVATRO.UI.EPOtextbox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents savetxtfireHost As LORVATRO.UI.EPOtextbox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents savetxtConfig As LORVATRO.UI.LORVATROFind
    Friend WithEvents savetxtConfigLabel As System.Windows.Forms.Label
    Friend WithEvents tabJSONP As LORVATRO.UI.LORVATROTabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents savenumTimeOut As LORVATRO.UI.EPOtextbox
    Friend WithEvents savetxtXML As LORVATRO.UI.LORVATROFind
    Friend WithEvents savetxtXMLLabel As System.Windows.Forms.Label
    Friend WithEvents tabExternalPrograms As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As LORVATRO.UI.EPObutton
    Friend WithEvents ListBoxExternalPrograms As System.Windows.Forms.ListBox
    Friend WithEvents btnAddExternalProgram As LORVATRO.UI.EPObutton
    Friend WithEvents tabJSON As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents savetxtJSONPRequest As LORVATRO.UI.EPOtextbox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents savetxtJSONPCallback As LORVATRO.UI.EPOtextbox
    Friend WithEvents savetxtEPOFM As LORVATRO.UI.EPOtextbox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents savetxtFilter As LORVATRO.UI.EPOtextbox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tabDisplay As System.Windows.Forms.TabPage
    Friend WithEvents saveChboxServerSide As LORVATRO.UI.EPOcheckbox
    Friend WithEvents labelServerSide As System.Windows.Forms.Label
    Friend WithEvents saveChboxLogProgram As LORVATRO.UI.EPOcheckbox
    Friend WithEvents labelLog As System.Windows.Forms.Label
    Friend WithEvents saveChboxHttpHeaders As LORVATRO.UI.EPOcheckbox
    Friend WithEvents labelHttpHeaders As System.Windows.Forms.Label
    Friend WithEvents saveChboxClientSide As LORVATRO.UI.EPOcheckbox
    Friend WithEvents labelClientSide As System.Windows.Forms.Label
    Friend WithEvents saveChboxBOM As LORVATRO.UI.EPOcheckbox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblSelectedProgram As System.Windows.Forms.Label
    Friend WithEvents saveChboxUseDefaultProgram As LORVATRO.UI.EPOcheckbox
    Friend WithEvents savetxtDefaultProgram As LORVATRO.UI.EPOtextbox
    Friend WithEvents saveChboxSyntaxHightLight As LORVATRO.UI.EPOcheckbox
    Friend WithEvents LabelSyntaxJSON As System.Windows.Forms.Label
    Friend WithEvents savetxtPort As LORVATRO.UI.EPOtextbox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.savetxtproxyUser = New LORVATRO.UI.EPOtextbox
        Me.Label8 = New System.Windows.Forms.Label
        Me.savetxtfireHost = New LORVATRO.UI.EPOtextbox
        Me.Label7 = New System.Windows.Forms.Label
        Me.saveChboxUseFireWall = New LORVATRO.UI.EPOcheckbox
        Me.Label9 = New System.Windows.Forms.Label
        Me.savetxtproxyPass = New LORVATRO.UI.EPOtextbox
        Me.savetxtPort = New LORVATRO.UI.EPOtextbox
        Me.savetxtConfigLabel = New System.Windows.Forms.Label
        Me.savetxtConfig = New LORVATRO.UI.LORVATROFind
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSave = New LORVATRO.UI.EPObutton
        Me.btnClose = New LORVATRO.UI.EPObutton
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.tabJSONP = New LORVATRO.UI.LORVATROTabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.saveChboxSyntaxHightLight = New LORVATRO.UI.EPOcheckbox
        Me.LabelSyntaxJSON = New System.Windows.Forms.Label
        Me.saveChboxBOM = New LORVATRO.UI.EPOcheckbox
        Me.Label16 = New System.Windows.Forms.Label
        Me.savetxtXML = New LORVATRO.UI.LORVATROFind
        Me.savetxtXMLLabel = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.savenumTimeOut = New LORVATRO.UI.EPOtextbox
        Me.tabConfig = New System.Windows.Forms.TabPage
        Me.tabExternalPrograms = New System.Windows.Forms.TabPage
        Me.savetxtDefaultProgram = New LORVATRO.UI.EPOtextbox
        Me.lblSelectedProgram = New System.Windows.Forms.Label
        Me.saveChboxUseDefaultProgram = New LORVATRO.UI.EPOcheckbox
        Me.btnAddExternalProgram = New LORVATRO.UI.EPObutton
        Me.btnDelete = New LORVATRO.UI.EPObutton
        Me.ListBoxExternalPrograms = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabJSON = New System.Windows.Forms.TabPage
        Me.savetxtFilter = New LORVATRO.UI.EPOtextbox
        Me.Label15 = New System.Windows.Forms.Label
        Me.savetxtEPOFM = New LORVATRO.UI.EPOtextbox
        Me.Label14 = New System.Windows.Forms.Label
        Me.savetxtJSONPCallback = New LORVATRO.UI.EPOtextbox
        Me.Label13 = New System.Windows.Forms.Label
        Me.savetxtJSONPRequest = New LORVATRO.UI.EPOtextbox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tabDisplay = New System.Windows.Forms.TabPage
        Me.saveChboxLogProgram = New LORVATRO.UI.EPOcheckbox
        Me.labelLog = New System.Windows.Forms.Label
        Me.saveChboxHttpHeaders = New LORVATRO.UI.EPOcheckbox
        Me.labelHttpHeaders = New System.Windows.Forms.Label
        Me.saveChboxClientSide = New LORVATRO.UI.EPOcheckbox
        Me.labelClientSide = New System.Windows.Forms.Label
        Me.saveChboxServerSide = New LORVATRO.UI.EPOcheckbox
        Me.labelServerSide = New System.Windows.Forms.Label
        Me.tabJSONP.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabConfig.SuspendLayout()
        Me.tabExternalPrograms.SuspendLayout()
        Me.tabJSON.SuspendLayout()
        Me.tabDisplay.SuspendLayout()
        Me.SuspendLayout()
        '
        'savetxtproxyUser
        '
        Me.savetxtproxyUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtproxyUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtproxyUser.CanBeBlank = True
        Me.savetxtproxyUser.Caption = ""
        Me.savetxtproxyUser.Color = System.Drawing.Color.White
        Me.savetxtproxyUser.IsEmail = False
        Me.savetxtproxyUser.Location = New System.Drawing.Point(106, 87)
        Me.savetxtproxyUser.Multiline = False
        Me.savetxtproxyUser.Name = "savetxtproxyUser"
        Me.savetxtproxyUser.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtproxyUser.Ratio = 40
        Me.savetxtproxyUser.RectangleTextBox = False
        Me.savetxtproxyUser.Size = New System.Drawing.Size(311, 20)
        Me.savetxtproxyUser.TabIndex = 7
        Me.savetxtproxyUser.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtproxyUser.useResolution = False
        Me.savetxtproxyUser.Value = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Username:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtfireHost
        '
        Me.savetxtfireHost.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtfireHost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtfireHost.CanBeBlank = True
        Me.savetxtfireHost.Caption = ""
        Me.savetxtfireHost.Color = System.Drawing.Color.White
        Me.savetxtfireHost.IsEmail = False
        Me.savetxtfireHost.Location = New System.Drawing.Point(106, 63)
        Me.savetxtfireHost.Multiline = False
        Me.savetxtfireHost.Name = "savetxtfireHost"
        Me.savetxtfireHost.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtfireHost.Ratio = 40
        Me.savetxtfireHost.RectangleTextBox = False
        Me.savetxtfireHost.Size = New System.Drawing.Size(574, 20)
        Me.savetxtfireHost.TabIndex = 6
        Me.savetxtfireHost.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtfireHost.useResolution = False
        Me.savetxtfireHost.Value = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Host:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxUseFireWall
        '
        Me.saveChboxUseFireWall.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxUseFireWall.Caption = "Use proxy server"
        Me.saveChboxUseFireWall.Checked = False
        Me.saveChboxUseFireWall.Location = New System.Drawing.Point(106, 33)
        Me.saveChboxUseFireWall.Name = "saveChboxUseFireWall"
        Me.saveChboxUseFireWall.Size = New System.Drawing.Size(240, 24)
        Me.saveChboxUseFireWall.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 20)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Password:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtproxyPass
        '
        Me.savetxtproxyPass.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtproxyPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtproxyPass.CanBeBlank = True
        Me.savetxtproxyPass.Caption = ""
        Me.savetxtproxyPass.Color = System.Drawing.Color.White
        Me.savetxtproxyPass.IsEmail = False
        Me.savetxtproxyPass.Location = New System.Drawing.Point(106, 111)
        Me.savetxtproxyPass.Multiline = False
        Me.savetxtproxyPass.Name = "savetxtproxyPass"
        Me.savetxtproxyPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.savetxtproxyPass.Ratio = 40
        Me.savetxtproxyPass.RectangleTextBox = False
        Me.savetxtproxyPass.Size = New System.Drawing.Size(311, 20)
        Me.savetxtproxyPass.TabIndex = 8
        Me.savetxtproxyPass.Tag = "Decrypt"
        Me.savetxtproxyPass.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtproxyPass.useResolution = False
        Me.savetxtproxyPass.Value = ""
        '
        'savetxtPort
        '
        Me.savetxtPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtPort.CanBeBlank = True
        Me.savetxtPort.Caption = ""
        Me.savetxtPort.Color = System.Drawing.Color.White
        Me.savetxtPort.IsEmail = False
        Me.savetxtPort.Location = New System.Drawing.Point(321, 71)
        Me.savetxtPort.Multiline = False
        Me.savetxtPort.Name = "savetxtPort"
        Me.savetxtPort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtPort.Ratio = 40
        Me.savetxtPort.RectangleTextBox = False
        Me.savetxtPort.Size = New System.Drawing.Size(72, 20)
        Me.savetxtPort.TabIndex = 5
        Me.savetxtPort.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtPort.useResolution = False
        Me.savetxtPort.Value = ""
        '
        'savetxtConfigLabel
        '
        Me.savetxtConfigLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.savetxtConfigLabel.Location = New System.Drawing.Point(30, 16)
        Me.savetxtConfigLabel.Name = "savetxtConfigLabel"
        Me.savetxtConfigLabel.Size = New System.Drawing.Size(286, 23)
        Me.savetxtConfigLabel.TabIndex = 18
        Me.savetxtConfigLabel.Text = "Default save/open directory for configuration files:"
        Me.savetxtConfigLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtConfig
        '
        Me.savetxtConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtConfig.Caption = Nothing
        Me.savetxtConfig.DefaultExt = "*.xml"
        Me.savetxtConfig.FileName = ""
        Me.savetxtConfig.InitDir = Nothing
        Me.savetxtConfig.Location = New System.Drawing.Point(321, 19)
        Me.savetxtConfig.Name = "savetxtConfig"
        Me.savetxtConfig.Ratio = 50
        Me.savetxtConfig.RectangleTextBox = False
        Me.savetxtConfig.Size = New System.Drawing.Size(480, 22)
        Me.savetxtConfig.TabIndex = 0
        Me.savetxtConfig.Type = LORVATRO.UI.LORVATROFind.eAction.OpenDialogResponse
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(221, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Default port:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSave.Caption = "Save"
        Me.btnSave.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSave.ColorBack = System.Drawing.SystemColors.Control
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = Nothing
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.Info = Nothing
        Me.btnSave.Location = New System.Drawing.Point(771, 420)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Ratio = 25
        Me.btnSave.RectangleTextBox = False
        Me.btnSave.Size = New System.Drawing.Size(60, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.ToolTipText = Nothing
        Me.btnSave.UseBackColorSame = True
        Me.btnSave.UseRectangle = True
        Me.btnSave.useResolution = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.Caption = "Close"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(708, 420)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(60, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ToolTipText = Nothing
        Me.btnClose.UseBackColorSame = True
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'tabJSONP
        '
        Me.tabJSONP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabJSONP.Controls.Add(Me.tabGeneral)
        Me.tabJSONP.Controls.Add(Me.tabConfig)
        Me.tabJSONP.Controls.Add(Me.tabExternalPrograms)
        Me.tabJSONP.Controls.Add(Me.tabJSON)
        Me.tabJSONP.Controls.Add(Me.tabDisplay)
        Me.tabJSONP.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabJSONP.Location = New System.Drawing.Point(6, 27)
        Me.tabJSONP.Name = "tabJSONP"
        Me.tabJSONP.Padding = New System.Drawing.Point(8, 4)
        Me.tabJSONP.SelectedIndex = 0
        Me.tabJSONP.Size = New System.Drawing.Size(827, 387)
        Me.tabJSONP.TabIndex = 14
        '
        'tabGeneral
        '
        Me.tabGeneral.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.tabGeneral.Controls.Add(Me.saveChboxSyntaxHightLight)
        Me.tabGeneral.Controls.Add(Me.LabelSyntaxJSON)
        Me.tabGeneral.Controls.Add(Me.saveChboxBOM)
        Me.tabGeneral.Controls.Add(Me.Label16)
        Me.tabGeneral.Controls.Add(Me.savetxtXML)
        Me.tabGeneral.Controls.Add(Me.savetxtXMLLabel)
        Me.tabGeneral.Controls.Add(Me.Label11)
        Me.tabGeneral.Controls.Add(Me.savenumTimeOut)
        Me.tabGeneral.Controls.Add(Me.savetxtPort)
        Me.tabGeneral.Controls.Add(Me.savetxtConfigLabel)
        Me.tabGeneral.Controls.Add(Me.savetxtConfig)
        Me.tabGeneral.Controls.Add(Me.Label6)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 24)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(819, 359)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'saveChboxSyntaxHightLight
        '
        Me.saveChboxSyntaxHightLight.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxSyntaxHightLight.Caption = ""
        Me.saveChboxSyntaxHightLight.Checked = False
        Me.saveChboxSyntaxHightLight.Location = New System.Drawing.Point(321, 123)
        Me.saveChboxSyntaxHightLight.Name = "saveChboxSyntaxHightLight"
        Me.saveChboxSyntaxHightLight.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxSyntaxHightLight.TabIndex = 49
        '
        'LabelSyntaxJSON
        '
        Me.LabelSyntaxJSON.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelSyntaxJSON.Location = New System.Drawing.Point(91, 122)
        Me.LabelSyntaxJSON.Name = "LabelSyntaxJSON"
        Me.LabelSyntaxJSON.Size = New System.Drawing.Size(225, 26)
        Me.LabelSyntaxJSON.TabIndex = 48
        Me.LabelSyntaxJSON.Text = "Syntax highlighting (JSON,XML,HTML)"
        Me.LabelSyntaxJSON.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxBOM
        '
        Me.saveChboxBOM.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxBOM.Caption = ""
        Me.saveChboxBOM.Checked = False
        Me.saveChboxBOM.Location = New System.Drawing.Point(321, 153)
        Me.saveChboxBOM.Name = "saveChboxBOM"
        Me.saveChboxBOM.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxBOM.TabIndex = 46
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(91, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(225, 26)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Encode XML files with BOM"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtXML
        '
        Me.savetxtXML.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtXML.Caption = Nothing
        Me.savetxtXML.DefaultExt = "*.xml"
        Me.savetxtXML.FileName = ""
        Me.savetxtXML.InitDir = Nothing
        Me.savetxtXML.Location = New System.Drawing.Point(321, 45)
        Me.savetxtXML.Name = "savetxtXML"
        Me.savetxtXML.Ratio = 50
        Me.savetxtXML.RectangleTextBox = False
        Me.savetxtXML.Size = New System.Drawing.Size(480, 22)
        Me.savetxtXML.TabIndex = 34
        Me.savetxtXML.Type = LORVATRO.UI.LORVATROFind.eAction.OpenDialogResponse
        '
        'savetxtXMLLabel
        '
        Me.savetxtXMLLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.savetxtXMLLabel.Location = New System.Drawing.Point(7, 41)
        Me.savetxtXMLLabel.Name = "savetxtXMLLabel"
        Me.savetxtXMLLabel.Size = New System.Drawing.Size(309, 26)
        Me.savetxtXMLLabel.TabIndex = 35
        Me.savetxtXMLLabel.Text = "Default save/open directory for request,response messages:"
        Me.savetxtXMLLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(228, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 23)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Default timeout:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savenumTimeOut
        '
        Me.savenumTimeOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savenumTimeOut.CanBeBlank = True
        Me.savenumTimeOut.Caption = "10"
        Me.savenumTimeOut.Color = System.Drawing.Color.White
        Me.savenumTimeOut.IsEmail = False
        Me.savenumTimeOut.Location = New System.Drawing.Point(321, 95)
        Me.savenumTimeOut.Multiline = False
        Me.savenumTimeOut.Name = "savenumTimeOut"
        Me.savenumTimeOut.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savenumTimeOut.Ratio = 40
        Me.savenumTimeOut.RectangleTextBox = False
        Me.savenumTimeOut.Size = New System.Drawing.Size(72, 20)
        Me.savenumTimeOut.TabIndex = 32
        Me.savenumTimeOut.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savenumTimeOut.useResolution = False
        Me.savenumTimeOut.Value = "10"
        '
        'tabConfig
        '
        Me.tabConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.tabConfig.Controls.Add(Me.savetxtfireHost)
        Me.tabConfig.Controls.Add(Me.savetxtproxyPass)
        Me.tabConfig.Controls.Add(Me.Label9)
        Me.tabConfig.Controls.Add(Me.saveChboxUseFireWall)
        Me.tabConfig.Controls.Add(Me.Label7)
        Me.tabConfig.Controls.Add(Me.Label8)
        Me.tabConfig.Controls.Add(Me.savetxtproxyUser)
        Me.tabConfig.Location = New System.Drawing.Point(4, 24)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfig.Size = New System.Drawing.Size(819, 359)
        Me.tabConfig.TabIndex = 1
        Me.tabConfig.Text = "Proxy"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'tabExternalPrograms
        '
        Me.tabExternalPrograms.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.tabExternalPrograms.Controls.Add(Me.savetxtDefaultProgram)
        Me.tabExternalPrograms.Controls.Add(Me.lblSelectedProgram)
        Me.tabExternalPrograms.Controls.Add(Me.saveChboxUseDefaultProgram)
        Me.tabExternalPrograms.Controls.Add(Me.btnAddExternalProgram)
        Me.tabExternalPrograms.Controls.Add(Me.btnDelete)
        Me.tabExternalPrograms.Controls.Add(Me.ListBoxExternalPrograms)
        Me.tabExternalPrograms.Controls.Add(Me.Label1)
        Me.tabExternalPrograms.Location = New System.Drawing.Point(4, 24)
        Me.tabExternalPrograms.Name = "tabExternalPrograms"
        Me.tabExternalPrograms.Size = New System.Drawing.Size(819, 359)
        Me.tabExternalPrograms.TabIndex = 2
        Me.tabExternalPrograms.Text = "Add external program"
        Me.tabExternalPrograms.UseVisualStyleBackColor = True
        '
        'savetxtDefaultProgram
        '
        Me.savetxtDefaultProgram.CanBeBlank = True
        Me.savetxtDefaultProgram.Caption = ""
        Me.savetxtDefaultProgram.Color = System.Drawing.Color.White
        Me.savetxtDefaultProgram.Enabled = False
        Me.savetxtDefaultProgram.IsEmail = False
        Me.savetxtDefaultProgram.Location = New System.Drawing.Point(287, 282)
        Me.savetxtDefaultProgram.Multiline = False
        Me.savetxtDefaultProgram.Name = "savetxtDefaultProgram"
        Me.savetxtDefaultProgram.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtDefaultProgram.Ratio = 50
        Me.savetxtDefaultProgram.RectangleTextBox = False
        Me.savetxtDefaultProgram.Size = New System.Drawing.Size(509, 20)
        Me.savetxtDefaultProgram.TabIndex = 40
        Me.savetxtDefaultProgram.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtDefaultProgram.useResolution = False
        Me.savetxtDefaultProgram.Value = ""
        '
        'lblSelectedProgram
        '
        Me.lblSelectedProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSelectedProgram.Location = New System.Drawing.Point(284, 259)
        Me.lblSelectedProgram.Name = "lblSelectedProgram"
        Me.lblSelectedProgram.Size = New System.Drawing.Size(512, 20)
        Me.lblSelectedProgram.TabIndex = 38
        Me.lblSelectedProgram.Text = "Show response always in the selected program:"
        '
        'saveChboxUseDefaultProgram
        '
        Me.saveChboxUseDefaultProgram.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxUseDefaultProgram.Caption = ""
        Me.saveChboxUseDefaultProgram.Checked = False
        Me.saveChboxUseDefaultProgram.Location = New System.Drawing.Point(261, 255)
        Me.saveChboxUseDefaultProgram.Name = "saveChboxUseDefaultProgram"
        Me.saveChboxUseDefaultProgram.Size = New System.Drawing.Size(40, 24)
        Me.saveChboxUseDefaultProgram.TabIndex = 39
        '
        'btnAddExternalProgram
        '
        Me.btnAddExternalProgram.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnAddExternalProgram.Caption = "Add"
        Me.btnAddExternalProgram.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnAddExternalProgram.ColorBack = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnAddExternalProgram.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAddExternalProgram.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddExternalProgram.Image = Nothing
        Me.btnAddExternalProgram.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddExternalProgram.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddExternalProgram.Info = "Add"
        Me.btnAddExternalProgram.Location = New System.Drawing.Point(262, 229)
        Me.btnAddExternalProgram.Name = "btnAddExternalProgram"
        Me.btnAddExternalProgram.Ratio = 25
        Me.btnAddExternalProgram.RectangleTextBox = False
        Me.btnAddExternalProgram.Size = New System.Drawing.Size(60, 23)
        Me.btnAddExternalProgram.TabIndex = 19
        Me.btnAddExternalProgram.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddExternalProgram.ToolTipText = Nothing
        Me.btnAddExternalProgram.UseBackColorSame = False
        Me.btnAddExternalProgram.UseRectangle = True
        Me.btnAddExternalProgram.useResolution = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnDelete.Caption = "Delete"
        Me.btnDelete.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnDelete.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = Nothing
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.Info = Nothing
        Me.btnDelete.Location = New System.Drawing.Point(327, 229)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Ratio = 25
        Me.btnDelete.RectangleTextBox = False
        Me.btnDelete.Size = New System.Drawing.Size(60, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.ToolTipText = Nothing
        Me.btnDelete.UseBackColorSame = True
        Me.btnDelete.UseRectangle = True
        Me.btnDelete.useResolution = False
        '
        'ListBoxExternalPrograms
        '
        Me.ListBoxExternalPrograms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxExternalPrograms.FormattingEnabled = True
        Me.ListBoxExternalPrograms.Items.AddRange(New Object() {"LORVATRO Transmitter", "notepad", "excel"})
        Me.ListBoxExternalPrograms.Location = New System.Drawing.Point(262, 15)
        Me.ListBoxExternalPrograms.Name = "ListBoxExternalPrograms"
        Me.ListBoxExternalPrograms.Size = New System.Drawing.Size(534, 210)
        Me.ListBoxExternalPrograms.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 22)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Select external program for opening response:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabJSON
        '
        Me.tabJSON.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.tabJSON.Controls.Add(Me.savetxtFilter)
        Me.tabJSON.Controls.Add(Me.Label15)
        Me.tabJSON.Controls.Add(Me.savetxtEPOFM)
        Me.tabJSON.Controls.Add(Me.Label14)
        Me.tabJSON.Controls.Add(Me.savetxtJSONPCallback)
        Me.tabJSON.Controls.Add(Me.Label13)
        Me.tabJSON.Controls.Add(Me.savetxtJSONPRequest)
        Me.tabJSON.Controls.Add(Me.Label12)
        Me.tabJSON.Location = New System.Drawing.Point(4, 24)
        Me.tabJSON.Name = "tabJSON"
        Me.tabJSON.Padding = New System.Windows.Forms.Padding(3)
        Me.tabJSON.Size = New System.Drawing.Size(819, 359)
        Me.tabJSON.TabIndex = 3
        Me.tabJSON.Text = "LORVATRO Connector"
        '
        'savetxtFilter
        '
        Me.savetxtFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtFilter.CanBeBlank = True
        Me.savetxtFilter.Caption = ""
        Me.savetxtFilter.Color = System.Drawing.Color.White
        Me.savetxtFilter.IsEmail = False
        Me.savetxtFilter.Location = New System.Drawing.Point(304, 122)
        Me.savetxtFilter.Multiline = False
        Me.savetxtFilter.Name = "savetxtFilter"
        Me.savetxtFilter.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtFilter.Ratio = 40
        Me.savetxtFilter.RectangleTextBox = False
        Me.savetxtFilter.Size = New System.Drawing.Size(499, 20)
        Me.savetxtFilter.TabIndex = 24
        Me.savetxtFilter.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtFilter.useResolution = False
        Me.savetxtFilter.Value = ""
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(293, 22)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Filter:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtEPOFM
        '
        Me.savetxtEPOFM.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtEPOFM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtEPOFM.CanBeBlank = True
        Me.savetxtEPOFM.Caption = ""
        Me.savetxtEPOFM.Color = System.Drawing.Color.White
        Me.savetxtEPOFM.IsEmail = False
        Me.savetxtEPOFM.Location = New System.Drawing.Point(307, 29)
        Me.savetxtEPOFM.Multiline = False
        Me.savetxtEPOFM.Name = "savetxtEPOFM"
        Me.savetxtEPOFM.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtEPOFM.Ratio = 40
        Me.savetxtEPOFM.RectangleTextBox = False
        Me.savetxtEPOFM.Size = New System.Drawing.Size(499, 20)
        Me.savetxtEPOFM.TabIndex = 22
        Me.savetxtEPOFM.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtEPOFM.useResolution = False
        Me.savetxtEPOFM.Value = ""
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(293, 22)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "LORVATRO FM:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtJSONPCallback
        '
        Me.savetxtJSONPCallback.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtJSONPCallback.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtJSONPCallback.CanBeBlank = True
        Me.savetxtJSONPCallback.Caption = ""
        Me.savetxtJSONPCallback.Color = System.Drawing.Color.White
        Me.savetxtJSONPCallback.IsEmail = False
        Me.savetxtJSONPCallback.Location = New System.Drawing.Point(305, 92)
        Me.savetxtJSONPCallback.Multiline = False
        Me.savetxtJSONPCallback.Name = "savetxtJSONPCallback"
        Me.savetxtJSONPCallback.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtJSONPCallback.Ratio = 40
        Me.savetxtJSONPCallback.RectangleTextBox = False
        Me.savetxtJSONPCallback.Size = New System.Drawing.Size(499, 20)
        Me.savetxtJSONPCallback.TabIndex = 20
        Me.savetxtJSONPCallback.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtJSONPCallback.useResolution = False
        Me.savetxtJSONPCallback.Value = ""
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(293, 22)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Callback value:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtJSONPRequest
        '
        Me.savetxtJSONPRequest.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtJSONPRequest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtJSONPRequest.CanBeBlank = True
        Me.savetxtJSONPRequest.Caption = ""
        Me.savetxtJSONPRequest.Color = System.Drawing.Color.White
        Me.savetxtJSONPRequest.IsEmail = False
        Me.savetxtJSONPRequest.Location = New System.Drawing.Point(305, 59)
        Me.savetxtJSONPRequest.Multiline = False
        Me.savetxtJSONPRequest.Name = "savetxtJSONPRequest"
        Me.savetxtJSONPRequest.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtJSONPRequest.Ratio = 40
        Me.savetxtJSONPRequest.RectangleTextBox = False
        Me.savetxtJSONPRequest.Size = New System.Drawing.Size(499, 20)
        Me.savetxtJSONPRequest.TabIndex = 18
        Me.savetxtJSONPRequest.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtJSONPRequest.useResolution = False
        Me.savetxtJSONPRequest.Value = ""
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(293, 22)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Name of the URI parameter for the JSONP request:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabDisplay
        '
        Me.tabDisplay.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.tabDisplay.Controls.Add(Me.saveChboxLogProgram)
        Me.tabDisplay.Controls.Add(Me.labelLog)
        Me.tabDisplay.Controls.Add(Me.saveChboxHttpHeaders)
        Me.tabDisplay.Controls.Add(Me.labelHttpHeaders)
        Me.tabDisplay.Controls.Add(Me.saveChboxClientSide)
        Me.tabDisplay.Controls.Add(Me.labelClientSide)
        Me.tabDisplay.Controls.Add(Me.saveChboxServerSide)
        Me.tabDisplay.Controls.Add(Me.labelServerSide)
        Me.tabDisplay.Location = New System.Drawing.Point(4, 24)
        Me.tabDisplay.Name = "tabDisplay"
        Me.tabDisplay.Size = New System.Drawing.Size(819, 359)
        Me.tabDisplay.TabIndex = 4
        Me.tabDisplay.Text = "Display"
        '
        'saveChboxLogProgram
        '
        Me.saveChboxLogProgram.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxLogProgram.Caption = ""
        Me.saveChboxLogProgram.Checked = False
        Me.saveChboxLogProgram.Location = New System.Drawing.Point(197, 131)
        Me.saveChboxLogProgram.Name = "saveChboxLogProgram"
        Me.saveChboxLogProgram.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxLogProgram.TabIndex = 45
        '
        'labelLog
        '
        Me.labelLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.labelLog.Location = New System.Drawing.Point(39, 129)
        Me.labelLog.Name = "labelLog"
        Me.labelLog.Size = New System.Drawing.Size(152, 26)
        Me.labelLog.TabIndex = 44
        Me.labelLog.Text = "Log program"
        Me.labelLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxHttpHeaders
        '
        Me.saveChboxHttpHeaders.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxHttpHeaders.Caption = ""
        Me.saveChboxHttpHeaders.Checked = True
        Me.saveChboxHttpHeaders.Location = New System.Drawing.Point(197, 101)
        Me.saveChboxHttpHeaders.Name = "saveChboxHttpHeaders"
        Me.saveChboxHttpHeaders.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxHttpHeaders.TabIndex = 43
        '
        'labelHttpHeaders
        '
        Me.labelHttpHeaders.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.labelHttpHeaders.Location = New System.Drawing.Point(39, 99)
        Me.labelHttpHeaders.Name = "labelHttpHeaders"
        Me.labelHttpHeaders.Size = New System.Drawing.Size(152, 26)
        Me.labelHttpHeaders.TabIndex = 42
        Me.labelHttpHeaders.Text = "HTTP Headers"
        Me.labelHttpHeaders.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxClientSide
        '
        Me.saveChboxClientSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxClientSide.Caption = ""
        Me.saveChboxClientSide.Checked = True
        Me.saveChboxClientSide.Location = New System.Drawing.Point(197, 71)
        Me.saveChboxClientSide.Name = "saveChboxClientSide"
        Me.saveChboxClientSide.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxClientSide.TabIndex = 41
        '
        'labelClientSide
        '
        Me.labelClientSide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.labelClientSide.Location = New System.Drawing.Point(39, 69)
        Me.labelClientSide.Name = "labelClientSide"
        Me.labelClientSide.Size = New System.Drawing.Size(152, 26)
        Me.labelClientSide.TabIndex = 40
        Me.labelClientSide.Text = "Client side"
        Me.labelClientSide.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxServerSide
        '
        Me.saveChboxServerSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxServerSide.Caption = ""
        Me.saveChboxServerSide.Checked = True
        Me.saveChboxServerSide.Location = New System.Drawing.Point(197, 41)
        Me.saveChboxServerSide.Name = "saveChboxServerSide"
        Me.saveChboxServerSide.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxServerSide.TabIndex = 39
        '
        'labelServerSide
        '
        Me.labelServerSide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.labelServerSide.Location = New System.Drawing.Point(39, 39)
        Me.labelServerSide.Name = "labelServerSide"
        Me.labelServerSide.Size = New System.Drawing.Size(152, 26)
        Me.labelServerSide.TabIndex = 38
        Me.labelServerSide.Text = "Server side"
        Me.labelServerSide.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmOptionXMLTransmitter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.Caption = "Preferences"
        Me.ClientSize = New System.Drawing.Size(839, 451)
        Me.Controls.Add(Me.tabJSONP)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmOptionXMLTransmitter"
        Me.Ratio = 5
        Me.Text = "Preferences"
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnSave, 0)
        Me.Controls.SetChildIndex(Me.tabJSONP, 0)
        Me.tabJSONP.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabConfig.ResumeLayout(False)
        Me.tabExternalPrograms.ResumeLayout(False)
        Me.tabJSON.ResumeLayout(False)
        Me.tabDisplay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
