' Draws its own background as a filled shape with rounded bottom corners, lets the user drag the
' window by lblInfo and resize it by grabbing an edge, and recolours child input controls.
' Painting goes through OnPaint and DrawElipse, using myColor, myColor2 and pRatio. Dragging and
' resizing share mouse-state fields. MouseDown sets which edges move. OnMouseMove passes each move
' to myResize, which applies the change. MouseUp ends it. Check validates required EPOtextbox
' children, and Escape closes the form.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class frmUI

    ''' <summary>
    ''' Layout runs after InitializeComponent because it needs btnClose2 to exist. The button goes 7
    ''' pixels in from the right edge, so a 400-wide form with a 20-wide button puts it at X = 373,
    ''' Y = 2.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        NastavDoubleBuffering()
        Me.ResizeRedraw = True

        Me.BackColor = System.Drawing.Color.FromArgb(222, 222, 222)
        Dim a As New Point
        a.X = Me.Width - btnClose2.Width - 7
        a.Y = 2
        btnClose2.Location = a
    End Sub

    ''' <summary>
    ''' MyBase.OnPaint runs the Paint event handlers on this form before the frame is drawn.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The dark colour is filled first with no inset, then myColor on top with a one-pixel
        ' inset, leaving a one-pixel dark rim. pRatio is passed into a Byte parameter, so it must
        ' stay within 0 to 255.
        DrawElipse(e, myColor2, pRatio, 0, 0)
        DrawElipse(e, myColor, pRatio, 0, 1)
        Dim a As New Point
        ' In the designer the button position and caption are refreshed on every paint, so the
        ' design view follows size and Text changes.
        If Me.DesignMode Then
            a.X = Me.Width - btnClose2.Width - 7
            a.Y = 2
            btnClose2.Location = a
            lblInfo.Text = Me.Text
        End If
    End Sub
    Enum Action
        plus
        minus
    End Enum
    Private pDialog As Boolean
    ''' <summary>
    ''' Corner circle diameter as a percentage of form height: 10 on a 300-high form gives 30-pixel
    ''' circles.
    ''' </summary>
    Private pRatio As Integer = 10
    Private pMove As Boolean = False
    Private pResize As Boolean = False
    ''' <summary>
    ''' True only between a MouseDown that began in a resize zone and the next MouseUp; while set,
    ''' myResize changes the form's size.
    ''' </summary>
    Private pResizeCommited As Boolean = False
    ''' <summary>
    ''' These three edge flags are recomputed from the click position on each MouseDown.
    ''' </summary>
    Private pResizeWidth As Boolean = False
    Private pResizeHeight As Boolean = False
    Private pResizeTop As Boolean = False
    ''' <summary>
    ''' Pointer position inside the grabbed control when a drag starts, used as the fixed offset
    ''' while moving.
    ''' </summary>
    Private pStart As Point
    Private myGraphics As Graphics
    Private myGraphicsTMP As Graphics
    Private pCaptionColor As Color = Color.Navy

    Private pE As Action = Action.plus
    Private pShowCloseButton As Boolean = True
    Private pShowHelpButton As Boolean = True
    ''' <summary>
    ''' Inner fill colour; myColor2 is the rim drawn underneath it.
    ''' </summary>
    Public myColor As System.Drawing.Color = EPOcolors.backColorControls
    Public myColor2 As System.Drawing.Color = EPOcolors.backColorControlsDark
    ''' <summary>
    ''' When true, deactivating the form recolours its controls; FormClosing clears it.
    ''' </summary>
    Private pEnabledSwitchOff As Boolean = False
#Region "Custom Properties"

    Public Shared Event storno()
    Public Property EnabledSwitchOff() As Boolean
        Get
            Return pEnabledSwitchOff
        End Get
        Set(ByVal value As Boolean)
            pEnabledSwitchOff = value
        End Set
    End Property
    ''' <summary>
    ''' The setter also shows or hides btnClose2 immediately, not on the next paint.
    ''' </summary>
    Public Property ShowCloseButton() As Boolean
        Get
            Return pShowCloseButton
        End Get
        Set(ByVal value As Boolean)
            pShowCloseButton = value
            btnClose2.Visible = pShowCloseButton
        End Set
    End Property
    ''' <summary>
    ''' Only stores the flag; setting it changes no control in this class.
    ''' </summary>
    Public Property ShowHelpButton() As Boolean
        Get
            Return pShowHelpButton
        End Get
        Set(ByVal value As Boolean)
            pShowHelpButton = value
        End Set
    End Property

    ''' <summary>
    ''' The new value is used from the next paint onward; setting it does not repaint.
    ''' </summary>
    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(ByVal value As Integer)
            pRatio = value
        End Set
    End Property
    ''' <summary>
    ''' The getter, not the setter, pushes the colour onto lblInfo, btnClose2 and Panel2, so a new
    ''' value reaches those controls only when the property is read.
    ''' </summary>
    Public Shadows Property CaptionColor() As Color
        Get
            lblInfo.BackColor = pCaptionColor
            btnClose2.BackColor = pCaptionColor
            Panel2.BackColor = pCaptionColor
            Return pCaptionColor
        End Get
        Set(ByVal value As Color)
            pCaptionColor = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the flag; nothing in this class reads it.
    ''' </summary>
    Public Shadows Property Dialog() As Boolean ' Continuous vs Dialog Box
        Get
            Return pDialog
        End Get
        Set(ByVal value As Boolean)
            pDialog = value
        End Set
    End Property
#End Region


#Region "Kruhy"
    ''' <summary>
    ''' r is the circle diameter, xratio percent of Height. The inset jer is ABSdepression if
    ''' nonzero, else depression percent of Height. Two circles fill the bottom corners, one
    ''' rectangle covers the top down to the circles' centre line, and a strip joins the circle
    ''' centres down to the bottom. Example: 400x300, xratio 10, ABSdepression 1 gives r = 30 and
    ''' circles at (1,269) and (369,269). The top rectangle is (1,1,398,283) and the strip is
    ''' (16,284,368,15).
    ''' </summary>
    Private Sub DrawElipse(ByVal e As PaintEventArgs, ByVal myColor As Color, Optional ByVal xratio As Byte = 90, Optional ByVal depression As Byte = 0, Optional ByVal ABSdepression As Byte = 0)

        Dim r As Double
        Dim mybrush As SolidBrush
        mybrush = New SolidBrush(myColor)
        r = (Me.Height * xratio) / 100

        Dim zbytekx As Double = Me.Width - r
        Dim zbyteky As Double = Me.Height - r
        Dim jer As Double
        If ABSdepression = 0 Then
            jer = (Me.Height * depression) / 100
        Else
            jer = ABSdepression
        End If
        ' A zero diameter, from zero height or xratio 0, exits before drawing and still disposes
        ' the brush.
        If r = 0 Then mybrush.Dispose() : Exit Sub
        Dim rectangle2 As Rectangle = New Rectangle(0 + jer, zbyteky - jer, r, r)
        e.Graphics.FillPie(mybrush, rectangle2, 0, 360)
        Dim rectangle3 As Rectangle = New Rectangle(zbytekx - jer, zbyteky - jer, r, r)
        e.Graphics.FillPie(mybrush, rectangle3, 0, 360)
        Dim rectangle4 As Rectangle = New Rectangle(0 + jer, 0 + jer, Me.Width - 2 * jer, zbyteky + (r / 2) - (2 * jer))
        e.Graphics.FillRectangle(mybrush, rectangle4)
        Dim rectangle5 As Rectangle = New Rectangle(r / 2 + jer, zbyteky + r / 2 - jer, zbytekx - (2 * jer), r / 2)
        e.Graphics.FillRectangle(mybrush, rectangle5)
        mybrush.Dispose()
    End Sub

    ''' <summary>
    ''' Adds OptimizedDoubleBuffer to the two style bits NastavDoubleBuffering sets; UpdateStyles
    ''' makes the new bits take effect.
    ''' </summary>
    Public Sub EnableDoubleBuffering()
        ' Set the value of the double-buffering style bits to true.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()
    End Sub
#End Region


    ''' <summary>
    ''' Resetting the flag means a reused instance does not recolour on deactivate until it is
    ''' enabled again.
    ''' </summary>
    Private Sub frmUI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyClass.FormClosing
        Me.ValidateTextBoxes()
        pEnabledSwitchOff = False
    End Sub
    Private Sub ValidateTextBoxes()
        For Each o As Object In Me.Controls
            If TypeOf o Is EPOtextbox Then
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the inner fill colour used by OnPaint; no repaint is requested.
    ''' </summary>
    Public Property Color() As System.Drawing.Color
        Get
            Return myColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            myColor = value
        End Set
    End Property

    ''' <summary>
    ''' The caption starts as the form's Text, so an earlier Caption assignment is overwritten here.
    ''' </summary>
    Private Sub frmUI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblInfo.Text = Me.Text
        Me.TopMost = Var.SharedVariables.TopMost
    End Sub

    ''' <summary>
    ''' Focus colours are refreshed on every key press before the key itself is handled.
    ''' </summary>
    Private Sub frmUI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        UnSelectNotFocused()
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F10 Then
            MessageBox.Show("Form name: " & Me.Name, msgboxLORVATRO.dlg.information)
        End If
    End Sub

