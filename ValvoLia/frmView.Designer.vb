Partial Class frmView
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

    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents chLeft As LORVATRO.UI.EPOcheckbox
    Friend WithEvents chHeaders As LORVATRO.UI.EPOcheckbox
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel
    Friend WithEvents chRight As LORVATRO.UI.EPOcheckbox
    Friend WithEvents chLog As LORVATRO.UI.EPOcheckbox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnClose = New LORVATRO.UI.EPObutton
        Me.chLeft = New LORVATRO.UI.EPOcheckbox
        Me.chHeaders = New LORVATRO.UI.EPOcheckbox
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel
        Me.chLog = New LORVATRO.UI.EPOcheckbox
        Me.chRight = New LORVATRO.UI.EPOcheckbox
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Me.btnClose.Caption = "Close"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(88, 180)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.TabIndex = 12
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.UseBackColorSame = False
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'chLeft
        '
        Me.chLeft.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.chLeft.Caption = "Response side"
        Me.chLeft.Checked = False
        Me.chLeft.Location = New System.Drawing.Point(23, 85)
        Me.chLeft.Name = "chLeft"
        Me.chLeft.Size = New System.Drawing.Size(200, 24)
        Me.chLeft.TabIndex = 13
        '
        'chHeaders
        '
        Me.chHeaders.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.chHeaders.Caption = "HTTP Headers"
        Me.chHeaders.Checked = False
        Me.chHeaders.Location = New System.Drawing.Point(23, 116)
        Me.chHeaders.Name = "chHeaders"
        Me.chHeaders.Size = New System.Drawing.Size(200, 24)
        Me.chHeaders.TabIndex = 14
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(215, Byte), CType(215, Byte), CType(215, Byte))
        Me.EpOlabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.EpOlabel1.Location = New System.Drawing.Point(32, 24)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(184, 23)
        Me.EpOlabel1.TabIndex = 15
        Me.EpOlabel1.Text = "Collapse Controls"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.EpOlabel1.useResolution = False
        '
        'chLog
        '
        Me.chLog.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.chLog.Caption = "Log Program"
        Me.chLog.Checked = False
        Me.chLog.Location = New System.Drawing.Point(23, 147)
        Me.chLog.Name = "chLog"
        Me.chLog.Size = New System.Drawing.Size(200, 24)
        Me.chLog.TabIndex = 17
        '
        'chRight
        '
        Me.chRight.BackColor = System.Drawing.Color.FromArgb(CType(203, Byte), CType(219, Byte), CType(234, Byte))
        Me.chRight.Caption = "Request side"
        Me.chRight.Checked = False
        Me.chRight.Location = New System.Drawing.Point(23, 55)
        Me.chRight.Name = "chRight"
        Me.chRight.Size = New System.Drawing.Size(200, 24)
        Me.chRight.TabIndex = 18
        '
        'frmView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(242, Byte), CType(242, Byte), CType(242, Byte))
        Me.Caption = "View"
        Me.ClientSize = New System.Drawing.Size(258, 209)
        Me.Controls.Add(Me.chRight)
        Me.Controls.Add(Me.chLog)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.chHeaders)
        Me.Controls.Add(Me.chLeft)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmView"
        Me.Text = "View"
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.chLeft, 0)
        Me.Controls.SetChildIndex(Me.chHeaders, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.chLog, 0)
        Me.Controls.SetChildIndex(Me.chRight, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
