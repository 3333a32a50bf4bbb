''' <summary>
''' Draws up to three gray connector lines on the control: a vertical line near the left edge, a
''' horizontal line near the bottom and one near the top. The three Draw properties only store their
''' flags, so a change shows at the next paint. Each Paint creates a pen and a Graphics from the
''' window handle and disposes of both at the end.
''' </summary>
Public Class controlRelation
    Private pPenSize As Integer = 2
    Private pPenColor As System.Drawing.Color = System.Drawing.Color.FromArgb(180, 180, 180)
    Private pDrawVertical As Boolean = True
    Private pDrawHorizontal1 As Boolean = True
    Private pDrawHorizontal2 As Boolean = True
    Public Property DrawVertical() As Boolean
        Get
            Return pDrawVertical
        End Get
        Set(ByVal value As Boolean)
            pDrawVertical = value
        End Set
    End Property
    Public Property DrawHorizontal1() As Boolean
        Get
            Return pDrawHorizontal1
        End Get
        Set(ByVal value As Boolean)
            pDrawHorizontal1 = value
        End Set
    End Property
    Public Property DrawHorizontal2() As Boolean
        Get
            Return pDrawHorizontal2
        End Get
        Set(ByVal value As Boolean)
            pDrawHorizontal2 = value
        End Set
    End Property
    Private Sub controlRelation_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gr As System.Drawing.Graphics
        Dim handle As System.IntPtr = System.IntPtr.Zero
        Dim myPen As System.Drawing.Pen
        Dim w As Integer = Me.Width
        Dim h As Integer = Me.Height
        myPen = New Pen(pPenColor, pPenSize)
        handle = Me.Handle
        gr = Graphics.FromHwnd(handle)
        If pDrawVertical Then
            ' The line is inset by the pen size, so with pen 2 and height 30 it runs from (2,0) to
            ' (2,28).
            gr.DrawLine(myPen, 0 + pPenSize, 0, 0 + pPenSize, h - pPenSize)
        End If
        If pDrawHorizontal1 Then
            ' Starting one pixel left of the vertical line lets the two lines meet, so with pen 2
            ' and height 30 it runs from (1,28) to (width,28).
            gr.DrawLine(myPen, 0 + pPenSize - 1, h - pPenSize, w, h - pPenSize)
        End If
        If pDrawHorizontal2 Then
            ' With pen 2 this line sits at y=1.
            gr.DrawLine(myPen, 0 + pPenSize - 1, 0 + pPenSize - 1, w, 0 + pPenSize - 1)
        End If
        myPen.Dispose()
        gr.Dispose()
    End Sub
End Class
