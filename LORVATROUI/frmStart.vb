' Paints a rounded panel over the client area in the control background colour each time the form
' repaints. OnPaint calls DrawCustomShape, which draws a top band with quarter-circle ends, a body
' rectangle below it, and then the same band shifted down to the bottom edge.
Imports LORVATRO.UI.EPOcolors
Public Class frmStart

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.BackColor = backColorControls

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The band runs from x 30 to Width minus 31 and is 30 pixels tall, so each end arc has a
        ' radius of 30.
        DrawCustomShape(30, 0, Me.Width - 31, 30, backColorControls)
    End Sub


    Private Sub DrawCustomShape(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal mycolor As Color)
        Dim pehandle As IntPtr = New IntPtr()
        Dim g As Graphics
        pehandle = Me.Handle()
        g = Graphics.FromHwnd(pehandle)
        Dim myBrush As SolidBrush = New SolidBrush(mycolor)

        g.FillPie(myBrush, x2 - (y2 - y1), y1 - 1, (y2 - y1) * 2, (y2 - y1) * 2 + 1, 0, -90)
        g.FillRectangle(myBrush, x1, y1, x2 - x1, y2 - y1)
        g.FillPie(myBrush, x1 - (y2 - y1), y1 - 1, (y2 - y1) * 2, (y2 - y1) * 2 + 1, -90, -90)

        g.FillRectangle(myBrush, x1 - 30, y1 + 30, Me.Width, Me.Height - 85)

        ' Moving both y values by Height minus 55 keeps the band height at 30. For example, a
        ' Height of 200 places the band at y 145 to 175.
        y2 = y2 + Me.Height - 55
        y1 = y1 + Me.Height - 55

        g.FillPie(myBrush, x2 - (y2 - y1), y1 - 1 - (y2 - y1), (y2 - y1) * 2, (y2 - y1) * 2 + 1, 0, 90)
        g.FillRectangle(myBrush, x1, y1, x2 - x1, y2 - y1)
        g.FillPie(myBrush, x1 - (y2 - y1), y1 - 1 - (y2 - y1), (y2 - y1) * 2, (y2 - y1) * 2 + 1, 90, 90)
        myBrush.Dispose()
        g.Dispose()

    End Sub

    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = backColorControls
    End Sub
End Class
