<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnLORVATROEnd = New LORVATRO.UI.EPObutton
        Me.btnLorvaTroFind = New LORVATRO.UI.EPObutton
        Me.btnLorvaTroMore = New LORVATRO.UI.EPObutton
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel
        Me.chCase = New LORVATRO.UI.EPOcheckbox
        Me.chWhole = New LORVATRO.UI.EPOcheckbox
        Me.chUp = New LORVATRO.UI.EPOcheckbox
        Me.chDown = New LORVATRO.UI.EPOcheckbox
        Me.comFind1 = New System.Windows.Forms.TextBox
        Me.TabControl = New LORVATRO.UI.LORVATROTabControl
        Me.tabFind = New LORVATRO.UI.EPOtabPage
        Me.tabReplace = New System.Windows.Forms.TabPage
        Me.chboxReplaceAll = New LORVATRO.UI.EPOcheckbox
        Me.comReplace2 = New System.Windows.Forms.TextBox
        Me.EpOlabel4 = New LORVATRO.UI.EPOlabel
        Me.comFind2 = New System.Windows.Forms.TextBox
        Me.EpOlabel5 = New LORVATRO.UI.EPOlabel
        Me.TabControl.SuspendLayout()
        Me.tabFind.SuspendLayout()
        Me.tabReplace.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLORVATROEnd
        '
        Me.btnLORVATROEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLORVATROEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLORVATROEnd.Caption = "Close"
        Me.btnLORVATROEnd.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLORVATROEnd.ColorBack = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLORVATROEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLORVATROEnd.Image = Nothing
        Me.btnLORVATROEnd.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLORVATROEnd.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLORVATROEnd.Info = Nothing
        Me.btnLORVATROEnd.Location = New System.Drawing.Point(177, 242)
        Me.btnLORVATROEnd.Name = "btnLORVATROEnd"
        Me.btnLORVATROEnd.Ratio = 25
        Me.btnLORVATROEnd.RectangleTextBox = False
        Me.btnLORVATROEnd.Size = New System.Drawing.Size(60, 23)
        Me.btnLORVATROEnd.TabIndex = 2
        Me.btnLORVATROEnd.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLORVATROEnd.UseBackColorSame = True
        Me.btnLORVATROEnd.UseRectangle = True
        Me.btnLORVATROEnd.useResolution = False
        '
        'btnLorvaTroFind
        '
        Me.btnLorvaTroFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLorvaTroFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLorvaTroFind.Caption = "Find"
        Me.btnLorvaTroFind.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLorvaTroFind.ColorBack = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLorvaTroFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLorvaTroFind.Image = Nothing
        Me.btnLorvaTroFind.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLorvaTroFind.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLorvaTroFind.Info = Nothing
        Me.btnLorvaTroFind.Location = New System.Drawing.Point(243, 242)
        Me.btnLorvaTroFind.Name = "btnLorvaTroFind"
        Me.btnLorvaTroFind.Ratio = 25
        Me.btnLorvaTroFind.RectangleTextBox = False
        Me.btnLorvaTroFind.Size = New System.Drawing.Size(87, 23)
        Me.btnLorvaTroFind.TabIndex = 1
        Me.btnLorvaTroFind.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLorvaTroFind.UseBackColorSame = True
        Me.btnLorvaTroFind.UseRectangle = True
        Me.btnLorvaTroFind.useResolution = False
        '
        'btnLorvaTroMore
        '
        Me.btnLorvaTroMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLorvaTroMore.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLorvaTroMore.Caption = "More"
        Me.btnLorvaTroMore.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLorvaTroMore.ColorBack = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnLorvaTroMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLorvaTroMore.Image = Nothing
        Me.btnLorvaTroMore.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLorvaTroMore.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLorvaTroMore.Info = Nothing
        Me.btnLorvaTroMore.Location = New System.Drawing.Point(9, 242)
        Me.btnLorvaTroMore.Name = "btnLorvaTroMore"
        Me.btnLorvaTroMore.Ratio = 25
        Me.btnLorvaTroMore.RectangleTextBox = False
        Me.btnLorvaTroMore.Size = New System.Drawing.Size(60, 23)
        Me.btnLorvaTroMore.TabIndex = 7
        Me.btnLorvaTroMore.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLorvaTroMore.UseBackColorSame = True
        Me.btnLorvaTroMore.UseRectangle = True
        Me.btnLorvaTroMore.useResolution = False
        Me.btnLorvaTroMore.Visible = False
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EpOlabel1.ForeColor = System.Drawing.Color.Navy
        Me.EpOlabel1.Location = New System.Drawing.Point(7, 20)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(64, 23)
        Me.EpOlabel1.TabIndex = 4
        Me.EpOlabel1.Text = "Find What"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel1.useResolution = False
        '
        'chCase
        '
        Me.chCase.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.chCase.Caption = "Match Case"
        Me.chCase.Checked = False
        Me.chCase.Location = New System.Drawing.Point(16, 60)
        Me.chCase.Name = "chCase"
        Me.chCase.Size = New System.Drawing.Size(136, 20)
        Me.chCase.TabIndex = 3
        '
        'chWhole
        '
        Me.chWhole.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.chWhole.Caption = "Match Whole Word"
        Me.chWhole.Checked = False
        Me.chWhole.Location = New System.Drawing.Point(16, 84)
        Me.chWhole.Name = "chWhole"
        Me.chWhole.Size = New System.Drawing.Size(136, 20)
        Me.chWhole.TabIndex = 4
        '
        'chUp
        '
        Me.chUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.chUp.Caption = "Search Up"
        Me.chUp.Checked = False
        Me.chUp.Location = New System.Drawing.Point(160, 60)
        Me.chUp.Name = "chUp"
        Me.chUp.Size = New System.Drawing.Size(136, 20)
        Me.chUp.TabIndex = 5
        '
        'chDown
        '
        Me.chDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.chDown.Caption = "Search Down"
        Me.chDown.Checked = False
        Me.chDown.Location = New System.Drawing.Point(160, 84)
        Me.chDown.Name = "chDown"
        Me.chDown.Size = New System.Drawing.Size(136, 20)
        Me.chDown.TabIndex = 6
        '
        'comFind1
        '
        Me.comFind1.BackColor = System.Drawing.Color.White
        Me.comFind1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.comFind1.Location = New System.Drawing.Point(77, 22)
        Me.comFind1.Name = "comFind1"
        Me.comFind1.Size = New System.Drawing.Size(219, 20)
        Me.comFind1.TabIndex = 0
        '
        'TabControl
        '
        Me.TabControl.AllowDrop = True
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.tabFind)
        Me.TabControl.Controls.Add(Me.tabReplace)
        Me.TabControl.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl.ItemSize = New System.Drawing.Size(60, 20)
        Me.TabControl.Location = New System.Drawing.Point(6, 24)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(5)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Padding = New System.Drawing.Point(9, 6)
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(327, 209)
        Me.TabControl.TabIndex = 22
        Me.TabControl.Tag = "CLEAR"
        '
        'tabFind
        '
        Me.tabFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.tabFind.Controls.Add(Me.comFind1)
        Me.tabFind.Controls.Add(Me.EpOlabel1)
        Me.tabFind.Controls.Add(Me.chWhole)
        Me.tabFind.Controls.Add(Me.chDown)
        Me.tabFind.Controls.Add(Me.chUp)
        Me.tabFind.Controls.Add(Me.chCase)
        Me.tabFind.Location = New System.Drawing.Point(4, 24)
        Me.tabFind.Name = "tabFind"
        Me.tabFind.Size = New System.Drawing.Size(319, 181)
        Me.tabFind.TabIndex = 1
        Me.tabFind.Text = "Find"
        '
        'tabReplace
        '
        Me.tabReplace.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.tabReplace.Controls.Add(Me.chboxReplaceAll)
        Me.tabReplace.Controls.Add(Me.comReplace2)
        Me.tabReplace.Controls.Add(Me.EpOlabel4)
        Me.tabReplace.Controls.Add(Me.comFind2)
        Me.tabReplace.Controls.Add(Me.EpOlabel5)
        Me.tabReplace.Location = New System.Drawing.Point(4, 24)
        Me.tabReplace.Name = "tabReplace"
        Me.tabReplace.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReplace.Size = New System.Drawing.Size(319, 181)
        Me.tabReplace.TabIndex = 2
        Me.tabReplace.Text = "Replace"
        '
        'chboxReplaceAll
        '
        Me.chboxReplaceAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.chboxReplaceAll.Caption = "Replace All"
        Me.chboxReplaceAll.Checked = True
        Me.chboxReplaceAll.Enabled = False
        Me.chboxReplaceAll.Location = New System.Drawing.Point(38, 68)
        Me.chboxReplaceAll.Name = "chboxReplaceAll"
        Me.chboxReplaceAll.Size = New System.Drawing.Size(136, 20)
        Me.chboxReplaceAll.TabIndex = 23
        Me.chboxReplaceAll.Visible = False
        '
        'comReplace2
        '
        Me.comReplace2.BackColor = System.Drawing.Color.White
        Me.comReplace2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.comReplace2.Location = New System.Drawing.Point(91, 42)
        Me.comReplace2.Name = "comReplace2"
        Me.comReplace2.Size = New System.Drawing.Size(219, 20)
        Me.comReplace2.TabIndex = 21
        '
        'EpOlabel4
        '
        Me.EpOlabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel4.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EpOlabel4.ForeColor = System.Drawing.Color.Navy
        Me.EpOlabel4.Location = New System.Drawing.Point(4, 40)
        Me.EpOlabel4.Name = "EpOlabel4"
        Me.EpOlabel4.Size = New System.Drawing.Size(81, 23)
        Me.EpOlabel4.TabIndex = 22
        Me.EpOlabel4.Text = "Replace With"
        Me.EpOlabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel4.useResolution = False
        '
        'comFind2
        '
        Me.comFind2.BackColor = System.Drawing.Color.White
        Me.comFind2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.comFind2.Location = New System.Drawing.Point(91, 16)
        Me.comFind2.Name = "comFind2"
        Me.comFind2.Size = New System.Drawing.Size(219, 20)
        Me.comFind2.TabIndex = 15
        '
        'EpOlabel5
        '
        Me.EpOlabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel5.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EpOlabel5.ForeColor = System.Drawing.Color.Navy
        Me.EpOlabel5.Location = New System.Drawing.Point(21, 14)
        Me.EpOlabel5.Name = "EpOlabel5"
        Me.EpOlabel5.Size = New System.Drawing.Size(64, 23)
        Me.EpOlabel5.TabIndex = 18
        Me.EpOlabel5.Text = "Find What"
        Me.EpOlabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel5.useResolution = False
        '
        'frmFind
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Find"
        Me.ClientSize = New System.Drawing.Size(340, 271)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.btnLorvaTroMore)
        Me.Controls.Add(Me.btnLorvaTroFind)
        Me.Controls.Add(Me.btnLORVATROEnd)
        Me.Name = "frmFind"
        Me.Ratio = 5
        Me.Text = "Find"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.btnLORVATROEnd, 0)
        Me.Controls.SetChildIndex(Me.btnLorvaTroFind, 0)
        Me.Controls.SetChildIndex(Me.btnLorvaTroMore, 0)
        Me.Controls.SetChildIndex(Me.TabControl, 0)
        Me.TabControl.ResumeLayout(False)
        Me.tabFind.ResumeLayout(False)
        Me.tabFind.PerformLayout()
        Me.tabReplace.ResumeLayout(False)
        Me.tabReplace.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnLORVATROEnd As LORVATRO.UI.EPObutton
    Friend WithEvents btnLorvaTroFind As LORVATRO.UI.EPObutton
    Friend WithEvents btnLorvaTroMore As LORVATRO.UI.EPObutton
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel
    Friend WithEvents chCase As LORVATRO.UI.EPOcheckbox
    Friend WithEvents chWhole As LORVATRO.UI.EPOcheckbox
    Friend WithEvents chUp As LORVATRO.UI.EPOcheckbox
    Friend WithEvents comFind1 As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As LORVATRO.UI.LORVATROTabControl
    Friend WithEvents tabFind As LORVATRO.UI.EPOtabPage
    Friend WithEvents tabReplace As System.Windows.Forms.TabPage
    Friend WithEvents comReplace2 As System.Windows.Forms.TextBox
    Friend WithEvents EpOlabel4 As LORVATRO.UI.EPOlabel
    Friend WithEvents comFind2 As System.Windows.Forms.TextBox
    Friend WithEvents EpOlabel5 As LORVATRO.UI.EPOlabel
    Friend WithEvents chboxReplaceAll As LORVATRO.UI.EPOcheckbox
    Friend WithEvents chDown As LORVATRO.UI.EPOcheckbox

End Class
