<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmToolTip
    Inherits System.Windows.Forms.Form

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
        Me.labelToolTip = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'labelToolTip
        '
        Me.labelToolTip.AutoSize = True
        Me.labelToolTip.Location = New System.Drawing.Point(8, 7)
        Me.labelToolTip.Name = "labelToolTip"
        Me.labelToolTip.Size = New System.Drawing.Size(0, 13)
        Me.labelToolTip.TabIndex = 0
        '
        'frmToolTip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(197, 30)
        Me.Controls.Add(Me.labelToolTip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmToolTip"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmToolTip"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labelToolTip As System.Windows.Forms.Label
End Class
