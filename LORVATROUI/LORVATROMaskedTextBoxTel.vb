''' <summary>
''' Wraps an inner masked TextBox in a rounded background that is painted by hand and recoloured on
''' focus changes. Entering the TextBox sets Active, which paints the active colour and saves it in
''' pColor through the Color property. Leaving the TextBox runs UnActive, which saves and paints the
''' inactive colour. OnPaint and the Color setter repaint through DrawElipse from pColor and pRatio,
''' so the last stored colour persists. Caption passes the TextBox text through unchanged, and the
''' control's Text is mirrored into the TextBox.
''' </summary>
Public Class LORVATROMaskedTextBoxTel


    Private pUseResolution As Boolean
    Private pRectangle As Boolean
    Private pActive As Boolean = False
    Private pBorderStyle As BorderStyle
    ''' <summary>
    ''' Sets the corner circle diameter as a percent of the control height. Converting it to
    ''' DrawElipse's Byte parameter throws OverflowException outside 0–255.
    ''' </summary>
    Private pRatio As Integer = 50
    Private pChar As Char
    Private pColor As Color = Color.White
    ''' <summary>
    ''' Sets the inner TextBox side margin as a percent of the control width, used twice in Load.
    ''' </summary>
    Private paT As Integer = 7
    Private pCanBeBlank As Boolean = True
    Private pIsEmail As Boolean = False

    ''' <summary>
    ''' The sender is always Nothing, because OnTextChanged raises the event that way.
    ''' </summary>
    Public Event OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As EventArgs)
    Public Sub New()
        Me.InitializeComponent()
        Me.BackColor = EPOcolors.backColorControls
    End Sub

    Public Property Color() As System.Drawing.Color
        Get
            Return pColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            pColor = value
            TextBox.BackColor = pColor
            ' OnPaint treats a Nothing argument as a request to redraw only the background.
            Me.OnPaint(Nothing)
        End Set
    End Property
    ''' <summary>
    ''' Draws a rounded box directly on the window handle: corner circles of diameter radio joined
    ''' by three filling rectangles. Example: Height 30, Width 120 and ratio 50 give radio 15, maxX
    ''' 105 and maxY 15. The circles sit at x 0 or 104 and y 0 or 14. A nonzero depression shrinks
    ''' every shape inward by that many pixels.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0) ' depression=1 no escape
        ' Create graphics object with which to draw on screen.
        Dim ha As New IntPtr
        Dim g As Graphics
        Dim b As New SolidBrush(myColor)

        'Draw box

        Dim radio As Double = Me.Height * ratio / 100
        Dim maxX As Double = Me.Width - radio
        Dim maxY As Double = Me.Height - radio
        Dim d As Double = depression


        ha = Me.Handle
        g = Graphics.FromHwnd(ha)

        Dim r As New Rectangle(0 + d, 0 + d, radio, radio)
        g.FillPie(b, r, 0, 360)
        Dim r2 As New Rectangle(maxX - d - 1, 0 + d, radio, radio)
        g.FillPie(b, r2, 0, 360)
        Dim r3 As New Rectangle(0 + d, maxY - d - 1, radio, radio)
        g.FillPie(b, r3, 0, 360)
        Dim r4 As New Rectangle(maxX - d - 1, maxY - d - 1, radio, radio)
        g.FillPie(b, r4, 0, 360)


        ' For the example, r5 is (0,7.5→8,120,15), r6 is (8,0,105,8) and r7 is (8,22,105,8). Each
        ' Double is rounded half to even into the Integer arguments.
        Dim r5 As New Rectangle(0 + d, radio / 2 + d, maxX + radio - 2 * d, maxY - 2 * d)
        g.FillRectangle(b, r5)
        Dim r6 As New Rectangle(radio / 2 + d, 0 + d, maxX - 2 * d, radio / 2)
        g.FillRectangle(b, r6)
        Dim r7 As New Rectangle(radio / 2 + d, maxY + radio / 2 - d, maxX - 2 * d, radio / 2)
        g.FillRectangle(b, r7)

        g.Dispose()
        b.Dispose()
        ' Matches the inner TextBox colour to the painted background.
        TextBox.BackColor = myColor
    End Sub

    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(ByVal value As Integer)
            ' Only stores the value; nothing is redrawn until the next OnPaint or colour change.
            pRatio = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If e IsNot Nothing Then MyBase.OnPaint(e)
        DrawElipse(pColor, pRatio, 0)
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Enter
        Me.Active = True
    End Sub

    Public Property Active() As Boolean
        Get
            Return pActive
        End Get
        Set(ByVal value As Boolean)
            pActive = value
            ' The setter acts only for True, and never in the designer; False is just recorded,
            ' and UnActive handles the inactive look.
            If Not Me.DesignMode And pActive Then
                TextBox.BackColor = EPOcolors.background(EPOcolors.enm.active)
                Me.DrawElipse(EPOcolors.background(EPOcolors.enm.active), pRatio, 0)
                ' Using the Color setter stores the active colour in pColor, so repaints keep it.
                Me.Color = EPOcolors.background(EPOcolors.enm.active)
            End If
        End Set
    End Property


    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Leave
        Me.UnActive()
    End Sub

    Private Sub UnActive()
        If Not Me.DesignMode Then
            ' pColor takes the inactive colour here, so the next OnPaint redraws in that colour.
            pActive = False
            pColor = EPOcolors.background(EPOcolors.enm.unactive)
            TextBox.BackColor = EPOcolors.background(EPOcolors.enm.unactive)
            Me.DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), pRatio, 0)
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)

        ' Mirrors the control's Text into the inner TextBox, then notifies listeners before the
        ' base handlers.
        TextBox.Text = Me.Text
        RaiseEvent OnTextChangedLORVATRO(Nothing, e)
        MyBase.OnTextChanged(e)
    End Sub

    Private Sub LORVATROMaskedTextBoxTel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox.Text = Me.Text
        TextBox.BackColor = pColor
        Dim rect As New Point
        ' Example: Width 200 and paT 7 give X 14 and width 200 − 28 = 172. Height 30 with a
        ' TextBox height of 20 gives Y 5, which centres the box.
        rect.X = Math.Round(Me.Width * paT / 100, 0)
        rect.Y = Math.Round(Me.Height / 2 - TextBox.Height / 2, 0)
        TextBox.Location = rect
        TextBox.Width = Math.Round(Me.Width - 2 * paT / 100 * Me.Width)
    End Sub

    Public Property PasswordChar() As Char
        Get
            Return pChar
        End Get
        Set(ByVal value As Char)
            pChar = value
            TextBox.PasswordChar = pChar
        End Set
    End Property

    Public Property TextAling() As HorizontalAlignment
        Get
            Return TextBox.TextAlign

        End Get
        Set(ByVal e As HorizontalAlignment)
            TextBox.TextAlign = e
        End Set
    End Property
    Public Property Caption() As String ' variabile que afecteaza partea vizibila a controlului
        Get
            ' Returns and stores the TextBox text as it is, with no trimming and no default for a
            ' blank box.
            Return TextBox.Text
        End Get
        Set(ByVal e As String)
            TextBox.Text = e
        End Set
    End Property

    Private Sub TextBox_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles TextBox.MaskInputRejected

    End Sub
End Class
