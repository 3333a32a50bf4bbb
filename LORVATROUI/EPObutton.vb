' Draws a rounded button face directly onto the control's window handle, with Label1 on top for
' the caption and image. OnPaint, OnMouseUp and DrawRectangle paint the shape in two passes: first
' a border color, then the fill color inset by one pixel. Each then syncs the colors of Label1 and
' the control. Mouse down and up shift Label1 one pixel and back, and clicks on the label or the
' control raise myClick. Hovering arms Timer1, whose tick opens frmInfo with the Info text near
' the control. Timer2 or leaving with the pointer closes it, and the bCanOpen and bIsOpened flags
' keep it to one window.
Imports LORVATRO.UI.EPOcolors

'Control for Buttons
Public Class EPObutton

    ' Define a custom event.
    Public Event myClick As myClickEventHandler

    Private pCaption As String
    Private pCaptionBoolean As Boolean = True
    ''' <summary>
    ''' Side margin of Label1 as a percentage of the control width, applied in the Load handler.
    ''' </summary>
    Private pAT As Integer = 10
    ''' <summary>
    ''' Diameter of the corner circles as a percentage of the control height, handed to DrawElipse
    ''' as its Byte ratio.
    ''' </summary>
    Private pRatio As Integer = 25
    Private pFlatStyle As FlatStyle
    Private pUseResolution As Boolean
    Private pRectangle As Boolean
    Private pInfo As String = Nothing
    ''' <summary>
    ''' Fill color of the face; pColor2 is drawn first without inset, so only its outer pixel ring
    ''' stays visible as a border.
    ''' </summary>
    Private pColor As Color = EPOcolors.backColorControls
    Private pColor2 As Color = EPOcolors.backColorControlsDark
    Private pMouse As Point
    Private pUseRectangle As Boolean = True
    Private pUseBackColorSame As Boolean = False
    ''' <summary>
    ''' Background seen outside the rounded corners when UseBackColorSame is False.
    ''' </summary>
    Private pColorBack As Color = Color.FromArgb(215, 215, 215)
    Private pTextAling As ContentAlignment = ContentAlignment.MiddleCenter
    Private pImageAling As ContentAlignment = ContentAlignment.MiddleCenter
    ''' <summary>
    ''' bCanOpen is set on mouse enter and cleared on leave or click, so a pending Timer1 tick after
    ''' either does not open frmInfo.
    ''' </summary>
    Private bIsOpened As Boolean = False
    Private frmInfo As frmInfo
    Private pToolTip As String
    Private bCanOpen As Boolean = False

    Public Sub New()

        ' Llamada necesaria para el Diseñador
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Label1.BackColor = pColor
        ' The caption starts as whatever Name the control has at this point, and Label1 starts in
        ' the fill color.
        Caption = Me.Name

    End Sub

    '----------------------------
    'DIRECT Property
    '----------------------------
    Public Property TextAling() As ContentAlignment
        Get
            Return pTextAling
        End Get
        Set(ByVal value As ContentAlignment)
            pTextAling = value
            Label1.TextAlign = value
        End Set
    End Property
    Public Property ImageAlingMy() As ContentAlignment
        Get
            Return pImageAling
        End Get
        Set(ByVal value As ContentAlignment)
            pImageAling = value
            Label1.ImageAlign = value
        End Set
    End Property
    Public Property ToolTipText As String
        Get
            Return pToolTip
        End Get
        Set(value As String)
            pToolTip = value
            ' The tooltip is attached to Label1 only, not to the control's own surface.
            ToolTip1.SetToolTip(Label1, pToolTip)
        End Set
    End Property
    Public Property UseBackColorSame As Boolean
        Get
            Return pUseBackColorSame
        End Get
        Set(value As Boolean)
            pUseBackColorSame = value
        End Set
    End Property
    Public Property Color As Color
        Get
            Return pColor
        End Get
        Set(ByVal value As Color)
            pColor = value
            ' BackColor follows only if UseBackColorSame is already True; OnPaint reapplies the
            ' rule on every paint anyway.
            If pUseBackColorSame Then Me.BackColor = value
        End Set
    End Property
    Public Property UseRectangle As Boolean
        Get
            Return pUseRectangle
        End Get
        Set(value As Boolean)
            pUseRectangle = value
        End Set
    End Property
    ''' <summary>
    ''' Paints a rounded rectangle from four circles and three rectangles. Worked example: Width
    ''' 100, Height 30, ratio 25 gives myCirc = CInt(7.5) = 8, so 92 and 22 are left over. The
    ''' circles sit at x 0 or 91 and y 0 or 21, the middle band covers y 4 to 26, and the top and
    ''' bottom bands are 4 high. A depression of 1 shrinks every piece by one pixel per side.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0)
        Dim myBrush As New SolidBrush(myColor)
        Dim myHandle As IntPtr = Nothing
        ' Drawing before the window exists would create it too early (under Mono, outside its form).
        If Not Me.IsHandleCreated Then myBrush.Dispose() : Exit Sub
        'Diameter of the corner circles.
        Dim myCirc As Double = CInt((Me.Height * ratio) / 100)
        'Width of the control minus the diameter of the circles.
        Dim myBaseEllipseSizeY As Double = Me.Width - myCirc
        'Height of the control minus the diameter of the circles.
        Dim myBaseRectangleSizeY As Double = Me.Height - myCirc
        Dim p2 As Double = depression
        myHandle = Me.Handle
        Dim myNewGraphics As Graphics = System.Drawing.Graphics.FromHwnd(myHandle)

        ' A tiny height or a ratio of 0 rounds the diameter to 0, and the method then draws
        ' nothing.
        If myCirc = 0 Then myNewGraphics.Dispose() : myBrush.Dispose() : Exit Sub

        'Upper left circle. The depression moves every shape inwards.
        Dim myEllipse2 As New Rectangle(0 + p2, 0 + p2, myCirc, myCirc)
        myNewGraphics.FillPie(myBrush, myEllipse2, 0, 360)

        'Upper right circle.
        Dim myEllipse As New Rectangle(myBaseEllipseSizeY - p2 - 1, 0 + p2, myCirc, myCirc)
        myNewGraphics.FillPie(myBrush, myEllipse, 0, 360)

        'Lower left circle.
        Dim myEllipse3 As New Rectangle(0 + p2, myBaseRectangleSizeY - p2 - 1, myCirc, myCirc)
        myNewGraphics.FillPie(myBrush, myEllipse3, 0, 360)

        'Lower right circle.
        Dim myEllipse4 As New Rectangle(myBaseEllipseSizeY - p2 - 1, myBaseRectangleSizeY - p2 - 1, myCirc, myCirc)
        myNewGraphics.FillPie(myBrush, myEllipse4, 0, 360)

        'Middle rectangle over the whole width, between the centers of the upper and lower circles.
        Dim myRectangle2 As New Rectangle(0 + p2, myCirc / 2 + p2, myBaseEllipseSizeY + myCirc - 2 * p2, myBaseRectangleSizeY - 2 * p2)
        myNewGraphics.FillRectangle(myBrush, myRectangle2)

        'Upper rectangle between the two upper circles. Its height is the radius of the circles.
        Dim myRectangle1 As New Rectangle(myCirc / 2 + p2, 0 + p2, myBaseEllipseSizeY - 2 * p2, myCirc / 2)
        myNewGraphics.FillRectangle(myBrush, myRectangle1)

        'Lower rectangle between the two lower circles. Its height is also the radius of the circles.
        Dim myRectangle3 As New Rectangle(myCirc / 2 + p2, myBaseRectangleSizeY + myCirc / 2 - p2, myBaseEllipseSizeY - 2 * p2, myCirc / 2)
        myNewGraphics.FillRectangle(myBrush, myRectangle3)
        myBrush.Dispose()
        myNewGraphics.Dispose()
    End Sub
    Public Property ColorBack As Color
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
    Public Property useResolution() As Boolean
        Get
            Return pUseResolution
        End Get
        Set(ByVal value As Boolean)
            pUseResolution = value
        End Set
    End Property
    ''' <summary>
    ''' Undoes a display scale factor at run time only. With resolution 1.25, a width of 125 becomes
    ''' 100, X 250 becomes 200 and a 10-point font becomes 8 point, while Y is kept.
    ''' </summary>
    Private Sub onChangeResolutionCons(ByVal resolution As Double)
        If pUseResolution And Not Me.DesignMode Then
            Dim punto As New Point

            'Return the original font size name Custom %
            Me.Width /= resolution

            punto.X = Me.Location.X / resolution
            punto.Y = Me.Location.Y

            ' The new font is always Regular, so any bold or italic style of the old font is
            ' dropped.
            Me.Font = New System.Drawing.Font(Me.Font.Name, _
            Me.Font.Size / resolution, FontStyle.Regular, _
            GraphicsUnit.Point, CType(238, Byte))

            Me.Location = punto
        End If
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' The border pass must come before the inset fill pass; in the other order the fill would
        ' be covered completely.
        If pUseRectangle Then DrawElipse(pColor2, pRatio)

        DrawElipse(pColor, pRatio, 1)
        Label1.BackColor = pColor

        ' Switches between pColor and pColorBack on each paint, so the corners blend into the face
        ' or show the separate background.
        If pUseBackColorSame Then
            Me.BackColor = pColor
        Else
            Me.BackColor = pColorBack
        End If
    End Sub
    '----------------------------
    'DIRECT Eventos
    '----------------------------
    ' Declara un delegado de myClick.
    Delegate Sub myClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property Caption() As String
        Get
            Return pCaption
        End Get
        Set(ByVal value As String)
            pCaption = value
            Label1.Text = pCaption
        End Set
    End Property
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Moves the label one pixel down and right for a pressed look; OnMouseUp moves it back, so
        ' the two calls must stay paired.
        Dim p As Point = Label1.Location
        p.X += 1
        p.Y += 1
        Label1.Location = p
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim p As Point = Label1.Location
        p.X -= 1
        p.Y -= 1
        Label1.Location = p
        Try
            ' On release the border is drawn in the darker backColorControlsDarkPlus, not pColor2,
            ' until the next OnPaint restores pColor2.
            If pUseRectangle Then DrawElipse(EPOcolors.backColorControlsDarkPlus, pRatio)

            DrawElipse(pColor, pRatio, 1)
            Label1.BackColor = pColor
            If pUseBackColorSame Then
                Me.BackColor = pColor
            End If
        Catch ex As Exception
            ' Drawing errors on release are written to debug output only, so a failed redraw never
            ' breaks the click.
            Debug.WriteLine(Err.Description)
        End Try

    End Sub
    Private Sub Label1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        Me.OnMouseDown(e)
    End Sub
    Private Sub Label1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseUp
        OnMouseUp(e)
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Clearing bCanOpen before raising the event stops a pending Timer1 tick from opening the
        ' info window after a click. The sender passed on is the label, not the control.
        bCanOpen = False
        RaiseEvent myClick(sender, e)
    End Sub
    Private Sub EPObutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        bCanOpen = False
        RaiseEvent myClick(sender, e)
    End Sub
    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        ' This forwards to the empty OnMouseMove override below, so pointer movement over the
        ' label has no effect.
        Me.OnMouseMove(e)
    End Sub
    Public Property RectangleTextBox As Boolean
        Get
            Return pRectangle
        End Get
        Set(ByVal value As Boolean)
            pRectangle = value
            ' Drawn at once on set, but the next OnPaint decides the border from UseRectangle, not
            ' from this value.
            Me.DrawRectangle(pRectangle)
        End Set
    End Property
    ''' <summary>
    ''' With True the darker border is always drawn; with False a pColor2 border is drawn only if
    ''' RectangleTextBox is set.
    ''' </summary>
    Public Sub DrawRectangle(ByVal draw As Boolean)
        If draw Then
            DrawElipse(EPOcolors.backColorControlsDarkPlus, pRatio)

            DrawElipse(pColor, pRatio, 1)
        Else

            If pRectangle Then DrawElipse(pColor2, pRatio)


            DrawElipse(pColor, pRatio, 1)
        End If
        Label1.BackColor = pColor
        If pUseBackColorSame Then Me.BackColor = pColor
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Public Property FlatStyle() As FlatStyle
        Get
        End Get
        Set(ByVal value As FlatStyle)
        End Set
    End Property
    Public Property Image() As Image
        Get
            Return Label1.Image
        End Get
        Set(ByVal value As Image)
            Label1.Image = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes Label1 directly and leaves pImageAling unchanged.
    ''' </summary>
    Public Overloads Property ImageAlign() As ContentAlignment
        Get
            Return Label1.ImageAlign
        End Get
        Set(ByVal value As ContentAlignment)
            Label1.ImageAlign = value
        End Set
    End Property
    '----------------------------
    'DIRECT Propiedades
    '----------------------------
    Public Property Info() As String
        Get
            Return pInfo
        End Get
        Set(ByVal value As String)
            pInfo = value
        End Set
    End Property
    Private Sub EPObutton_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As New Point
        ' Centers the label vertically and leaves pAT percent free on each side. Width 200, Height
        ' 40 and a label 20 high give X 20, Y 10 and width 160.
        p.X = System.Math.Round(Me.Width * pAT / 100, 0)
        p.Y = System.Math.Round(Me.Height / 2 - Label1.Height / 2, 0)
        Label1.Location = p
        Label1.Width = Me.Width - 2 * pAT / 100 * Me.Width
    End Sub
    Private Sub FindLocation(ByRef x As Integer, ByRef y As Integer)
        ' Late-bound walk up the parent chain that adds every ancestor's Location, including the
        ' top form's screen position; borders and title bars are not counted.
        Dim a As Object = Me.Parent
        Do While a IsNot Nothing
            x += a.Location.X
            y += a.Location.Y
            a = a.Parent
        Loop
    End Sub
    Private Sub MoveWindow()
        Dim x As Integer = 0
        Dim y As Integer = 0
        ' Without Info text the hover window never opens, and Timer1 then keeps ticking until the
        ' pointer leaves.
        If pInfo Is Nothing OrElse pInfo.Length <= 0 Then Return
        If Not bIsOpened And bCanOpen Then

            frmInfo = New frmInfo
            With frmInfo
                .StartPosition = FormStartPosition.Manual
            End With
            FindLocation(x, y)

            ' Ancestor offsets (100, 200), control at (30, 40) with height 30 and a new frmInfo 60
            ' high give the window position (140, 280).
            pMouse.X = x + Location.X + 10
            pMouse.Y = y + Location.Y + Height - 50 + frmInfo.Height
            frmInfo.Info = pInfo
            bIsOpened = True
            frmInfo.Location = pMouse
            frmInfo.Show()
            bIsOpened = True
            ' Timer1 is stopped so the window opens once per hover, and Timer2 then closes it on
            ' its first tick.
            Timer1.Enabled = False
            Timer1.Stop()
            Timer2.Enabled = True
        End If
    End Sub
    Private Sub CloseWindow()
        ' Stops both timers and clears bCanOpen, so no open is left pending after a close.
        bCanOpen = False
        If bIsOpened Then
            frmInfo.Close()
            bIsOpened = False
        End If
        Timer2.Enabled = False
        Timer1.Enabled = False
        Timer1.Stop()
        Timer2.Stop()
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        CloseWindow()
    End Sub
    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        bCanOpen = False
        ' Moving onto the label counts as leaving the control in Windows Forms; Label1_MouseEnter
        ' then arms Timer1 again.
        CloseWindow()
    End Sub
    Private Sub EPObutton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        bCanOpen = False
        CloseWindow()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        MoveWindow()
    End Sub
    Private Sub EPObutton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        ' Only arms Timer1; the window opens on its next tick if bCanOpen is still True.
        bCanOpen = True
        Timer1.Enabled = True
    End Sub
    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        EPObutton_MouseEnter(sender, e)
    End Sub
    Private Sub EPObutton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        OnMouseDown(e)
    End Sub
    Private Sub EPObutton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        OnMouseUp(e)
    End Sub
    Private Sub EPObutton_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Same as the click handlers: it blocks the info window and raises myClick with the given
        ' sender.
        bCanOpen = False
        RaiseEvent myClick(sender, e)

    End Sub
End Class
