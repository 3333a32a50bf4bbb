' A user control that lays a borderless MaskedTextBox (TextBox) over a rounded backdrop painted in
' its current colour, and recolours both when the inner box gains or loses focus. Enter sets
' Active, which paints in the active colour and stores it through Color. Leave calls UnActive,
' which stores and paints the unactive colour. Text flows one way into the inner box, on Load and
' on each text change, while Caption reads and writes only the inner box. Load places and sizes
' the inner box from paT, a percentage inset of the control width.
Imports LORVATRO.UI.EPOcolors
Imports System.Drawing.Drawing2D

Partial Public Class LORVATROMaskedTextBoxRC
  Inherits System.Windows.Forms.UserControl


    Dim pUseResolution As Boolean
    Dim pRectangle As Boolean
    Dim pActive As Boolean = False
    Dim pBorderStyle As System.Windows.Forms.BorderStyle
    ''' <summary>
    ''' Corner circle diameter as a percentage of the control height.
    ''' </summary>
    Dim pRatio As Integer = 50
    Dim pChar As Char
    Dim pColor As Color = Color.White

    ''' <summary>
    ''' Percentage of the control width left empty on each side of the inner box.
    ''' </summary>
    Dim paT As Integer = 7
    Dim pCanBeBlank As Boolean = True

    Dim pIsEmail As Boolean = False

    Public Event OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.BackColor = EPOcolors.backColorControls
    End Sub

