' Draws a rounded panel by hand and keeps its background colour in step. Each paint runs
' DrawElipse straight onto the window handle up to twice. The first pass is an optional outer
' frame in a darker colour. The second is a face inset by one pixel, whose band is a vertical
' gradient from ColorStart to ColorStop. BackColor is then set to Color or ColorBack, depending on
' UseBackColorSame. DrawRectangle repeats the two passes outside a paint, so callers can switch
' the frame to a darker highlight.
Imports System.Drawing.Drawing2D


Public Class LORVATROElypse

    Private pCaption As String
    Private pCaptionBoolean As Boolean = True
    Private pAT As Integer = 10
    Private pRatio As Integer = 10
    Private pFlatStyle As FlatStyle
    Private pUseResolution As Boolean
    Private pRectangle As Boolean
    Private pInfo As String = Nothing
    Private f As frmInfo
    Private pColor As Color = Color.FromArgb(200, 200, 200)
    Private pColor2 As Color = EPOcolors.backColorControlsDark
    Private pMouse As Point
    Private pUseRectangle As Boolean = True
    Public Event myClick(ByVal sender As Object, ByVal e As System.EventArgs)


    Private pUseBackColorSame As Boolean = False
    Private pColorBack As Color = Color.FromArgb(215, 215, 215)
    Private pColorStart As Color = Color.Gray
    Private pColorStop As Color = Color.White

    Public Property ColorStart() As Color
        Get
            Return pColorStart
        End Get
        Set(ByVal value As Color)
            pColorStart = value

        End Set
    End Property

    Public Property ColorStop() As Color
        Get
            Return pColorStop
        End Get
        Set(ByVal value As Color)
            pColorStop = value

        End Set
    End Property


    Public Property UseBackColorSame() As Boolean
        Get
            Return pUseBackColorSame
        End Get
        Set(ByVal value As Boolean)
            pUseBackColorSame = value
        End Set
    End Property


    Public Property Color() As Color
        Get
            Return pColor
        End Get
        Set(ByVal value As Color)
            pColor = value
            ' BackColor follows at once here, and OnPaint applies the same rule again on every
            ' paint.
            If pUseBackColorSame Then Me.BackColor = value
        End Set
    End Property




    Public Property UseRectangle() As Boolean
        Get
            Return pUseRectangle
        End Get
        Set(ByVal value As Boolean)
            pUseRectangle = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the shape from four corner circles of diameter eSize, a full-width centre band, and
    ''' thin top and bottom bands between the corners. depression is an inset in pixels on every
    ''' side. Ratio arrives as a Byte, so it must stay within 0 to 255. Worked: Height 40, Width
    ''' 100, ratio 10 gives eSize 4. The outer pass puts circles at x 0 and 95 with centre
    ''' (0,2,100,36); the inset pass moves them to x 1 and 94 with centre (1,3,98,34), which leaves
    ''' a one-pixel ring.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0)

        Dim hnd As IntPtr = Nothing
        hnd = Me.Handle
        ' Draws through a Graphics made from the handle rather than from paint arguments, which is
        ' what lets DrawRectangle call this outside OnPaint.
        Dim g As Graphics = Graphics.FromHwnd(hnd)
        ' Creates a rectangle to bound the ellipse.
        Dim eSize As Double = CInt(Me.Height * ratio / 100)
        ' eSize is already whole through CInt, but the halves used for the bands are rounded again
        ' when passed to Rectangle: eSize 5 gives 2.5, which becomes 2.
        Dim areaExit As Double = Me.Width - eSize
        Dim areaDown As Double = Me.Height - eSize

        Dim depress As Double = depression

        ' If eSize rounds to 0 (e.g. Height 9 at ratio 5 gives 0.45), nothing is drawn, but g is
        ' still disposed below.
        If eSize = 0 Then
        Else
            ' The outer pass (no depression) fills the whole shape in myColor, which stays as
            ' the frame. The inset pass is the face: its top corners and band use the gradient's
            ' start colour and the bottom ones its stop colour, so they meet the ends of the
            ' vertical gradient in the centre.
            Dim colorUp As Color = If(depression = 0, myColor, pColorStart)
            Dim colorBottom As Color = If(depression = 0, myColor, pColorStop)
            Dim brushUp As New SolidBrush(colorUp)
            Dim brushBottom As New SolidBrush(colorBottom)
            ' ███ área 1 ███
            ' top left
            Dim a1 As New Rectangle(0 + depress, 0 + depress, eSize, eSize)
            ' Draws the elipse corners.
            g.FillPie(brushUp, a1, 0, 360)
            ' ███ área 2 ███
            ' top right
            Dim a2 As New Rectangle(areaExit - depress - 1, 0 + depress, eSize, eSize)
            ' Draws the elipse corners.
            g.FillPie(brushUp, a2, 0, 360)
            ' ███ área 3 ███
            ' botton left
            Dim a3 As New Rectangle(0 + depress, areaDown - depress - 1, eSize, eSize)
            ' Draws the elipse corners.
            g.FillPie(brushBottom, a3, 0, 360)
            ' ███ área 4 ███
            ' botton right
            Dim a4 As New Rectangle(areaExit - depress - 1, areaDown - depress - 1, eSize, eSize)
            ' Draws the elipse corners.
            g.FillPie(brushBottom, a4, 0, 360)
            ' ███ área 5 ███
            ' center
            Dim a5 As New Rectangle(0 + depress, eSize / 2 + depress, areaExit + eSize - (2 * depress), areaDown - 2 * depress)
            ' Draws the rectangle center and the bottons.
            Dim Lbrush As New LinearGradientBrush(a5, colorUp, colorBottom, LinearGradientMode.Vertical)
            g.FillRectangle(Lbrush, a5)
            ' ███ área 6 ███
            ' top
            Dim a6 As New Rectangle(eSize / 2 + depress, 0 + depress, areaExit - (2 * depress), eSize / 2)
            ' Draws the rectangle top.
            g.FillRectangle(brushUp, a6)
            ' ███ área 7 ███
            ' botton
            Dim a7 As New Rectangle(eSize / 2 + depress, areaDown + eSize / 2 - depress, areaExit - (2 * depress), eSize / 2)
            ' Draws the rectangle bottom.
            g.FillRectangle(brushBottom, a7)
            Lbrush.Dispose()
            brushUp.Dispose()
            brushBottom.Dispose()

        End If
        g.Dispose()

    End Sub
    Public Property ColorBack() As Color
        Get
            Return pColorBack
        End Get
        Set(ByVal value As Color)
            pColorBack = value
        End Set
    End Property
    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(ByVal value As Integer)
            pRatio = value
        End Set
    End Property
    ''' <summary>
    ''' The frame pass in pColor2 runs only when UseRectangle is set; without it, the inset face's
    ''' one-pixel margin shows the background.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If pUseRectangle Then DrawElipse(pColor2, pRatio)
        DrawElipse(pColor, pRatio, 1)
        ' Assigning a different BackColor invalidates the control and paints it again; on that
        ' second pass the colour already matches, so the control settles.
        If pUseBackColorSame Then
            Me.BackColor = pColor
        Else
            Me.BackColor = pColorBack
        End If


    End Sub
    ''' <summary>
    ''' These overrides don't call MyBase, so MouseDown and MouseUp events are not raised to
    ''' handlers of this control.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Protected Overrides Sub OnMouseUp(e As System.Windows.Forms.MouseEventArgs)
    End Sub

    ''' <summary>
    ''' With draw True, the frame is drawn in a darker colour. With False, the pColor2 frame returns
    ''' only when pRectangle is set, a flag separate from UseRectangle. The next OnPaint replaces
    ''' whatever this method draws.
    ''' </summary>
    Public Sub DrawRectangle(ByVal draw As Boolean)
        If draw Then
            DrawElipse(EPOcolors.backColorControlsDarkPlus, pRatio)
            DrawElipse(pColor, pRatio, 1)
        Else
            If pRectangle Then DrawElipse(pColor2, pRatio)
            DrawElipse(pColor, pRatio, 1)
        End If
        ' Unlike OnPaint, this has no fall-back to ColorBack when UseBackColorSame is off.
        If pUseBackColorSame Then
            Me.BackColor = pColor
        End If
    End Sub
    
    
    Private Sub LORVATROElypse_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
