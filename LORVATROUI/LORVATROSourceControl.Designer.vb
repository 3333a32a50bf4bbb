<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LORVATROSourceControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents LabelTyp1 As System.Windows.Forms.Label
    Friend WithEvents pRtx As SCide.DocumentForm
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelTyp1 = New System.Windows.Forms.Label()
        Me.pRtx = New SCide.DocumentForm()
        Me.linkBrowser = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxUseHightLight = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'LabelTyp1
        '
        Me.LabelTyp1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTyp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.LabelTyp1.ForeColor = System.Drawing.Color.Green
        Me.LabelTyp1.Location = New System.Drawing.Point(5, 2)
        Me.LabelTyp1.Name = "LabelTyp1"
        Me.LabelTyp1.Size = New System.Drawing.Size(500, 17)
        Me.LabelTyp1.TabIndex = 30
        '
        'pRtx
        '
        Me.pRtx.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pRtx.Location = New System.Drawing.Point(0, 20)
        Me.pRtx.Name = "pRtx"
        Me.pRtx.Size = New System.Drawing.Size(709, 406)
        Me.pRtx.TabIndex = 31
        Me.pRtx.Multiline = True
        Me.pRtx.BorderStyle = System.Windows.Forms.BorderStyle.None
        '
        'linkBrowser
        '
        Me.linkBrowser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkBrowser.AutoSize = True
        Me.linkBrowser.Location = New System.Drawing.Point(660, 1)
        Me.linkBrowser.Name = "linkBrowser"
        Me.linkBrowser.Size = New System.Drawing.Size(45, 13)
        Me.linkBrowser.TabIndex = 32
        Me.linkBrowser.TabStop = True
        Me.linkBrowser.Text = "Browser"
        '
        'CheckBoxUseHightLight
        '
        Me.CheckBoxUseHightLight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxUseHightLight.AutoSize = True
        Me.CheckBoxUseHightLight.Location = New System.Drawing.Point(541, 0)
        Me.CheckBoxUseHightLight.Name = "CheckBoxUseHightLight"
        Me.CheckBoxUseHightLight.Size = New System.Drawing.Size(117, 17)
        Me.CheckBoxUseHightLight.TabIndex = 33
        Me.CheckBoxUseHightLight.Text = "Syntax highlighting "
        Me.CheckBoxUseHightLight.UseVisualStyleBackColor = True
        Me.CheckBoxUseHightLight.FlatStyle = System.Windows.Forms.FlatStyle.Flat

        '
        'LORVATROSourceControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Controls.Add(Me.CheckBoxUseHightLight)
        Me.Controls.Add(Me.linkBrowser)
        Me.Controls.Add(Me.pRtx)
        Me.Controls.Add(Me.LabelTyp1)
        Me.Name = "LORVATROSourceControl"
        Me.Size = New System.Drawing.Size(712, 425)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents linkBrowser As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxUseHightLight As System.Windows.Forms.CheckBox

End Class
