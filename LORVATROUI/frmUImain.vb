' Draws a filled shape with rounded bottom corners directly onto the window handle, and on each
' form KeyDown recolours EPOtextbox and EPOcombobox controls by focus, then invalidates the form.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Form
Imports Microsoft.VisualBasic.Compatibility

Public Class frmUImain
    Private myColor As Color
    Private pRatio As Integer = 10

    ''' <summary>
    ''' The shape is two circles of diameter ratio at the bottom corners, a rectangle from the top
    ''' down to the circle centres, and a strip between the centres, all inset by reffect. Example:
    ''' Width 300, Height 200 and xratio 90 give ratio 180, widthE 120, heightE 20 and a top
    ''' rectangle 300 by 110.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal xratio As Byte = 90, Optional ByVal depression As Byte = 0, Optional ByVal ABSdepression As Byte = 0)

        Dim myBrush As SolidBrush
        Dim hwnd As New IntPtr
        Dim myGraphics As Graphics
        Dim ratio As Double

        'Brushes init
        myBrush = New SolidBrush(myColor)

        'Init
        ratio = (Me.Height * xratio) / 100

        'Calculs des dimensions
        Dim widthE As Double = Me.Width - ratio
        Dim heightE As Double = Me.Height - ratio

        Dim reffect As Double
        ' A nonzero ABSdepression is taken as pixels and overrides depression, which is a
        ' percentage of Height (200 high with depression 5 gives 10).
        If ABSdepression = 0 Then reffect = (Me.Height * depression) / 100 Else reffect = ABSdepression

        hwnd = Me.Handle


        myGraphics = System.Drawing.Graphics.FromHwnd(hwnd)

        ' ratio is 0 when xratio or Height is 0, and then nothing is drawn.
        If ratio = 0 Then
            myGraphics.Dispose()
            myBrush.Dispose()
            Exit Sub
        Else
            'Left Bottom Elipse
            myGraphics.FillPie(myBrush, New Rectangle(0 + reffect, heightE - reffect, ratio, ratio), 0, 360)
            'Right Bottom Elipse
            myGraphics.FillPie(myBrush, New Rectangle(widthE - reffect, heightE - reffect, ratio, ratio), 0, 360)
            'Left Top Elipse 
            myGraphics.FillRectangle(myBrush, New Rectangle(0 + reffect, 0 + reffect, Me.Width - 2 * reffect, heightE + ratio / 2 - 2 * reffect))
            'Right Top Elipse
            myGraphics.FillRectangle(myBrush, New Rectangle((ratio / 2) + reffect, heightE + ratio / 2 - reffect, widthE - 2 * reffect, ratio / 2))
        End If

        myGraphics.Dispose()
        myBrush.Dispose()

    End Sub

 
    Public Property Color() As Color
        Get
            Return Color.Magenta
        End Get
        Set(ByVal value As Color)

        End Set
    End Property

    Private Sub UnSelectNotFocused()

        ' myControl is untyped, so focused and color are resolved late-bound at run time.
        For Each myControl In Me.Controls
            If TypeOf myControl Is EPOtextbox Or TypeOf myControl Is EPOcombobox Then
                If Not (myControl.focused) Then
                    myControl.color = EPOcolors.background(EPOcolors.enm.unactive)

                Else
                    myControl.color = EPOcolors.background(EPOcolors.enm.active)
                End If
            End If

        Next
        ' Invalidate makes the form repaint after the colours change.
        Me.Invalidate()

    End Sub
    Private Sub frmUImain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        UnSelectNotFocused()
    End Sub
End Class
