#Region " Option & Imports "

Option Explicit On
Imports System.ComponentModel
Imports SCide.TextBuffer
Imports MAIN.VAR


#End Region

''' <summary>
''' UserControl that paints a rounded background in pColor and hosts a borderless TextBox on
''' top; Text is mirrored both ways between the two.
''' </summary>
Public Class EPOtextbox

    Dim pUseResolution As Boolean
    Dim pRectangle As Boolean
    Dim pActive As Boolean = False
    Dim pBorderStyle As BorderStyle
    Dim pRatio As Integer = 50
    Dim pChar As Char
    Dim pColor As Color = Color.White
    Dim paT As Integer = 7
    Dim pCanBeBlank As Boolean = True
    Dim pIsEmail As Boolean = False


    ''' <summary>
    ''' Raised from OnTextChanged before the standard TextChanged event; handlers always
    ''' receive Nothing as sender.
    ''' </summary>
    Public Event OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent, so it replaces the Gray BackColor set by the
        ' designer.
        Me.BackColor = EPOcolors.backColorControls
    End Sub

    Public Property Color() As Color
        Get
            Color = pColor
        End Get
        Set(ByVal Color As Color)
            pColor = Color
            TextBox.BackColor = pColor
            ' OnPaint skips the base call for Nothing, so Nothing is accepted and the shape is
            ' redrawn at once.
            OnPaint(Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Fills four corner circles of diameter ratio% of Height, then three rectangles joining
    ''' them, all inset by depression. Example: Width 112, Height 20, ratio 50 gives myRatio 10,
    ''' rect2 (101,0,10,10) and rect5 (0,5,112,10).
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0)

        Dim myRatio, widthMargin, heightMargin As Double
        Dim rect1 As Rectangle
        Dim rect2 As Rectangle
        Dim rect3 As Rectangle
        Dim rect4 As Rectangle
        Dim rect5 As Rectangle
        Dim rect6 As Rectangle
        Dim rect7 As Rectangle

        Dim myHandle As IntPtr
        myHandle = Nothing

        Dim myBrush As New SolidBrush(myColor)
        ' Double values go into Rectangle through VB rounding, which rounds ties to even.
        ' Example: Height 21, ratio 50 gives 10.5, so the circles are 10 wide.
        myRatio = (Me.Height * ratio) / 100

        'para crear un borde en las esquinas que no sea del mismo color que el de 
        ' interior. creo un margen parar todas las figuras para que se transparente

        widthMargin = Me.Width - myRatio
        heightMargin = Me.Height - myRatio

#Disable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        rect1 = New Rectangle(0 + depression, 0 + depression, myRatio, myRatio)
#Enable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        myHandle = Me.Handle
        Dim myGraphic As Graphics = Graphics.FromHwnd(myHandle)

        myGraphic.FillPie(myBrush, rect1, 0, 360)
#Disable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        ' The -1 keeps the right and bottom circles inside the client area: 101 + 10 ends at
        ' 111 for Width 112.
        rect2 = New Rectangle(widthMargin - depression - 1, 0 + depression, myRatio, myRatio)
#Enable Warning BC42016 ' Conversión tácita de "Double" a "Integer".

        myGraphic.FillPie(myBrush, rect2, 0, 360)
#Disable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        rect3 = New Rectangle(0 + depression, heightMargin - depression - 1, myRatio, myRatio)
#Enable Warning BC42016 ' Conversión tácita de "Double" a "Integer".

        myGraphic.FillPie(myBrush, rect3, 0, 360)
#Disable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        rect4 = New Rectangle(widthMargin - depression - 1, heightMargin - depression - 1, myRatio, myRatio)
#Enable Warning BC42016 ' Conversión tácita de "Double" a "Integer".

        myGraphic.FillPie(myBrush, rect4, 0, 360)
#Disable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        rect5 = New Rectangle(0 + depression, (myRatio / 2) + depression, widthMargin + myRatio - (2 * depression), heightMargin - (2 * depression))
#Enable Warning BC42016 ' Conversión tácita de "Double" a "Integer".

        myGraphic.FillRectangle(myBrush, rect5)
#Disable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        rect6 = New Rectangle((myRatio / 2) + depression, 0 + depression, widthMargin - (2 * depression), myRatio / 2)
#Enable Warning BC42016 ' Conversión tácita de "Double" a "Integer".

        myGraphic.FillRectangle(myBrush, rect6)
#Disable Warning BC42016 ' Conversión tácita de "Double" a "Integer".
        rect7 = New Rectangle((myRatio / 2) + depression, heightMargin + (myRatio / 2) - depression, widthMargin - (2 * depression), myRatio / 2)
