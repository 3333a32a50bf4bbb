' A user control that wraps ListBox1 and, on every paint, draws a rounded-rectangle backdrop on
' its own surface in the colour held by Color. The backdrop is four corner circles plus three
' rectangles that fill the gaps between them. Setting Color also sets the list's background, so
' list and backdrop match. Ratio sets the corner circle diameter as a percentage of the control
' height.
Imports LORVATRO.UI.EPOcolors
Imports System.Drawing.Drawing2D

Partial Public Class EPOlistbox
    Inherits System.Windows.Forms.UserControl

    Dim pColor As Color = backColorControls
    Dim pRatio As Integer = 40

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

#Region "properties"

    Public Property ItemHeight() As Integer
        Set(ByVal value As Integer)
            ListBox1.ItemHeight = value
        End Set
        Get
            Return ListBox1.ItemHeight
        End Get
    End Property

    Public Property Ratio() As Integer
        Set(ByVal value As Integer)
            pRatio = value
        End Set
        Get
            Return pRatio
        End Get
    End Property

    Public Shadows Property Color() As Color
        Set(ByVal value As Color)
            pColor = value
            ListBox1.BackColor = pColor
        End Set
        Get
            Return pColor
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Ratio goes to a Byte parameter, so it must lie between 0 and 255 to convert.
    ''' </summary>
    Private Sub EPOlistbox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Me.DrawElipse(pColor, pRatio)
    End Sub

    ''' <summary>
    ''' Example with height 50, width 200, ratio 40 and depression 0: circleSize is 20, xIn 180 and
    ''' yIn 30. The circles sit at (0,0), (180,0), (0,30) and (180,30). The rectangle rel is x 0, y
    ''' 10, 200 by 30. rel2 is x 10, y 0, 180 by 10, and rel3 is x 10, y 40, 180 by 10. Together
    ''' they cover 200 by 50 with rounded corners. A non-zero depression insets every piece by that
    ''' percentage of the height.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0)
        Dim circleSize As Double
        Dim hWnd As New System.IntPtr

        Dim brush As New SolidBrush(myColor)
        Dim depressionPixels, xIn, yIn As Double


        circleSize = (Me.Height * ratio) / 100

        xIn = Width - circleSize
        yIn = Height - circleSize
        depressionPixels = (Me.Height * depression) / 100


        ' Drawing goes through a Graphics made from the window handle, not through the paint
        ' arguments, so that Graphics is disposed here.
        hWnd = Handle
        Dim g As Graphics = Graphics.FromHwnd(hWnd)
        Dim r As New Rectangle(0.0 + depressionPixels, 0.0 + depressionPixels, CInt(circleSize), CInt(circleSize))
        g.FillPie(brush, r, 0.0F, 360.0F)
        Dim r2 As New Rectangle((xIn) - depressionPixels, 0 + depressionPixels, CInt(circleSize), CInt(circleSize))
        g.FillPie(brush, r2, 0.0F, 360.0F)

        Dim r3 As New Rectangle(0.0 + depressionPixels, yIn - depressionPixels, CInt(circleSize), CInt(circleSize))
        g.FillPie(brush, r3, 0.0F, 360.0F)
        Dim r4 As New Rectangle(xIn - depressionPixels, yIn - depressionPixels, CInt(circleSize), CInt(circleSize))
        g.FillPie(brush, r4, 0.0F, 360.0F)

        Dim rel As New Rectangle(0.0 + depressionPixels, (circleSize / 2) + depressionPixels, xIn + circleSize - (2 * depressionPixels), yIn - (2 * depressionPixels))
        g.FillRectangle(brush, rel)

        Dim rel2 As New Rectangle((circleSize / 2) + depressionPixels, 0.0 + depressionPixels, xIn - (2 * depressionPixels), circleSize / 2)
        g.FillRectangle(brush, rel2)
        Dim rel3 As New Rectangle((circleSize / 2) + depressionPixels, yIn + ((circleSize / 2) - depressionPixels), xIn - (2 * depressionPixels), circleSize / 2)
        g.FillRectangle(brush, rel3)
        g.Dispose()
        brush.Dispose()
    End Sub
End Class
