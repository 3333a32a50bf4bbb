Partial Public Class frmRegistration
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

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As LORVATRO.UI.EPObutton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelOrganization As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtName As LORVATRO.UI.EPOtextbox
    Friend WithEvents TxtOrganization As LORVATRO.UI.EPOtextbox
    Friend WithEvents txtAddress As LORVATRO.UI.EPOtextbox
    Friend WithEvents txtCity As LORVATRO.UI.EPOtextbox
    Friend WithEvents txtCountry As LORVATRO.UI.EPOtextbox
    Friend WithEvents txtemail As LORVATRO.UI.EPOtextbox
    Friend WithEvents txtPhone As LORVATRO.UI.EPOtextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtZip As LORVATRO.UI.EPOtextbox
    Friend WithEvents btnRegister As LORVATRO.UI.EPObutton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button1 = New LORVATRO.UI.EPObutton
        Me.txtName = New LORVATRO.UI.EPOtextbox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelOrganization = New System.Windows.Forms.Label
        Me.TxtOrganization = New LORVATRO.UI.EPOtextbox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAddress = New LORVATRO.UI.EPOtextbox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCity = New LORVATRO.UI.EPOtextbox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPhone = New LORVATRO.UI.EPOtextbox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtCountry = New LORVATRO.UI.EPOtextbox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtemail = New LORVATRO.UI.EPOtextbox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtZip = New LORVATRO.UI.EPOtextbox
        Me.btnRegister = New LORVATRO.UI.EPObutton
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(296, 56)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.Caption = "Save and close"
        Me.Button1.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = Nothing
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.Info = Nothing
        Me.Button1.Location = New System.Drawing.Point(24, 331)
        Me.Button1.Name = "Button1"
        Me.Button1.Ratio = 25
        Me.Button1.RectangleTextBox = False
        Me.Button1.Size = New System.Drawing.Size(120, 24)
        Me.Button1.TabIndex = 9
        Me.Button1.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.UseBackColorSame = True
        Me.Button1.UseRectangle = True
        Me.Button1.useResolution = False
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.CanBeBlank = False
        Me.txtName.Caption = ""
        Me.txtName.Color = System.Drawing.Color.White
        Me.txtName.IsEmail = False
        Me.txtName.Location = New System.Drawing.Point(8, 97)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Ratio = 10
        Me.txtName.RectangleTextBox = False
        Me.txtName.Size = New System.Drawing.Size(272, 20)
        Me.txtName.TabIndex = 0
        Me.txtName.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.useResolution = False
        Me.txtName.Value = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Name (owner/user)*:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelOrganization
        '
        Me.LabelOrganization.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.LabelOrganization.Location = New System.Drawing.Point(8, 121)
        Me.LabelOrganization.Name = "LabelOrganization"
        Me.LabelOrganization.Size = New System.Drawing.Size(100, 16)
        Me.LabelOrganization.TabIndex = 2
        Me.LabelOrganization.Text = "Organization:"
        Me.LabelOrganization.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtOrganization
        '
        Me.TxtOrganization.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.TxtOrganization.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtOrganization.CanBeBlank = True
        Me.TxtOrganization.Caption = ""
        Me.TxtOrganization.Color = System.Drawing.Color.White
        Me.TxtOrganization.IsEmail = False
        Me.TxtOrganization.Location = New System.Drawing.Point(8, 137)
        Me.TxtOrganization.Multiline = False
        Me.TxtOrganization.Name = "TxtOrganization"
        Me.TxtOrganization.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TxtOrganization.Ratio = 10
        Me.TxtOrganization.RectangleTextBox = False
        Me.TxtOrganization.Size = New System.Drawing.Size(272, 20)
        Me.TxtOrganization.TabIndex = 1
        Me.TxtOrganization.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.TxtOrganization.useResolution = False
        Me.TxtOrganization.Value = ""
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Street address*:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress.CanBeBlank = False
        Me.txtAddress.Caption = ""
        Me.txtAddress.Color = System.Drawing.Color.White
        Me.txtAddress.IsEmail = False
        Me.txtAddress.Location = New System.Drawing.Point(8, 177)
        Me.txtAddress.Multiline = False
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAddress.Ratio = 10
        Me.txtAddress.RectangleTextBox = False
        Me.txtAddress.Size = New System.Drawing.Size(272, 20)
        Me.txtAddress.TabIndex = 2
        Me.txtAddress.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtAddress.useResolution = False
        Me.txtAddress.Value = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(8, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "City*:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.CanBeBlank = False
        Me.txtCity.Caption = ""
        Me.txtCity.Color = System.Drawing.Color.White
        Me.txtCity.IsEmail = False
        Me.txtCity.Location = New System.Drawing.Point(8, 217)
        Me.txtCity.Multiline = False
        Me.txtCity.Name = "txtCity"
        Me.txtCity.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCity.Ratio = 10
        Me.txtCity.RectangleTextBox = False
        Me.txtCity.Size = New System.Drawing.Size(142, 20)
        Me.txtCity.TabIndex = 3
        Me.txtCity.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCity.useResolution = False
        Me.txtCity.Value = ""
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(168, 241)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 16)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "Phone / Fax Number:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.CanBeBlank = True
        Me.txtPhone.Caption = ""
        Me.txtPhone.Color = System.Drawing.Color.White
        Me.txtPhone.IsEmail = False
        Me.txtPhone.Location = New System.Drawing.Point(168, 257)
        Me.txtPhone.Multiline = False
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPhone.Ratio = 10
        Me.txtPhone.RectangleTextBox = False
        Me.txtPhone.Size = New System.Drawing.Size(112, 20)
        Me.txtPhone.TabIndex = 6
        Me.txtPhone.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPhone.useResolution = False
        Me.txtPhone.Value = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(8, 241)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "Country*:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCountry
        '
        Me.txtCountry.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCountry.CanBeBlank = False
        Me.txtCountry.Caption = ""
        Me.txtCountry.Color = System.Drawing.Color.White
        Me.txtCountry.IsEmail = False
        Me.txtCountry.Location = New System.Drawing.Point(8, 257)
        Me.txtCountry.Multiline = False
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCountry.Ratio = 10
        Me.txtCountry.RectangleTextBox = False
        Me.txtCountry.Size = New System.Drawing.Size(142, 20)
        Me.txtCountry.TabIndex = 5
        Me.txtCountry.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCountry.useResolution = False
        Me.txtCountry.Value = ""
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(8, 289)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(256, 16)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "E-mail ( to be used to provide technical support)*:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtemail
        '
        Me.txtemail.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtemail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtemail.CanBeBlank = False
        Me.txtemail.Caption = ""
        Me.txtemail.Color = System.Drawing.Color.White
        Me.txtemail.IsEmail = True
        Me.txtemail.Location = New System.Drawing.Point(8, 305)
        Me.txtemail.Multiline = False
        Me.txtemail.Name = "txtemail"
        Me.txtemail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtemail.Ratio = 10
        Me.txtemail.RectangleTextBox = False
        Me.txtemail.Size = New System.Drawing.Size(272, 20)
        Me.txtemail.TabIndex = 7
        Me.txtemail.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtemail.useResolution = False
        Me.txtemail.Value = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(168, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Zip code:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZip
        '
        Me.txtZip.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZip.CanBeBlank = True
        Me.txtZip.Caption = ""
        Me.txtZip.Color = System.Drawing.Color.White
        Me.txtZip.IsEmail = False
        Me.txtZip.Location = New System.Drawing.Point(168, 217)
        Me.txtZip.Multiline = False
        Me.txtZip.Name = "txtZip"
        Me.txtZip.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtZip.Ratio = 10
        Me.txtZip.RectangleTextBox = False
        Me.txtZip.Size = New System.Drawing.Size(112, 20)
        Me.txtZip.TabIndex = 4
        Me.txtZip.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtZip.useResolution = False
        Me.txtZip.Value = ""
        '
        'btnRegister
        '
        Me.btnRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRegister.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnRegister.Caption = "Send registration info"
        Me.btnRegister.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnRegister.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegister.Image = Nothing
        Me.btnRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRegister.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRegister.Info = Nothing
        Me.btnRegister.Location = New System.Drawing.Point(152, 331)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Ratio = 25
        Me.btnRegister.RectangleTextBox = False
        Me.btnRegister.Size = New System.Drawing.Size(128, 23)
        Me.btnRegister.TabIndex = 8
        Me.btnRegister.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnRegister.UseBackColorSame = True
        Me.btnRegister.UseRectangle = True
        Me.btnRegister.useResolution = False
        '
        'frmRegistration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Registration"
        Me.ClientSize = New System.Drawing.Size(290, 363)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtCountry)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.LabelOrganization)
        Me.Controls.Add(Me.TxtOrganization)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmRegistration"
        Me.Ratio = 5
        Me.Text = "Registration"
        Me.Controls.SetChildIndex(Me.PictureBox1, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.txtName, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.TxtOrganization, 0)
        Me.Controls.SetChildIndex(Me.LabelOrganization, 0)
        Me.Controls.SetChildIndex(Me.txtAddress, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.txtCity, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.txtPhone, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.txtCountry, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.txtemail, 0)
        Me.Controls.SetChildIndex(Me.Label10, 0)
        Me.Controls.SetChildIndex(Me.txtZip, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.btnRegister, 0)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