#Region "Move and Resize"
    ''' <summary>
    ''' MyBase.OnMouseMove is not called, so MouseMove event handlers attached to the form are not
    ''' raised from here.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        For Each o As Object In Me.Controls
            If o.BackColor.GetHashCode = EPOcolors.background(EPOcolors.enm.active).GetHashCode Then

            Else
                If (e.X >= o.Location.X And e.X <= o.Location.X + o.Width) And (e.Y >= o.Location.Y And e.Y <= o.Location.Y + o.Height) Then
                Else
                End If

            End If
        Next
        myResize(e)
    End Sub
    ''' <summary>
    ''' The right 5-pixel band is checked first, so a top-right pointer gets SizeWE. Example: on a
    ''' 400-wide form, X = 397 is in that band. The left band changes only the cursor and leaves
    ''' pResize as it was. Any exception in this method is discarded.
    ''' </summary>
    Private Sub myResize(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.X > Me.Width - 5 Then
                Me.Cursor = Cursors.SizeWE
                pResize = True
            Else
                If e.Y < 5 Or e.Y > Me.Height - 5 Then
                    Me.Cursor = Cursors.SizeNWSE
                    pResize = True
                Else
                    If e.X < 5 Then
                        Me.Cursor = Cursors.SizeWE
                    Else
                        Me.Cursor = Cursors.Default
                        pResize = False
                    End If
                End If
            End If

            ' Mouse coordinates are client-relative and the form has no border, so the
            ' grabbed edge follows the pointer; at the bottom-right corner both edges do. With the
            ' right edge grabbed, a pointer at X = 800 makes the form 800 wide.
            If pResizeCommited Then

                Me.Invalidate()
                Me.DoubleBuffered = True
                If pResizeWidth Then Me.Width = e.X
                If pResizeHeight Then Me.Height = e.Y
                ' Moving Top by e.Y and shrinking Height by the same amount keeps the bottom edge
                ' fixed; a negative e.Y (pointer above the form) grows it upward.
                If pResizeTop Then Me.SetBounds(Me.Left, Me.Top + e.Y, Me.Width, Me.Height - e.Y)
                ' Pending messages are processed and the form is repainted at once, so the window
                ' redraws during the drag rather than after it.
                Application.DoEvents()


                Me.Refresh()
                Me.DoubleBuffered = False
                ' Resetting DoubleBuffered clears its style bits, so the full set is applied
                ' again.
                EnableDoubleBuffering()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region
    Private Sub btnClose2_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
#Region "Move"
    ''' <summary>
    ''' These handlers have no Handles clause here; the lblInfo mouse handlers call them.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        pStart.X = e.X
        pStart.Y = e.Y
        pMove = True
    End Sub

    Private Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        pMove = False
    End Sub

    ''' <summary>
    ''' The pointer offset is relative to the grabbed control, which moves with the form. Example:
    ''' press at (50,10), move to (60,12), and the form shifts by (10,2). The offset returns to
    ''' (50,10), so the next event adds only new motion.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If pMove Then
            Dim a As Point = Me.Location
            a.X = a.X + (e.X - pStart.X)
            a.Y = a.Y + (e.Y - pStart.Y)
            Me.Location = a
        End If
    End Sub
#End Region

    Private Sub lblInfo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseDown
        Panel1_MouseDown(sender, e)
    End Sub

    Private Sub lblInfo_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseUp
        Panel1_MouseUp(sender, e)
    End Sub

    Private Sub lblInfo_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseMove
        Panel1_MouseMove(sender, e)
    End Sub

    Private Sub btnClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enables custom painting without OptimizedDoubleBuffer; EnableDoubleBuffering adds that bit
    ''' later.
    ''' </summary>
    Private Sub NastavDoubleBuffering()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.UpdateStyles()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)



    End Sub

    ''' <summary>
    ''' Scans only direct children of the form. Every required EPOtextbox that is empty gets the
    ''' error colour, instead of stopping at the first, and the result is False if any was found.
    ''' </summary>
    Public Function Check() As Boolean
        Check = True
        For Each o As Object In Me.Controls
            If TypeOf o Is EPOtextbox Then
                If o.CanBeBlank = False AndAlso o.text = "" Then
                    o.color = EPOcolors.colorERROR
                    Check = False
                End If

            End If
        Next
    End Function
    ''' <summary>
    ''' Reads and writes lblInfo directly; there is no backing field.
    ''' </summary>
    Public Shadows Property Caption() As String
        Get
            Return lblInfo.Text
        End Get
        Set(ByVal value As String)
            lblInfo.Text = value

        End Set
    End Property
    ''' <summary>
    ''' Members are accessed late-bound on Object, so every direct child outside the four excluded
    ''' input types must expose a color member, or the call fails at run time.
    ''' </summary>
    Private Sub ChangeWindowBackGround()

        For Each myControl As Object In Me.Controls
            If Not TypeOf myControl Is EPOtextbox And Not TypeOf myControl Is EPOcombobox And Not TypeOf myControl Is LORVATROMaskedTextBoxSuma And Not TypeOf myControl Is LORVATROMaskedTextBoxTel Then
                myControl.color = myColor
                Me.Invalidate()
            End If
        Next
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Only the focused EPOtextbox or EPOcombobox gets the active colour; all others get the
    ''' inactive one.
    ''' </summary>
    Private Sub UnSelectNotFocused()
        For Each o As Object In Me.Controls
            If TypeOf o Is EPOtextbox Or TypeOf o Is EPOcombobox Then
                If Not o.Focused Then
                    o.color = EPOcolors.background(EPOcolors.enm.unactive)
                Else
                    o.color = EPOcolors.background(EPOcolors.enm.active)
                End If
            End If
        Next
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Replaces the inner fill colour itself, so the deactivated colour remains in myColor after
    ''' this.
    ''' </summary>
    Private Sub frmUI_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyClass.Deactivate
        If pEnabledSwitchOff Then
            myColor = EPOcolors.backColorDeactivated
            ChangeWindowBackGround()
        End If
    End Sub

    Private Sub frmUI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Resize

    End Sub

    ''' <summary>
    ''' Resizing commits only if the last mouse move was in a resize zone. A right-edge grab
    ''' excludes the top edge: on a 400x300 form, a click at (398,2) sets width only.
    ''' </summary>
    Private Sub frmUI_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseDown
        If pResize Then pResizeCommited = True
        pResizeWidth = e.X > Me.Width - 5
        pResizeTop = Not pResizeWidth And e.Y < 5
        pResizeHeight = e.Y > Me.Height - 5
    End Sub

    ''' <summary>
    ''' Releasing the button ends resizing for any edge.
    ''' </summary>
    Private Sub frmUI_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseUp
        pResizeCommited = False
    End Sub

    Private Sub frmUI_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseMove

    End Sub

    ''' <summary>
    ''' Each tick repaints synchronously and reapplies the double-buffering styles.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Refresh()
        EnableDoubleBuffering()

    End Sub

End Class
