<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatusCode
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
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatusCode))
        Me.btnClose = New LORVATRO.UI.EPObutton
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.Caption = "Close"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(121, 400)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(65, 22)
        Me.btnClose.TabIndex = 12
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.UseBackColorSame = False
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Items.AddRange(New Object() {"100 Continue ", "101 Switching Protocols ", "200 OK ", "201 Created ", "202 Accepted ", "203 Non-Authoritative Information ", "204 No Content ", "205 Reset Content ", "206 Partial Content ", "300 Multiple Choices ", "301 Moved Permanently ", "302 Found ", "303 See Other ", "304 Not Modified ", "305 Use Proxy ", "307 Temporary Redirect ", "400 Bad Request ", "401 Unauthorized ", "402 Payment Required ", "403 Forbidden ", "404 Not Found ", "405 Method Not Allowed ", "406 Not Acceptable ", "407 Proxy Authentication Required ", "408 Request Timeout ", "409 Conflict ", "410 Gone ", "411 Length Required ", "412 Precondition Failed ", "413 Request Entity Too Large ", "414 Request-URI Too Long ", "415 Unsupported Media Type ", "416 Requested Range Not Suitable ", "417 Expectation Failed ", "500 Internal Server Error ", "501 Not Implemented ", "502 Bad Gateway ", "503 Service Unavailable ", "504 Gateway Timeout ", "505 HTTP Version Not Supported"})
        Me.ListBox1.Location = New System.Drawing.Point(9, 26)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(314, 368)
        Me.ListBox1.TabIndex = 13
        '
        'frmStatusCode
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Standard HTTP Status Code"
        Me.ClientSize = New System.Drawing.Size(333, 431)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStatusCode"
        Me.Text = "Common HTTP Status Code"
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.ListBox1, 0)
        Me.ResumeLayout(False)

    End Sub
End Class