#Region "properties"

    Property Color() As Color
        Set(ByVal value As Color)
            pColor = value
            TextBox.BackColor = pColor
            ' Repaints at once. OnPaint skips the base call for Nothing, so Nothing is accepted.
            OnPaint(Nothing)
        End Set
        Get
            Return pColor
        End Get
    End Property

    ''' <summary>
    ''' Here depression is in pixels, not a percentage, and the right and bottom circles move one
    ''' pixel in. Example with width 112, height 20 and ratio 50: circleSize is 10, xIn 102 and yIn
    ''' 10. The right circles start at x 101 and end at 111, the last client column. rel is x 0, y
    ''' 5, 112 by 10, and rel3 starts at y 15. The inner box also takes myColor, so it blends with
    ''' the backdrop.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0)
        Dim circleSize As Double
        Dim hWnd As New System.IntPtr
        Dim brush As New SolidBrush(myColor)
        Dim depressionPixels, xIn, yIn As Double


        circleSize = (Me.Height * ratio) / 100

        xIn = Me.Width - circleSize
        yIn = Me.Height - circleSize
        depressionPixels = depression

        hWnd = Handle
        Dim g As Graphics = Graphics.FromHwnd(hWnd)
        Dim r As New Rectangle(0.0 + depressionPixels, 0.0 + depressionPixels, circleSize, circleSize)
        g.FillPie(brush, r, 0.0F, 360.0F)
        Dim r2 As New Rectangle((xIn) - depressionPixels - 1, 0 + depressionPixels, circleSize, circleSize)
        g.FillPie(brush, r2, 0.0F, 360.0F)

        Dim r3 As New Rectangle(0.0 + depressionPixels, yIn - depressionPixels - 1, circleSize, circleSize)
        g.FillPie(brush, r3, 0.0F, 360.0F)
        Dim r4 As New Rectangle(xIn - depressionPixels - 1, yIn - depressionPixels - 1, circleSize, circleSize)
        g.FillPie(brush, r4, 0.0F, 360.0F)

        Dim rel As New Rectangle(0.0 + depressionPixels, (circleSize / 2) + depressionPixels, xIn + circleSize - (2 * depressionPixels), yIn - (2 * depressionPixels))
        g.FillRectangle(brush, rel)

        Dim rel2 As New Rectangle((circleSize / 2) + depressionPixels, 0.0 + depressionPixels, xIn - (2 * depressionPixels), circleSize / 2)
        g.FillRectangle(brush, rel2)
        Dim rel3 As New Rectangle((circleSize / 2) + depressionPixels, yIn + ((circleSize / 2) - depressionPixels), xIn - (2 * depressionPixels), circleSize / 2)
        g.FillRectangle(brush, rel3)

        TextBox.BackColor = myColor
        g.Dispose()
        brush.Dispose()
    End Sub

    Property Ratio() As Integer
        Set(ByVal value As Integer)
            pRatio = value
        End Set
        Get
            Return pRatio
        End Get
    End Property


    ''' <summary>
    ''' The base OnPaint raises the Paint event, except when e is Nothing.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If e IsNot Nothing Then MyBase.OnPaint(e)
        ' The backdrop is drawn after the base call, over anything the Paint handlers drew.
        Me.DrawElipse(pColor, pRatio)

    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Enter
        Me.Active = True
    End Sub

    Property Active() As Boolean
        Set(ByVal value As Boolean)
            pActive = value
            ' Only True recolours. Setting False just stores the flag, and the unactive look comes
            ' from UnActive.
            If Not Me.DesignMode And pActive = True Then
                TextBox.BackColor = EPOcolors.background(enm.active)
                DrawElipse(EPOcolors.background(enm.active), pRatio)
                ' Going through Color stores the colour in pColor and repaints once more by way of
                ' OnPaint(Nothing).
                Me.Color = EPOcolors.background(enm.active)
            End If
        End Set
        Get
            Return pActive
        End Get
    End Property

    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Leave
        Me.UnActive()
    End Sub

    ''' <summary>
    ''' Repaints with the unactive colour and stores it in pColor, so later repaints use it.
    ''' </summary>
    Private Sub UnActive()
        ' In the designer nothing changes, not even pActive.
        If Not Me.DesignMode Then
            pActive = False
            pColor = EPOcolors.background(enm.unactive)
            TextBox.BackColor = EPOcolors.background(enm.unactive)
            DrawElipse(EPOcolors.background(enm.unactive), pRatio)
        End If

    End Sub

    ''' <summary>
    ''' Control Text is copied into the inner box. The custom event is raised with Nothing as
    ''' sender, and then TextChanged is raised through the base method.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        ' Edits typed into the inner box are not copied back to Text here.
        TextBox.Text = Me.Text

        RaiseEvent OnTextChangedLORVATRO(Nothing, e)
        MyBase.OnTextChanged(e)


    End Sub

    ''' <summary>
    ''' Position is computed once from the size at load, so later resizing does not move the box.
    ''' With width 112, height 20 and inner height 13: X is round(7.84) = 8, Y is round(3.5) = 4,
    ''' and width 112 - 15.68 = 96.32 is stored as 96.
    ''' </summary>
    Private Sub LORVATROMaskedTextBoxRC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox.Text = Me.Text

        TextBox.BackColor = pColor

        Dim textLocation As New Point

        textLocation.X = Math.Round(Me.Width * paT / 100, 0)
        textLocation.Y = Math.Round(Me.Height / 2 - TextBox.Height / 2, 0)

        TextBox.Location = textLocation
        TextBox.Width = Me.Width - (2 * paT / 100 * Me.Width)
    End Sub

    Property PasswordChar() As Char
        Get
            Return pChar
        End Get
        Set(ByVal Value As Char)
            pChar = Value
            TextBox.PasswordChar = pChar
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the inner box's alignment.
    ''' </summary>
    Property TextAling() As System.Windows.Forms.HorizontalAlignment
        Get
            Return TextBox.TextAlign
        End Get
        Set(ByVal Value As System.Windows.Forms.HorizontalAlignment)
            TextBox.TextAlign = Value
        End Set
    End Property

    Overloads Property Caption() As String
        Get
            Return TextBox.Text
        End Get
        Set(ByVal Value As String)
            ' Reads and writes the inner box directly, without touching Text or raising
            ' OnTextChangedLORVATRO.
            TextBox.Text = Value
        End Set
    End Property


    Private Sub TextBox_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles TextBox.MaskInputRejected

    End Sub

#End Region

End Class
