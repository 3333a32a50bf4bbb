<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeedBack
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnSend As LORVATRO.UI.EPObutton

    Friend WithEvents Button1 As LORVATRO.UI.EPObutton

    Friend WithEvents txtTo As LORVATRO.UI.EPOtextbox

    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel

    Friend WithEvents txtFrom As LORVATRO.UI.EPOtextbox

    Friend WithEvents txtSubject As LORVATRO.UI.EPOtextbox

    Friend WithEvents EpOlabel2 As LORVATRO.UI.EPOlabel

    Friend WithEvents EpOlabel3 As LORVATRO.UI.EPOlabel

    Friend WithEvents rtxtBody As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnSend = New LORVATRO.UI.EPObutton()
        Me.Button1 = New LORVATRO.UI.EPObutton()
        Me.txtTo = New LORVATRO.UI.EPOtextbox()
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel()
        Me.txtFrom = New LORVATRO.UI.EPOtextbox()
        Me.txtSubject = New LORVATRO.UI.EPOtextbox()
        Me.EpOlabel2 = New LORVATRO.UI.EPOlabel()
        Me.EpOlabel3 = New LORVATRO.UI.EPOlabel()
        Me.rtxtBody = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSend.Caption = "Send"
        Me.btnSend.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSend.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSend.Image = Nothing
        Me.btnSend.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSend.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSend.Info = Nothing
        Me.btnSend.Location = New System.Drawing.Point(526, 492)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Ratio = 25
        Me.btnSend.RectangleTextBox = False
        Me.btnSend.Size = New System.Drawing.Size(60, 23)
        Me.btnSend.TabIndex = 4
        Me.btnSend.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSend.UseBackColorSame = true
        Me.btnSend.UseRectangle = true
        Me.btnSend.useResolution = false
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.Caption = "Close"
        Me.Button1.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = Nothing
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.Info = Nothing
        Me.Button1.Location = New System.Drawing.Point(460, 492)
        Me.Button1.Name = "Button1"
        Me.Button1.Ratio = 25
        Me.Button1.RectangleTextBox = False
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.Button1.UseBackColorSame = true
        Me.Button1.UseRectangle = true
        Me.Button1.useResolution = false
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTo.CanBeBlank = true
        Me.txtTo.Caption = "feedback@vendor.example"
        Me.txtTo.Color = System.Drawing.Color.White
        Me.txtTo.Enabled = false
        Me.txtTo.IsEmail = false
        Me.txtTo.Location = New System.Drawing.Point(64, 24)
        Me.txtTo.Multiline = false
        Me.txtTo.Name = "txtTo"
        Me.txtTo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTo.Ratio = 10
        Me.txtTo.RectangleTextBox = False
        Me.txtTo.Size = New System.Drawing.Size(521, 20)
        Me.txtTo.TabIndex = 0
        Me.txtTo.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTo.useResolution = false
        Me.txtTo.Value = "feedback@vendor.example"
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Location = New System.Drawing.Point(8, 24)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(48, 23)
        Me.EpOlabel1.TabIndex = 63
        Me.EpOlabel1.Text = "To:"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel1.useResolution = false
        '
        'txtFrom
        '
        Me.txtFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFrom.CanBeBlank = true
        Me.txtFrom.Caption = ""
        Me.txtFrom.Color = System.Drawing.Color.White
        Me.txtFrom.IsEmail = false
        Me.txtFrom.Location = New System.Drawing.Point(64, 48)
        Me.txtFrom.Multiline = false
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFrom.Ratio = 10
        Me.txtFrom.RectangleTextBox = False
        Me.txtFrom.Size = New System.Drawing.Size(521, 20)
        Me.txtFrom.TabIndex = 1
        Me.txtFrom.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFrom.useResolution = false
        Me.txtFrom.Value = ""
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubject.CanBeBlank = true
        Me.txtSubject.Caption = ""
        Me.txtSubject.Color = System.Drawing.Color.White
        Me.txtSubject.IsEmail = false
        Me.txtSubject.Location = New System.Drawing.Point(64, 72)
        Me.txtSubject.Multiline = false
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSubject.Ratio = 10
        Me.txtSubject.RectangleTextBox = False
        Me.txtSubject.Size = New System.Drawing.Size(521, 20)
        Me.txtSubject.TabIndex = 2
        Me.txtSubject.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtSubject.useResolution = false
        Me.txtSubject.Value = ""
        '
        'EpOlabel2
        '
        Me.EpOlabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel2.Location = New System.Drawing.Point(8, 48)
        Me.EpOlabel2.Name = "EpOlabel2"
        Me.EpOlabel2.Size = New System.Drawing.Size(48, 23)
        Me.EpOlabel2.TabIndex = 66
        Me.EpOlabel2.Text = "From:"
        Me.EpOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel2.useResolution = false
        '
        'EpOlabel3
        '
        Me.EpOlabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel3.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel3.Location = New System.Drawing.Point(8, 72)
        Me.EpOlabel3.Name = "EpOlabel3"
        Me.EpOlabel3.Size = New System.Drawing.Size(48, 23)
        Me.EpOlabel3.TabIndex = 67
        Me.EpOlabel3.Text = "Subject:"
        Me.EpOlabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel3.useResolution = false
        '
        'rtxtBody
        '
        Me.rtxtBody.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtxtBody.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtBody.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.rtxtBody.Location = New System.Drawing.Point(8, 98)
        Me.rtxtBody.Multiline = True
        Me.rtxtBody.Name = "rtxtBody"
        Me.rtxtBody.Size = New System.Drawing.Size(577, 388)
        Me.rtxtBody.TabIndex = 3
        '
        'frmFeedBack
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Feedback"
        Me.ClientSize = New System.Drawing.Size(592, 524)
        Me.Controls.Add(Me.rtxtBody)
        Me.Controls.Add(Me.EpOlabel3)
        Me.Controls.Add(Me.EpOlabel2)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmFeedBack"
        Me.Ratio = 5
        Me.Text = "Feedback"
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.btnSend, 0)
        Me.Controls.SetChildIndex(Me.txtTo, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.txtFrom, 0)
        Me.Controls.SetChildIndex(Me.txtSubject, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel2, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel3, 0)
        Me.Controls.SetChildIndex(Me.rtxtBody, 0)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

#End Region

End Class
