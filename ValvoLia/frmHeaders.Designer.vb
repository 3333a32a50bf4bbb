Partial Class frmHeaders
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

    Friend WithEvents btnOK As LORVATRO.UI.EPObutton
    Friend WithEvents btnAdd As LORVATRO.UI.EPObutton
    Friend WithEvents btnDelete As LORVATRO.UI.EPObutton
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents EpOgrid1 As LORVATRO.UI.EPOgrid
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTableStyle3 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTableStyle4 As System.Windows.Forms.DataGridTableStyle

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnOK = New LORVATRO.UI.EPObutton
        Me.btnAdd = New LORVATRO.UI.EPObutton
        Me.btnDelete = New LORVATRO.UI.EPObutton
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.EpOgrid1 = New LORVATRO.UI.EPOgrid
        Me.DataGridTableStyle4 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle
        CType(Me.EpOgrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.Caption = "Update"
        Me.btnOK.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOK.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Image = Nothing
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.Info = Nothing
        Me.btnOK.Location = New System.Drawing.Point(565, 364)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Ratio = 25
        Me.btnOK.RectangleTextBox = False
        Me.btnOK.Size = New System.Drawing.Size(65, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.ToolTipText = Nothing
        Me.btnOK.UseBackColorSame = False
        Me.btnOK.UseRectangle = True
        Me.btnOK.useResolution = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnAdd.Caption = "Add"
        Me.btnAdd.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnAdd.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Image = Nothing
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAdd.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAdd.Info = Nothing
        Me.btnAdd.Location = New System.Drawing.Point(495, 364)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Ratio = 25
        Me.btnAdd.RectangleTextBox = False
        Me.btnAdd.Size = New System.Drawing.Size(65, 23)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAdd.ToolTipText = Nothing
        Me.btnAdd.UseBackColorSame = False
        Me.btnAdd.UseRectangle = True
        Me.btnAdd.useResolution = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnDelete.Caption = "Remove"
        Me.btnDelete.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnDelete.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = Nothing
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.Info = Nothing
        Me.btnDelete.Location = New System.Drawing.Point(425, 364)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Ratio = 25
        Me.btnDelete.RectangleTextBox = False
        Me.btnDelete.Size = New System.Drawing.Size(65, 23)
        Me.btnDelete.TabIndex = 15
        Me.btnDelete.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.ToolTipText = Nothing
        Me.btnDelete.UseBackColorSame = False
        Me.btnDelete.UseRectangle = True
        Me.btnDelete.useResolution = False
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.EpOgrid1
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'EpOgrid1
        '
        Me.EpOgrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EpOgrid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOgrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOgrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EpOgrid1.CaptionVisible = False
        Me.EpOgrid1.DataMember = ""
        Me.EpOgrid1.FlatMode = True
        Me.EpOgrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.EpOgrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.EpOgrid1.Location = New System.Drawing.Point(6, 27)
        Me.EpOgrid1.Name = "EpOgrid1"
        Me.EpOgrid1.RowHeaderWidth = 0
        Me.EpOgrid1.Size = New System.Drawing.Size(624, 331)
        Me.EpOgrid1.TabIndex = 17
        ' Mono refuses a second style with the same (here empty) mapping name, so only one of the four
        ' blank styles is added; FillHeaders clears them at Load in any case.
        Me.EpOgrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle4
        '
        Me.DataGridTableStyle4.DataGrid = Me.EpOgrid1
        Me.DataGridTableStyle4.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.DataGrid = Me.EpOgrid1
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.EpOgrid1
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        '
        'frmHeaders
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Caption = "Modify Headers"
        Me.ClientSize = New System.Drawing.Size(637, 395)
        Me.Controls.Add(Me.EpOgrid1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmHeaders"
        Me.Ratio = 4
        Me.Text = "Modify Headers"
        Me.TopMost = True
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.Controls.SetChildIndex(Me.btnDelete, 0)
        Me.Controls.SetChildIndex(Me.EpOgrid1, 0)
        CType(Me.EpOgrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
