Partial Public Class frmRegistrationCode

    Inherits LORVATRO.UI.frmUI

    Friend WithEvents txtLicenceCode As LORVATRO.UI.EPOtextbox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents Button1 As LORVATRO.UI.EPObutton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistrationCode))
        Me.btnClose = New LORVATRO.UI.EPObutton
        Me.Button1 = New LORVATRO.UI.EPObutton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel
        Me.txtLicenceCode = New LORVATRO.UI.EPOtextbox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.Caption = "Close"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(101, 93)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(60, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.UseBackColorSame = True
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.Caption = "OK"
        Me.Button1.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = Nothing
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.Info = Nothing
        Me.Button1.Location = New System.Drawing.Point(167, 93)
        Me.Button1.Name = "Button1"
        Me.Button1.Ratio = 25
        Me.Button1.RectangleTextBox = False
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.UseBackColorSame = True
        Me.Button1.UseRectangle = True
        Me.Button1.useResolution = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(199, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 35
        Me.PictureBox1.TabStop = False
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.EpOlabel1.Location = New System.Drawing.Point(9, 31)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(136, 23)
        Me.EpOlabel1.TabIndex = 37
        Me.EpOlabel1.Text = "Enter licence code"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EpOlabel1.useResolution = False
        '
        'txtLicenceCode
        '
        Me.txtLicenceCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLicenceCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtLicenceCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLicenceCode.CanBeBlank = False
        Me.txtLicenceCode.Caption = ""
        Me.txtLicenceCode.Color = System.Drawing.Color.White
        Me.txtLicenceCode.IsEmail = False
        Me.txtLicenceCode.Location = New System.Drawing.Point(6, 67)
        Me.txtLicenceCode.Multiline = False
        Me.txtLicenceCode.Name = "txtLicenceCode"
        Me.txtLicenceCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtLicenceCode.Ratio = 10
        Me.txtLicenceCode.RectangleTextBox = False
        Me.txtLicenceCode.Size = New System.Drawing.Size(220, 20)
        Me.txtLicenceCode.TabIndex = 38
        Me.txtLicenceCode.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtLicenceCode.useResolution = False
        Me.txtLicenceCode.Value = ""
        '
        'frmRegistrationCode
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Licence Code"
        Me.ClientSize = New System.Drawing.Size(238, 125)
        Me.Controls.Add(Me.txtLicenceCode)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmRegistrationCode"
        Me.Ratio = 4
        Me.Text = "Licence Code"
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.txtLicenceCode, 0)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