#Enable Warning BC42016 ' Conversión tácita de "Double" a "Integer".

        myGraphic.FillRectangle(myBrush, rect7)
        myGraphic.Dispose()
        myBrush.Dispose()

        ' Keeps the text area the same colour as the shape just filled.
        TextBox.BackColor = myColor
    End Sub


    ''' <summary>
    ''' Outline version: quarter arcs at each corner plus four straight edges, drawn with a
    ''' 1-pixel pen.
    ''' </summary>
    Private Sub DrawElipseBlank(ByVal myColor As Color, Optional ByVal ratio As Byte = 90)
        Dim myRatio, widthMargin, heightMargin As Integer
        Dim rect1 As Rectangle
        Dim rect2 As Rectangle
        Dim rect3 As Rectangle
        Dim rect4 As Rectangle
        Dim rect5 As Rectangle

        Dim myHandle As IntPtr
        myHandle = Nothing

        Dim myPen As New Pen(myColor, 1)
        myRatio = CType(Me.Height * ratio / 100, Integer)

        'para crear un borde en las esquinas que no sea del mismo color que el de 
        ' interior. creo un margen parar todas las figuras para que se transparente

        widthMargin = Me.Width - myRatio
        heightMargin = Me.Height - myRatio

        rect1 = New Rectangle(0, 0, myRatio, myRatio)
        myHandle = Me.Handle
        Dim myGraphic As Graphics = Graphics.FromHwnd(myHandle)

        myGraphic.DrawPie(myPen, rect1, 180, 90)
        rect2 = New Rectangle(widthMargin - 1, 0, myRatio, myRatio)

        myGraphic.DrawPie(myPen, rect2, 0, -90)
        rect3 = New Rectangle(0, heightMargin - 1, myRatio, myRatio)

        myGraphic.DrawPie(myPen, rect3, 180, -90)
        rect4 = New Rectangle(widthMargin - 1, heightMargin - 1, myRatio, myRatio)

        myGraphic.DrawPie(myPen, rect4, 0, 90)

        myGraphic.DrawLine(myPen, CType(myRatio / 2, Integer) + 1, 0, widthMargin + CType(myRatio / 2, Integer) - 2, 0)
        myGraphic.DrawLine(myPen, CType(myRatio / 2, Integer) + 1, heightMargin + myRatio - 1, widthMargin + CType(myRatio / 2, Integer) - 1, heightMargin + myRatio - 1)
        myGraphic.DrawLine(myPen, 0, CType(myRatio / 2, Integer), 0, heightMargin + CType(myRatio / 2, Integer))
        myGraphic.DrawLine(myPen, widthMargin + myRatio - 1, CType(myRatio / 2, Integer), widthMargin + myRatio - 1, heightMargin + CType(myRatio / 2, Integer))

    End Sub


    ''' <summary>
    ''' The value is passed on as a Byte, so painting throws OverflowException for values
    ''' outside 0-255. The setter does not repaint.
    ''' </summary>
    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(ByVal Value As Integer)
            pRatio = Value
        End Set
    End Property

    ''' <summary>
    ''' MyBase.OnPaint runs Paint handlers, except when e is Nothing. It always draws pColor,
    ''' whatever pActive is.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        If e IsNot Nothing Then MyBase.OnPaint(e)
        DrawElipse(pColor, CType(pRatio, Byte), 0)
    End Sub

    Private Sub TextBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox.MouseMove
    End Sub
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Enter
    End Sub

    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Leave
    End Sub

    ''' <summary>
    ''' OnTextChangedLORVATRO is raised, then TextChanged through MyBase.OnTextChanged. The two-way
    ''' mirror stops once both texts are equal.
    ''' </summary>
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        TextBox.Text = Me.Text
        RaiseEvent OnTextChangedLORVATRO(Nothing, e)
        MyBase.OnTextChanged(e)
    End Sub

    Public Property RectangleTextBox() As Boolean
        Get
            Return pRectangle
        End Get
        Set(ByVal Value As Boolean)
            pRectangle = Value
            DrawRectangle(pRectangle)
        End Set
    End Property

    Public Sub DrawRectangle(ByVal draw As Boolean)

        ' Both branches draw the same way; only pActive chooses between Color and the active
        ' colour.
        If draw Then
            If Not pActive Then
                DrawElipse(Me.Color, CType(pRatio, Byte), 0)
                TextBox.BackColor = Me.Color
            Else
                DrawElipse(EPOcolors.background(EPOcolors.enm.active), CType(pRatio, Byte), 0)
            End If
        Else
            If Not pActive Then
                DrawElipse(Me.Color, CType(pRatio, Byte), 0)
                TextBox.BackColor = Me.Color
            Else
                DrawElipse(EPOcolors.background(EPOcolors.enm.active), CType(pRatio, Byte), 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Without MyBase, the MouseMove event of this control is never raised.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    'Sobrecarga a muchas propiedades para que se comporten como si fuera un textbox normal
    Public Property useResolution() As Boolean
        Get
            Return pUseResolution
        End Get
        Set(ByVal Value As Boolean)
            pUseResolution = Value
        End Set
    End Property
    ''' <summary>
    ''' Scales Width, X and font size down by resolution; Y stays. Example: 1.25 turns Width 112
    ''' into 90 and X 48 into 38. A resolution of 0 makes CInt throw.
    ''' </summary>
    Private Sub onChangeResolutionCons(ByVal resolution As Double)
        If pUseResolution AndAlso Not Me.DesignMode Then
            Dim newPoint As Point = New Point()
            Me.Width = CInt(Me.Width / resolution)
            newPoint.X = CInt(Me.Location.X / resolution)
            newPoint.Y = Me.Location.Y
            Me.TextBox.Font = New Font(Me.TextBox.Font.Name, (Me.TextBox.Font.Size / resolution), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(238))
            Me.Location = newPoint
        End If
    End Sub
    ''' <summary>
    ''' Stored only; the inner TextBox keeps BorderStyle.None.
    ''' </summary>
    Public Property BorderStyle() As BorderStyle
        Get
            Return pBorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            pBorderStyle = Value
        End Set
    End Property
    Public Property Multiline() As Boolean
        Get
            Return TextBox.Multiline
        End Get
        Set(ByVal Value As Boolean)
            TextBox.Multiline = Value
        End Set
    End Property

    ''' <summary>
    ''' Margin is paT% of Width. Example: Width 112 gives X 8, but any offset over 5 becomes 10.
    ''' Height 20 gives Y 4 and TextBox width 96.
    ''' </summary>
    Private Sub EPOtextbox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox.Text = Me.Text
        TextBox.BackColor = pColor
        Dim unPunto As New Point
        unPunto.X = CInt(Math.Round(Me.Width * paT / 100))
        unPunto.Y = CInt(Me.Height / 2 - TextBox.Height / 2)

        If unPunto.X > 5 Then
            unPunto.X = 10
        End If
        If unPunto.Y > 5 Then
            unPunto.Y = 10
        End If
        TextBox.Location = unPunto
        TextBox.Width = CInt(Me.Width - ((paT / 100) * Me.Width * 2))
    End Sub

    'Sobrecarga a muchas propiedades para que se comporten como si fuera un textbox normal
    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.TextChanged
        Me.Text = TextBox.Text
    End Sub

    Public Property Value() As String
        Get
            Return TextBox.Text
        End Get
        Set(ByVal Value As String)
            TextBox.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Chr(0), the default of pChar, shows text unmasked.
    ''' </summary>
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

    ''' <summary>
    ''' One-shot: redraws once, then stops until re-enabled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DrawRectangle(True)
        Timer1.Enabled = False
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Same text as Value; both read and write TextBox.Text.
    ''' </summary>
    Public Property Caption() As String
        Get
            Caption = Me.TextBox.Text
        End Get
        Set(ByVal Value As String)
            Me.TextBox.Text = Value
        End Set
    End Property

    Public Property CanBeBlank() As Boolean
        Get
            Return pCanBeBlank
        End Get
        Set(ByVal Value As Boolean)
            pCanBeBlank = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored only; validation checks blank text alone.
    ''' </summary>
    Public Property IsEmail() As Boolean
        Get
            Return pIsEmail
        End Get
        Set(ByVal Value As Boolean)
            pIsEmail = Value
        End Set
    End Property

    Private Sub TextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox.Validating
        Try
            Call ZeroValidate()
        Catch ThisException As Exception
            ' Cancelling keeps focus in the TextBox until the field is filled; Validated
            ' clears the message.
            e.Cancel = True
            ErrorProvider1.SetError(Me, ThisException.Message)
        End Try
    End Sub

    Private Sub ZeroValidate()
        ' In VB, Nothing compares equal to "", so a null text also counts as blank.
        ' Whitespace-only text passes.
        If Not Me.CanBeBlank And ((Me.Caption = "") Or (Me.Caption Is Nothing)) Then
            Throw New Exception("This field can not be blank!")
        End If
    End Sub

    Private Sub TextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox.Validated
        ErrorProvider1.SetError(Me, "")
    End Sub


End Class
