''' <summary>
''' Presets a 30 to 100 trackbar that starts at 100, steps one per large change and shows no ticks;
''' InitializeComponent runs last, so its settings win.
''' </summary>
Public Class LORVATROTrackbar

    Public Sub New()
        MyBase.New()
        Me.AutoSize = False
        Me.BackColor = Color.FromArgb(CType(242, Byte), CType(242, Byte), CType(242, Byte))
        Me.LargeChange = 1
        Me.Location = New System.Drawing.Point(48, 120)
        Me.Maximum = 100
        Me.Minimum = 30
        Me.Size = New System.Drawing.Size(152, 24)
        Me.TabIndex = 1
        Me.TickFrequency = 10
        Me.TickStyle = System.Windows.Forms.TickStyle.None
        Me.Value = 100
        InitializeComponent()
    End Sub

End Class
