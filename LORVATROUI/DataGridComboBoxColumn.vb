' Paints a grid column whose cells show a coloured circular status indicator taken from each row's
' RUNNING field, drawn over the normal text. The Paint override first lets the text-box column
' draw normally. It then maps RUNNING to one of five states and adjusts that state with the shared
' IsServiceRunning flag. Finally it paints over the cell with the EPOcolors background and a
' gradient-filled circle. The Edit override is empty, so the inherited text box editor is never
' opened for these cells.
Imports System
Imports System.Windows.Forms
Imports System.ComponentModel

Imports System.Drawing
Imports MAIN.VAR.SharedVariables

Public Class DataGridComboBoxColumn
    Inherits DataGridTextBoxColumn


    '
    Public Shared CanEdit As Boolean = True

    '
    Private myColor As Color = Color.Red


#Region " costruttore -  "
    Public Sub New()
        MyBase.New()

    End Sub
#End Region


#Region " procedure "

    '------- overload della procedura PAINT
    '-------------------
    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' An exception raised while reading or comparing RUNNING, or while drawing, is swallowed,
        ' so the cell keeps whatever was already painted and the grid goes on painting other
        ' cells.
        Try
            ' Base painting draws the text first. When a circle is drawn, the later full-cell fill
            ' covers that text, so the text stays visible only for rows where RUNNING is Nothing
            ' or has an empty string form, as DBNull does.
            MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)

            '---------------------------------------------------------
            Dim state As Integer = 0

            '------------- servizio    ----------
            If Not source.List(rowNum).Item("RUNNING") Is Nothing _
            AndAlso source.List(rowNum).Item("RUNNING").ToString.Length() > 0 Then
                '
                ' non modificabile (dispatch)
                If source.List(rowNum).Item("RUNNING") = 1 Then
                    state = 1
                ElseIf source.List(rowNum).Item("RUNNING") = -1 Then
                    state = -1
                ElseIf source.List(rowNum).Item("RUNNING") = -2 Then
                    state = -2
                ElseIf source.List(rowNum).Item("RUNNING") = -3 Then
                    state = -3
                Else
                    ' Any other numeric value, such as 0 or 5, falls here and is drawn red. A
                    ' value that cannot be compared with a number throws, and the Catch leaves
                    ' only the base painting.
                    state = 0
                End If

                '-----

                Dim sfondo As New SolidBrush(EPOcolors.backColorControls)
                ' A row marked running (1) is drawn yellow, like -2, while the shared
                ' IsServiceRunning flag is False, so green appears only when both agree.
                If IsServiceRunning = False And state = 1 Then
                    state = -2
                End If

                '-------- disegna LED
                Dim r As New Rectangle(bounds.X + (bounds.Width / 2) - (bounds.Height / 2), bounds.Y, bounds.Height, bounds.Height)

                ' running
                If state = 1 Then
                    ' r is a square of side bounds.Height centred horizontally. For X=10,
                    ' Width=100, Height=20, r.X = 10+50-10 = 50, giving a 20x20 circle spanning x
                    ' 50 to 70.
                    myColor = Color.Green
                    ' Only the running state uses BackwardDiagonal, so its white highlight sits in
                    ' the opposite corner from the other states.
                    Dim bg As New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.White, myColor, Drawing2D.LinearGradientMode.BackwardDiagonal)
                    ' Filling the whole cell first hides the base text behind a uniform background
                    ' before the circle goes on top.
                    g.FillRectangle(sfondo, bounds.X, bounds.Y, bounds.Width, bounds.Height)
                    ' A 360-degree sweep fills the whole ellipse, which is a circle because r is
                    ' square.
                    g.FillPie(bg, r, 0, 360)
                    ' Each gradient brush is disposed inside its own branch, while the shared
                    ' background brush is disposed once after the branch.
                    bg.Dispose()
                    ' not running
                ElseIf state = -1 Then
                    myColor = Color.Black
                    g.FillRectangle(sfondo, bounds.X, bounds.Y, bounds.Width, bounds.Height)
                    Dim bg As New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.White, myColor, Drawing2D.LinearGradientMode.ForwardDiagonal)
                    g.FillPie(bg, r, 0, 360)
                    bg.Dispose()
                ElseIf state = -2 Then
                    myColor = Color.Yellow
                    g.FillRectangle(sfondo, bounds.X, bounds.Y, bounds.Width, bounds.Height)
                    Dim bg As New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.White, myColor, Drawing2D.LinearGradientMode.ForwardDiagonal)
                    g.FillPie(bg, r, 0, 360)
                    bg.Dispose()
                ElseIf state = -3 Then
                    myColor = Color.Brown
                    g.FillRectangle(sfondo, bounds.X, bounds.Y, bounds.Width, bounds.Height)
                    Dim bg As New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.White, myColor, Drawing2D.LinearGradientMode.ForwardDiagonal)
                    g.FillPie(bg, r, 0, 360)
                    bg.Dispose()
                Else
                    myColor = Color.Red
                    Dim bg As New System.Drawing.Drawing2D.LinearGradientBrush(r, Color.White, myColor, Drawing2D.LinearGradientMode.ForwardDiagonal)
                    g.FillRectangle(sfondo, bounds.X, bounds.Y, bounds.Width, bounds.Height)
                    g.FillPie(bg, r, 0, 360)
                    bg.Dispose()
                End If
                sfondo.Dispose()
            End If
            '------------- fine servizio    ----------
            '
        Catch
        End Try
        '--------------------------------------------------
    End Sub

    '-------------   EDIT
    Protected Overloads Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
    End Sub

#End Region


#Region "eventi "
    '---------------
    Public Event Changed(ByVal sender As Object, ByVal e As EventArgs)
#End Region


End Class
