<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddHeader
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

    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents btnOK As LORVATRO.UI.EPObutton
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel
    Friend WithEvents txtName As LORVATRO.UI.EPOtextbox
    Friend WithEvents EpOlabel2 As LORVATRO.UI.EPOlabel
    Friend WithEvents txtValue As LORVATRO.UI.EPOtextbox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New LORVATRO.UI.EPObutton
        Me.btnOK = New LORVATRO.UI.EPObutton
        Me.txtName = New LORVATRO.UI.EPOtextbox
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel
        Me.EpOlabel2 = New LORVATRO.UI.EPOlabel
        Me.txtValue = New LORVATRO.UI.EPOtextbox
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.Caption = "Cancel"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(212, 139)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(71, 24)
        Me.btnClose.TabIndex = 14
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.UseBackColorSame = False
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.Caption = "OK"
        Me.btnOK.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOK.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Image = Nothing
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.Info = Nothing
        Me.btnOK.Location = New System.Drawing.Point(287, 139)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Ratio = 25
        Me.btnOK.RectangleTextBox = False
        Me.btnOK.Size = New System.Drawing.Size(74, 24)
        Me.btnOK.TabIndex = 13
        Me.btnOK.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.UseBackColorSame = False
        Me.btnOK.UseRectangle = True
        Me.btnOK.useResolution = False
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.CanBeBlank = True
        Me.txtName.Caption = ""
        Me.txtName.Color = System.Drawing.Color.White
        Me.txtName.IsEmail = False
        Me.txtName.Location = New System.Drawing.Point(75, 35)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Ratio = 20
        Me.txtName.RectangleTextBox = False
        Me.txtName.Size = New System.Drawing.Size(288, 46)
        Me.txtName.TabIndex = 15
        Me.txtName.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.useResolution = False
        Me.txtName.Value = ""
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Location = New System.Drawing.Point(16, 34)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(48, 16)
        Me.EpOlabel1.TabIndex = 16
        Me.EpOlabel1.Text = "Name:"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel1.useResolution = False
        '
        'EpOlabel2
        '
        Me.EpOlabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel2.Location = New System.Drawing.Point(16, 87)
        Me.EpOlabel2.Name = "EpOlabel2"
        Me.EpOlabel2.Size = New System.Drawing.Size(48, 19)
        Me.EpOlabel2.TabIndex = 18
        Me.EpOlabel2.Text = "Value:"
        Me.EpOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel2.useResolution = False
        '
        'txtValue
        '
        Me.txtValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.CanBeBlank = True
        Me.txtValue.Caption = ""
        Me.txtValue.Color = System.Drawing.Color.White
        Me.txtValue.IsEmail = False
        Me.txtValue.Location = New System.Drawing.Point(75, 87)
        Me.txtValue.Multiline = False
        Me.txtValue.Name = "txtValue"
        Me.txtValue.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtValue.Ratio = 20
        Me.txtValue.RectangleTextBox = False
        Me.txtValue.Size = New System.Drawing.Size(288, 46)
        Me.txtValue.TabIndex = 17
        Me.txtValue.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtValue.useResolution = False
        Me.txtValue.Value = ""
        '
        'frmAddHeader
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Add HTTP Header"
        Me.ClientSize = New System.Drawing.Size(372, 170)
        Me.Controls.Add(Me.EpOlabel2)
        Me.Controls.Add(Me.txtValue)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmAddHeader"
        Me.Text = "Add HTTP Header"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.txtName, 0)
        Me.Controls.SetChildIndex(Me.txtValue, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel2, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
