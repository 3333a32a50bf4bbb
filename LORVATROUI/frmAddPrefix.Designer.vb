Partial Class frmAddPrefix
    Inherits LORVATRO.UI.frmUI

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents btnOK As LORVATRO.UI.EPObutton
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel
    Public WithEvents txtPrefix As LORVATRO.UI.EPOtextbox
    Friend WithEvents EpOlabel2 As LORVATRO.UI.EPOlabel
    Public WithEvents txtNamespaceURI As LORVATRO.UI.EPOtextbox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New LORVATRO.UI.EPObutton()
        Me.btnOK = New LORVATRO.UI.EPObutton()
        Me.txtPrefix = New LORVATRO.UI.EPOtextbox()
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel()
        Me.EpOlabel2 = New LORVATRO.UI.EPOlabel()
        Me.txtNamespaceURI = New LORVATRO.UI.EPOtextbox()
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
        Me.btnClose.Location = New System.Drawing.Point(303, 118)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(62, 24)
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
        Me.btnOK.Location = New System.Drawing.Point(369, 118)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Ratio = 25
        Me.btnOK.RectangleTextBox = False
        Me.btnOK.Size = New System.Drawing.Size(61, 24)
        Me.btnOK.TabIndex = 13
        Me.btnOK.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.UseBackColorSame = False
        Me.btnOK.UseRectangle = True
        Me.btnOK.useResolution = False
        '
        'txtPrefix
        '
        Me.txtPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrefix.CanBeBlank = True
        Me.txtPrefix.Caption = ""
        Me.txtPrefix.Color = System.Drawing.Color.White
        Me.txtPrefix.IsEmail = False
        Me.txtPrefix.Location = New System.Drawing.Point(111, 34)
        Me.txtPrefix.Multiline = False
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPrefix.Ratio = 20
        Me.txtPrefix.RectangleTextBox = False
        Me.txtPrefix.Size = New System.Drawing.Size(318, 22)
        Me.txtPrefix.TabIndex = 15
        Me.txtPrefix.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPrefix.useResolution = False
        Me.txtPrefix.Value = ""
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Location = New System.Drawing.Point(7, 34)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(48, 16)
        Me.EpOlabel1.TabIndex = 16
        Me.EpOlabel1.Text = "Prefix:"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EpOlabel1.useResolution = False
        '
        'EpOlabel2
        '
        Me.EpOlabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel2.Location = New System.Drawing.Point(7, 64)
        Me.EpOlabel2.Name = "EpOlabel2"
        Me.EpOlabel2.Size = New System.Drawing.Size(98, 19)
        Me.EpOlabel2.TabIndex = 18
        Me.EpOlabel2.Text = "Namespace URI:"
        Me.EpOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EpOlabel2.useResolution = False
        '
        'txtNamespaceURI
        '
        Me.txtNamespaceURI.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtNamespaceURI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNamespaceURI.CanBeBlank = True
        Me.txtNamespaceURI.Caption = ""
        Me.txtNamespaceURI.Color = System.Drawing.Color.White
        Me.txtNamespaceURI.IsEmail = False
        Me.txtNamespaceURI.Location = New System.Drawing.Point(111, 64)
        Me.txtNamespaceURI.Multiline = False
        Me.txtNamespaceURI.Name = "txtNamespaceURI"
        Me.txtNamespaceURI.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNamespaceURI.Ratio = 20
        Me.txtNamespaceURI.RectangleTextBox = False
        Me.txtNamespaceURI.Size = New System.Drawing.Size(318, 46)
        Me.txtNamespaceURI.TabIndex = 17
        Me.txtNamespaceURI.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtNamespaceURI.useResolution = False
        Me.txtNamespaceURI.Value = ""
        '
        'frmAddPrefix
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Add Prefix"
        Me.ClientSize = New System.Drawing.Size(441, 149)
        Me.Controls.Add(Me.EpOlabel2)
        Me.Controls.Add(Me.txtNamespaceURI)
        Me.Controls.Add(Me.txtPrefix)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmAddPrefix"
        Me.Text = "Add Prefix"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.txtPrefix, 0)
        Me.Controls.SetChildIndex(Me.txtNamespaceURI, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel2, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
