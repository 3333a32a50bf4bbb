Partial Class frmSystemInfo
    Inherits LORVATRO.UI.frmUI

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comMac As LORVATRO.UI.EPOcombobox
    Friend WithEvents comIP As LORVATRO.UI.EPOcombobox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents comDisk As LORVATRO.UI.EPOcombobox
    Friend WithEvents comDomain As LORVATRO.UI.EPOcombobox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnClose = New LORVATRO.UI.EPObutton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.comMac = New LORVATRO.UI.EPOcombobox
        Me.comIP = New LORVATRO.UI.EPOcombobox
        Me.Label4 = New System.Windows.Forms.Label
        Me.comDisk = New LORVATRO.UI.EPOcombobox
        Me.comDomain = New LORVATRO.UI.EPOcombobox
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Me.btnClose.Caption = "OK"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(159, 128)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(60, 24)
        Me.btnClose.TabIndex = 12
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.UseBackColorSame = False
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 23)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "MAC  Address:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 23)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "Domain name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 23)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "Disk produkt name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comMac
        '
        Me.comMac.BackColor = System.Drawing.Color.White
        Me.comMac.ButtonColor = System.Drawing.Color.FromArgb(CType(163, Byte), CType(193, Byte), CType(228, Byte))
        Me.comMac.Caption = ""
        Me.comMac.Color = System.Drawing.Color.White
        Me.comMac.ColorBB = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.comMac.ComboVisible = True
        Me.comMac.Location = New System.Drawing.Point(120, 24)
        Me.comMac.Name = "comMac"
        Me.comMac.Size = New System.Drawing.Size(216, 21)
        Me.comMac.TabIndex = 63
        '
        'comIP
        '
        Me.comIP.BackColor = System.Drawing.Color.White
        Me.comIP.ButtonColor = System.Drawing.Color.FromArgb(CType(163, Byte), CType(193, Byte), CType(228, Byte))
        Me.comIP.Caption = ""
        Me.comIP.Color = System.Drawing.Color.White
        Me.comIP.ColorBB = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.comIP.ComboVisible = True
        Me.comIP.Location = New System.Drawing.Point(120, 48)
        Me.comIP.Name = "comIP"
        Me.comIP.Size = New System.Drawing.Size(216, 21)
        Me.comIP.TabIndex = 64
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 23)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "IP Address:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comDisk
        '
        Me.comDisk.BackColor = System.Drawing.Color.White
        Me.comDisk.ButtonColor = System.Drawing.Color.FromArgb(CType(163, Byte), CType(193, Byte), CType(228, Byte))
        Me.comDisk.Caption = ""
        Me.comDisk.Color = System.Drawing.Color.White
        Me.comDisk.ColorBB = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.comDisk.ComboVisible = True
        Me.comDisk.Location = New System.Drawing.Point(120, 72)
        Me.comDisk.Name = "comDisk"
        Me.comDisk.Size = New System.Drawing.Size(216, 21)
        Me.comDisk.TabIndex = 66
        '
        'comDomain
        '
        Me.comDomain.BackColor = System.Drawing.Color.White
        Me.comDomain.ButtonColor = System.Drawing.Color.FromArgb(CType(163, Byte), CType(193, Byte), CType(228, Byte))
        Me.comDomain.Caption = ""
        Me.comDomain.Color = System.Drawing.Color.White
        Me.comDomain.ColorBB = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.comDomain.ComboVisible = True
        Me.comDomain.Location = New System.Drawing.Point(120, 96)
        Me.comDomain.Name = "comDomain"
        Me.comDomain.Size = New System.Drawing.Size(216, 21)
        Me.comDomain.TabIndex = 67
        '
        'frmSystemInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "System info"
        Me.ClientSize = New System.Drawing.Size(346, 159)
        Me.Controls.Add(Me.comDomain)
        Me.Controls.Add(Me.comDisk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.comIP)
        Me.Controls.Add(Me.comMac)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmSystemInfo"
        Me.Text = "System info"
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.comMac, 0)
        Me.Controls.SetChildIndex(Me.comIP, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.comDisk, 0)
        Me.Controls.SetChildIndex(Me.comDomain, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
