<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout2
    Inherits LORVATRO.UI.frmUI

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnNewVersion As LORVATRO.UI.EPObutton
    'Note: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout2))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New LORVATRO.UI.EPObutton
        Me.lblCopy = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblWeb = New System.Windows.Forms.LinkLabel
        Me.lblEmail = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel
        Me.lblVersion = New LORVATRO.UI.EPOlabel
        Me.EpOlabel2 = New LORVATRO.UI.EPOlabel
        Me.EpOlabel3 = New LORVATRO.UI.EPOlabel
        Me.lblBuilt = New LORVATRO.UI.EPOlabel
        Me.lblReleased = New LORVATRO.UI.EPOlabel
        Me.EpOlabel4 = New LORVATRO.UI.EPOlabel
        Me.lblDateRelease = New LORVATRO.UI.EPOlabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnNewVersion = New LORVATRO.UI.EPObutton
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Button1.Caption = "Close"
        Me.Button1.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = Nothing
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.Info = Nothing
        Me.Button1.Location = New System.Drawing.Point(147, 391)
        Me.Button1.Name = "Button1"
        Me.Button1.Ratio = 25
        Me.Button1.RectangleTextBox = False
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 47
        Me.Button1.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.UseBackColorSame = False
        Me.Button1.UseRectangle = True
        Me.Button1.useResolution = False
        '
        'lblCopy
        '
        Me.lblCopy.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblCopy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopy.Location = New System.Drawing.Point(86, 64)
        Me.lblCopy.Name = "lblCopy"
        Me.lblCopy.Size = New System.Drawing.Size(235, 23)
        Me.lblCopy.TabIndex = 48
        Me.lblCopy.Text = "Company: LORVATRO Consulting"
        Me.lblCopy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblName.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblName.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblName.Location = New System.Drawing.Point(62, 25)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(248, 36)
        Me.lblName.TabIndex = 49
        Me.lblName.Text = "LORVATRO Transmitter"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWeb
        '
        Me.lblWeb.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblWeb.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblWeb.Location = New System.Drawing.Point(76, 280)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(200, 23)
        Me.lblWeb.TabIndex = 51
        Me.lblWeb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblEmail.Location = New System.Drawing.Point(76, 305)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(200, 23)
        Me.lblEmail.TabIndex = 52
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(16, 280)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Website:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 305)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 23)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "E-Mail:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 342)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(345, 47)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "more features. It acts as a server, which picks up XML files from a folder and fo" & _
            "rward these files via HTTP to a web server."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Location = New System.Drawing.Point(16, 88)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(48, 23)
        Me.EpOlabel1.TabIndex = 57
        Me.EpOlabel1.Text = "Version:"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel1.useResolution = False
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblVersion.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(66, 88)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(64, 23)
        Me.lblVersion.TabIndex = 58
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVersion.useResolution = False
        '
        'EpOlabel2
        '
        Me.EpOlabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel2.Location = New System.Drawing.Point(16, 136)
        Me.EpOlabel2.Name = "EpOlabel2"
        Me.EpOlabel2.Size = New System.Drawing.Size(48, 23)
        Me.EpOlabel2.TabIndex = 59
        Me.EpOlabel2.Text = "Build:"
        Me.EpOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel2.useResolution = False
        '
        'EpOlabel3
        '
        Me.EpOlabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel3.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel3.Location = New System.Drawing.Point(170, 136)
        Me.EpOlabel3.Name = "EpOlabel3"
        Me.EpOlabel3.Size = New System.Drawing.Size(56, 24)
        Me.EpOlabel3.TabIndex = 60
        Me.EpOlabel3.Text = "Revision:"
        Me.EpOlabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel3.useResolution = False
        '
        'lblBuilt
        '
        Me.lblBuilt.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblBuilt.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblBuilt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblBuilt.Location = New System.Drawing.Point(66, 136)
        Me.lblBuilt.Name = "lblBuilt"
        Me.lblBuilt.Size = New System.Drawing.Size(32, 24)
        Me.lblBuilt.TabIndex = 61
        Me.lblBuilt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBuilt.useResolution = False
        '
        'lblReleased
        '
        Me.lblReleased.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblReleased.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblReleased.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblReleased.Location = New System.Drawing.Point(227, 137)
        Me.lblReleased.Name = "lblReleased"
        Me.lblReleased.Size = New System.Drawing.Size(40, 23)
        Me.lblReleased.TabIndex = 62
        Me.lblReleased.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReleased.useResolution = False
        '
        'EpOlabel4
        '
        Me.EpOlabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel4.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel4.Location = New System.Drawing.Point(16, 112)
        Me.EpOlabel4.Name = "EpOlabel4"
        Me.EpOlabel4.Size = New System.Drawing.Size(48, 23)
        Me.EpOlabel4.TabIndex = 63
        Me.EpOlabel4.Text = "Date:"
        Me.EpOlabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel4.useResolution = False
        '
        'lblDateRelease
        '
        Me.lblDateRelease.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblDateRelease.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblDateRelease.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDateRelease.Location = New System.Drawing.Point(64, 112)
        Me.lblDateRelease.Name = "lblDateRelease"
        Me.lblDateRelease.Size = New System.Drawing.Size(280, 23)
        Me.lblDateRelease.TabIndex = 64
        Me.lblDateRelease.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDateRelease.useResolution = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(337, 37)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "LORVATRO Transmitter lets you test and use any Web Service."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 203)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(336, 75)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 328)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(148, 19)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "The professional version "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(161, 328)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(148, 19)
        Me.Label7.TabIndex = 68
        Me.Label7.Text = "XML Transmitter Pro"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(299, 328)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 19)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "has got"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNewVersion
        '
        Me.btnNewVersion.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNewVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnNewVersion.Caption = "Last version"
        Me.btnNewVersion.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnNewVersion.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnNewVersion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewVersion.Image = Nothing
        Me.btnNewVersion.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnNewVersion.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnNewVersion.Info = Nothing
        Me.btnNewVersion.Location = New System.Drawing.Point(16, 391)
        Me.btnNewVersion.Name = "btnNewVersion"
        Me.btnNewVersion.Ratio = 25
        Me.btnNewVersion.RectangleTextBox = False
        Me.btnNewVersion.Size = New System.Drawing.Size(88, 24)
        Me.btnNewVersion.TabIndex = 70
        Me.btnNewVersion.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnNewVersion.UseBackColorSame = False
        Me.btnNewVersion.UseRectangle = True
        Me.btnNewVersion.useResolution = False
        Me.btnNewVersion.Visible = False
        '
        'frmAbout2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "About"
        Me.ClientSize = New System.Drawing.Size(359, 421)
        Me.Controls.Add(Me.btnNewVersion)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblDateRelease)
        Me.Controls.Add(Me.EpOlabel4)
        Me.Controls.Add(Me.lblReleased)
        Me.Controls.Add(Me.lblBuilt)
        Me.Controls.Add(Me.EpOlabel3)
        Me.Controls.Add(Me.EpOlabel2)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblWeb)
        Me.Controls.Add(Me.lblCopy)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Name = "frmAbout2"
        Me.Ratio = 5
        Me.Text = "About"
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.lblCopy, 0)
        Me.Controls.SetChildIndex(Me.lblWeb, 0)
        Me.Controls.SetChildIndex(Me.lblEmail, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.lblName, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel2, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel3, 0)
        Me.Controls.SetChildIndex(Me.lblBuilt, 0)
        Me.Controls.SetChildIndex(Me.lblReleased, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel4, 0)
        Me.Controls.SetChildIndex(Me.lblDateRelease, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.btnNewVersion, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As LORVATRO.UI.EPObutton
    Friend WithEvents lblCopy As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lblEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel
    Friend WithEvents lblVersion As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel2 As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel3 As LORVATRO.UI.EPOlabel
    Friend WithEvents lblBuilt As LORVATRO.UI.EPOlabel
    Friend WithEvents lblReleased As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel4 As LORVATRO.UI.EPOlabel
    Friend WithEvents lblDateRelease As LORVATRO.UI.EPOlabel
End Class
