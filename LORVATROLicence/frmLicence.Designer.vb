Partial Class frmLicence
    Inherits LORVATRO.UI.frmUI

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

    Friend WithEvents lblDateChange As LORVATRO.UI.EPOlabel
    Friend WithEvents lblLIcence As System.Windows.Forms.Label
    Friend WithEvents picLog As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As LORVATRO.UI.EPObutton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCode As LORVATRO.UI.EPObutton
    Friend WithEvents btnRegister As LORVATRO.UI.EPObutton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicence))
        Me.lblLIcence = New System.Windows.Forms.Label
        Me.picLog = New System.Windows.Forms.PictureBox
        Me.Button1 = New LORVATRO.UI.EPObutton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblEmail = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.btnCode = New LORVATRO.UI.EPObutton
        Me.btnRegister = New LORVATRO.UI.EPObutton
        Me.lblDateChange = New LORVATRO.UI.EPOlabel
        CType(Me.picLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLIcence
        '
        Me.lblLIcence.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLIcence.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLIcence.ForeColor = System.Drawing.Color.Black
        Me.lblLIcence.Location = New System.Drawing.Point(0, 31)
        Me.lblLIcence.Name = "lblLIcence"
        Me.lblLIcence.Size = New System.Drawing.Size(345, 48)
        Me.lblLIcence.TabIndex = 0
        Me.lblLIcence.Text = "Please activate our product."
        Me.lblLIcence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLog
        '
        Me.picLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLog.BackColor = System.Drawing.Color.Transparent
        Me.picLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLog.Image = CType(resources.GetObject("picLog.Image"), System.Drawing.Image)
        Me.picLog.Location = New System.Drawing.Point(107, 90)
        Me.picLog.Name = "picLog"
        Me.picLog.Size = New System.Drawing.Size(145, 64)
        Me.picLog.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLog.TabIndex = 40
        Me.picLog.TabStop = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Button1.Caption = "Close"
        Me.Button1.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = Nothing
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.Info = Nothing
        Me.Button1.Location = New System.Drawing.Point(132, 276)
        Me.Button1.Name = "Button1"
        Me.Button1.Ratio = 25
        Me.Button1.RectangleTextBox = False
        Me.Button1.Size = New System.Drawing.Size(72, 23)
        Me.Button1.TabIndex = 43
        Me.Button1.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.UseBackColorSame = False
        Me.Button1.UseRectangle = True
        Me.Button1.useResolution = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 23)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "E-Mail:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Website:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEmail
        '
        Me.lblEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblEmail.Location = New System.Drawing.Point(72, 184)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(261, 23)
        Me.lblEmail.TabIndex = 56
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(72, 160)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(261, 23)
        Me.LinkLabel1.TabIndex = 55
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCode
        '
        Me.btnCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCode.Caption = "Enter activation code"
        Me.btnCode.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCode.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCode.Image = Nothing
        Me.btnCode.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCode.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCode.Info = Nothing
        Me.btnCode.Location = New System.Drawing.Point(176, 249)
        Me.btnCode.Name = "btnCode"
        Me.btnCode.Ratio = 25
        Me.btnCode.RectangleTextBox = False
        Me.btnCode.Size = New System.Drawing.Size(161, 23)
        Me.btnCode.TabIndex = 70
        Me.btnCode.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCode.UseBackColorSame = False
        Me.btnCode.UseRectangle = True
        Me.btnCode.useResolution = False
        '
        'btnRegister
        '
        Me.btnRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRegister.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnRegister.Caption = "Request activation code"
        Me.btnRegister.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnRegister.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegister.Image = Nothing
        Me.btnRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRegister.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRegister.Info = Nothing
        Me.btnRegister.Location = New System.Drawing.Point(12, 249)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Ratio = 25
        Me.btnRegister.RectangleTextBox = False
        Me.btnRegister.Size = New System.Drawing.Size(159, 23)
        Me.btnRegister.TabIndex = 69
        Me.btnRegister.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRegister.UseBackColorSame = False
        Me.btnRegister.UseRectangle = True
        Me.btnRegister.useResolution = False
        '
        'lblDateChange
        '
        Me.lblDateChange.AutoSize = True
        Me.lblDateChange.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblDateChange.Location = New System.Drawing.Point(21, 219)
        Me.lblDateChange.Name = "lblDateChange"
        Me.lblDateChange.Size = New System.Drawing.Size(78, 13)
        Me.lblDateChange.TabIndex = 71
        Me.lblDateChange.Text = "Date changed!"
        Me.lblDateChange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateChange.useResolution = False
        Me.lblDateChange.Visible = False
        '
        'frmLicence
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Licence"
        Me.ClientSize = New System.Drawing.Size(345, 303)
        Me.Controls.Add(Me.lblDateChange)
        Me.Controls.Add(Me.btnCode)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.picLog)
        Me.Controls.Add(Me.lblLIcence)
        Me.Name = "frmLicence"
        Me.Ratio = 4
        Me.Text = "Licence"
        Me.Controls.SetChildIndex(Me.lblLIcence, 0)
        Me.Controls.SetChildIndex(Me.picLog, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.LinkLabel1, 0)
        Me.Controls.SetChildIndex(Me.lblEmail, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.btnRegister, 0)
        Me.Controls.SetChildIndex(Me.btnCode, 0)
        Me.Controls.SetChildIndex(Me.lblDateChange, 0)
        CType(Me.picLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
