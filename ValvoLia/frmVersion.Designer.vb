Imports LORVATRO.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVersion
    Inherits LORVATRO.UI.frmUI

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New LORVATRO.UI.EPObutton
        Me.btnCancel = New LORVATRO.UI.EPObutton
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel
        Me.EpOlabel2 = New LORVATRO.UI.EPOlabel
        Me.EpOlabel3 = New LORVATRO.UI.EPOlabel
        Me.EpOlabel4 = New LORVATRO.UI.EPOlabel
        Me.lblVersion = New LORVATRO.UI.EPOlabel
        Me.lblAvailable = New LORVATRO.UI.EPOlabel
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.Caption = "Upgrade"
        Me.btnOK.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOK.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Image = Nothing
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.Info = Nothing
        Me.btnOK.Location = New System.Drawing.Point(153, 128)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Ratio = 25
        Me.btnOK.RectangleTextBox = False
        Me.btnOK.Size = New System.Drawing.Size(70, 22)
        Me.btnOK.TabIndex = 14
        Me.btnOK.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.UseBackColorSame = False
        Me.btnOK.UseRectangle = True
        Me.btnOK.useResolution = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCancel.Caption = "Cancel"
        Me.btnCancel.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCancel.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = Nothing
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.Info = Nothing
        Me.btnCancel.Location = New System.Drawing.Point(229, 128)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Ratio = 25
        Me.btnCancel.RectangleTextBox = False
        Me.btnCancel.Size = New System.Drawing.Size(70, 22)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.UseBackColorSame = False
        Me.btnCancel.UseRectangle = True
        Me.btnCancel.useResolution = False
        '
        'EpOlabel1
        '
        Me.EpOlabel1.AutoSize = True
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Location = New System.Drawing.Point(12, 35)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(171, 13)
        Me.EpOlabel1.TabIndex = 16
        Me.EpOlabel1.Text = "There is a newer version available."
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel1.useResolution = False
        '
        'EpOlabel2
        '
        Me.EpOlabel2.AutoSize = True
        Me.EpOlabel2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel2.Location = New System.Drawing.Point(70, 56)
        Me.EpOlabel2.Name = "EpOlabel2"
        Me.EpOlabel2.Size = New System.Drawing.Size(63, 13)
        Me.EpOlabel2.TabIndex = 17
        Me.EpOlabel2.Text = "Your vesion"
        Me.EpOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel2.useResolution = False
        '
        'EpOlabel3
        '
        Me.EpOlabel3.AutoSize = True
        Me.EpOlabel3.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel3.Location = New System.Drawing.Point(46, 78)
        Me.EpOlabel3.Name = "EpOlabel3"
        Me.EpOlabel3.Size = New System.Drawing.Size(87, 13)
        Me.EpOlabel3.TabIndex = 18
        Me.EpOlabel3.Text = "Available version"
        Me.EpOlabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel3.useResolution = False
        '
        'EpOlabel4
        '
        Me.EpOlabel4.AutoSize = True
        Me.EpOlabel4.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel4.Location = New System.Drawing.Point(12, 103)
        Me.EpOlabel4.Name = "EpOlabel4"
        Me.EpOlabel4.Size = New System.Drawing.Size(129, 13)
        Me.EpOlabel4.TabIndex = 19
        Me.EpOlabel4.Text = "Do you want to uprade it?"
        Me.EpOlabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel4.useResolution = False
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(139, 56)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(19, 13)
        Me.lblVersion.TabIndex = 20
        Me.lblVersion.Text = "..."
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVersion.useResolution = False
        '
        'lblAvailable
        '
        Me.lblAvailable.AutoSize = True
        Me.lblAvailable.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAvailable.ForeColor = System.Drawing.Color.Blue
        Me.lblAvailable.Location = New System.Drawing.Point(139, 78)
        Me.lblAvailable.Name = "lblAvailable"
        Me.lblAvailable.Size = New System.Drawing.Size(19, 13)
        Me.lblAvailable.TabIndex = 21
        Me.lblAvailable.Text = "..."
        Me.lblAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAvailable.useResolution = False
        '
        'frmVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Version"
        Me.ClientSize = New System.Drawing.Size(306, 157)
        Me.Controls.Add(Me.lblAvailable)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.EpOlabel4)
        Me.Controls.Add(Me.EpOlabel3)
        Me.Controls.Add(Me.EpOlabel2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmVersion"
        Me.Text = "Version"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel2, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel3, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel4, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        Me.Controls.SetChildIndex(Me.lblAvailable, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As LORVATRO.UI.EPObutton
    Friend WithEvents btnCancel As LORVATRO.UI.EPObutton
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel2 As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel3 As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel4 As LORVATRO.UI.EPOlabel
    Friend WithEvents lblVersion As LORVATRO.UI.EPOlabel
    Friend WithEvents lblAvailable As LORVATRO.UI.EPOlabel
End Class
