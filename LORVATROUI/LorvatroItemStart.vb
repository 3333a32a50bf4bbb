' A menu item that handles MeasureItem and DrawItem itself. It reports a fixed 18 by 18 size and
' draws a rectangle and a half disc in the shared control background colour.
Option Explicit On
Imports System.Drawing.SystemColors
Public Class LorvatroItemStart
    Inherits System.Windows.Forms.MenuItem

    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Private Sub LorvatroItemStart_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Me.MeasureItem
        e.ItemWidth = 18
        e.ItemHeight = 18
    End Sub

    Private Sub LorvatroItemStart_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
        Dim drawBrush As New SolidBrush(EPOcolors.backColorControls)

        ' The rectangle is 20 pixels tall from the item top, the same band as the half disc.
        e.Graphics.FillRectangle(drawBrush, e.Bounds.X + 23, (e.Bounds.Y), e.Bounds.X + 5, 20)
        ' A negative sweep from 0 degrees runs counterclockwise, which fills the upper half of the
        ' 40 by 40 ellipse, from Y-1 down to Y+19.
        e.Graphics.FillPie(drawBrush, e.Bounds.X, e.Bounds.Y - 1, 40, 40, 0, -180)
        drawBrush.Dispose()
    End Sub

End Class
