''' <summary>
''' Wraps a masked text box in a user control that paints a rounded, pill-shaped background behind
''' it and recolours it as focus comes and goes. Painting goes through DrawElipse, called from
''' OnPaint, from the Active setter on Enter and from UnActive on Leave, all sharing pColor and
''' pRatio. The Load handler sizes and centres the inner box once from paT. Text set on the control
''' is copied into the box before OnTextChangedLORVATRO is raised.
''' </summary>
Public Class LORVATROMaskedTime

#Region " Variables Locales "

    Private pUseResolution As Boolean
    Private pRectangle As Boolean
    Private pActive As Boolean = False
    Private pBorderStyle As BorderStyle
    ''' <summary>
    ''' Corner circle diameter as a percentage of control height; DrawElipse takes it as a Byte, so
    ''' values outside 0 to 255 throw an OverflowException when painted.
    ''' </summary>
    Private pRatio As Integer = 50
    Private pChar As Char
    Private pColor As Color = Color.White
    ''' <summary>
    ''' Left and right margin of the inner box as a percentage of control width, read only by the
    ''' Load handler.
    ''' </summary>
    Private paT As Integer = 7
    Private pCanBeBlank As Boolean = True
    Private pIsEmail As Boolean = False

#End Region

#Region " Eventos "
    Public Shadows Event OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.BackColor = EPOcolors.backColorControls
    End Sub

    Public Property Color() As Color
        Get
            Return pColor
        End Get
        Set(ByVal Value As Color)
            pColor = Value
            TextBox.BackColor = pColor
            ' OnPaint skips the base call for Nothing, so passing Nothing repaints at once with
            ' the new colour.
            Me.OnPaint(Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Paints a rounded rectangle straight onto the window: four circles of diameter
    ''' Height*ratio/100 at the corners, a full-width band between their centres, and top and bottom
    ''' strips between the circles. For Height 20, Width 100 and ratio 50 the diameter is 10, the
    ''' circles sit at x 0 and 89 and y 0 and 9, and the band spans y 5 to 15. Since this draws
    ''' outside the paint cycle, OnPaint must call it again after each repaint.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, _
                            Optional ByVal ratio As Byte = 90, _
                            Optional ByVal depression As Byte = 0)

        Dim ptElipse As Double
        Dim ptHandle As IntPtr
        Dim myBrush As New SolidBrush(myColor)
        Dim myDiametro As Double = Me.Height * ratio / 100

        Dim ancho As Double = Me.Width - myDiametro
        Dim alto As Double = Me.Height - myDiametro
        ptElipse = depression

        ptHandle = Me.Handle
        Dim graphicObj As Graphics = Graphics.FromHwnd(ptHandle)
        Dim rectangulo1 As Rectangle = New Rectangle(0 + ptElipse, 0 + ptElipse, myDiametro, myDiametro)
        graphicObj.FillPie(myBrush, rectangulo1, 0, 360)
        Dim rectangulo2 As Rectangle = New Rectangle(ancho - ptElipse - 1, 0 + ptElipse, myDiametro, myDiametro)
        graphicObj.FillPie(myBrush, rectangulo2, 0, 360)
        Dim rectangulo3 As Rectangle = New Rectangle(0 + ptElipse, alto - ptElipse - 1, myDiametro, myDiametro)
        graphicObj.FillPie(myBrush, rectangulo3, 0, 360)
        Dim rectangulo4 As Rectangle = New Rectangle(ancho - ptElipse - 1, alto - ptElipse - 1, myDiametro, myDiametro)
        graphicObj.FillPie(myBrush, rectangulo4, 0, 360)
        Dim rectangulo5 As Rectangle = New Rectangle(0 + ptElipse, myDiametro / 2 + ptElipse, ancho + myDiametro - 2 * ptElipse, alto - 2 * ptElipse)
        graphicObj.FillRectangle(myBrush, rectangulo5)
        Dim rectangulo6 As Rectangle = New Rectangle(myDiametro / 2 + ptElipse, 0 + ptElipse, ancho - 2 * ptElipse, myDiametro / 2)
        graphicObj.FillRectangle(myBrush, rectangulo6)
        Dim rectangulo7 As Rectangle = New Rectangle(myDiametro / 2 + ptElipse, alto + myDiametro / 2 - ptElipse, ancho - 2 * ptElipse, myDiametro / 2)
        graphicObj.FillRectangle(myBrush, rectangulo7)
        TextBox.BackColor = myColor
        graphicObj.Dispose()
        myBrush.Dispose()
    End Sub

    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(ByVal Value As Integer)
            ' Only stores the value; the new shape shows at the next paint.
            pRatio = Value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If e IsNot Nothing Then MyBase.OnPaint(e)
        Call DrawElipse(pColor, pRatio, 0)
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Enter
        Me.Active = True
    End Sub
    Public Property Active() As Boolean
        Get
            Return pActive
        End Get
        Set(ByVal Value As Boolean)
            pActive = Value
            ' Only true changes anything visible; false is stored without repainting, and leaving
            ' the box resets colours through UnActive instead.
            If Not Me.DesignMode And pActive = True Then
                Me.TextBox.BackColor = EPOcolors.background(EPOcolors.enm.active)
                'esto dibuja la elipse
                Call DrawElipse(EPOcolors.background(EPOcolors.enm.active), pRatio, 0)
                ' Going through Color keeps pColor in step, so later repaints keep the active
                ' colour, and it repaints at once.
                Me.Color = EPOcolors.background(EPOcolors.enm.active)
            End If
        End Set
    End Property

    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Leave
        Call UnActive()
    End Sub

    Private Sub UnActive()
        If Not Me.DesignMode Then
            pActive = False
            ' Set on the field rather than through Color, so only the single DrawElipse below
            ' repaints.
            pColor = EPOcolors.background(EPOcolors.enm.unactive)
            Me.TextBox.BackColor = EPOcolors.background(EPOcolors.enm.unactive)
            Call DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), pRatio, 0)
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        ' Caption writes the box directly and does not update Text, so the two can differ.
        TextBox.Text = Me.Text
        ' Handlers receive Nothing as sender.
        RaiseEvent OnTextChangedLORVATRO(Nothing, e)
        MyBase.OnTextChanged(e)
    End Sub

    Private Sub LORVATROMaskedTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox.Text = Me.Text
        TextBox.BackColor = pColor
        Dim myDimension As New Point
        myDimension.X = System.Math.Round(Me.Width * paT / 100, 0)
        myDimension.Y = System.Math.Round((Me.Height / 2) - (TextBox.Height / 2), 0)
        TextBox.Location = myDimension
        ' For Width 200 and paT 7 the box starts at x 14 and is 172 wide, leaving equal 14-pixel
        ' margins; this runs only at Load, so later resizes keep the old layout.
        TextBox.Width = Me.Width - (((2 * paT) / 100) * Me.Width)
    End Sub

    Public Property PasswordChar() As Char
        Get
            Return pChar
        End Get
        Set(ByVal Value As Char)
            pChar = Value
            TextBox.PasswordChar = pChar
        End Set
    End Property

    Public Property TextAling() As HorizontalAlignment
        Get
            Return TextBox.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            TextBox.TextAlign = Value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return TextBox.Text
        End Get
        Set(ByVal Value As String)
            TextBox.Text = Value
        End Set
    End Property

    Private Sub TextBox_MaskInputRejected(ByVal sender As Object, ByVal e As MaskInputRejectedEventArgs) Handles TextBox.MaskInputRejected
    End Sub
End Class
