''' <summary>
''' Lets the user show or hide four display areas through check boxes and reports each change to
''' listeners. Each box's change handler raises the shared UpdateView event with the matching
''' frmMain.viewType and a flag that is the opposite of the box's check state. Listeners subscribe
''' on the class, not on an instance. The constructor sets the boxes from its arguments, and the
''' close button saves all four states before closing.
''' </summary>
Public Class frmView
    Inherits LORVATRO.UI.frmUI

    Public Shared Event UpdateView(ByVal x As frmMain.viewType, ByVal state As Boolean)

    ''' <summary>
    ''' Setting Checked after InitializeComponent fires a box's CheckedChanged handler whenever the
    ''' value differs from the designer's, so UpdateView can be raised while the form is still being
    ''' built.
    ''' </summary>
    Public Sub New(ByVal bLog As Boolean, ByVal bHeaders As Boolean, ByVal bLeft As Boolean, ByVal bRight As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        chLog.Checked = bLog
        chHeaders.Checked = bHeaders
        chLeft.Checked = bLeft
        chRight.Checked = bRight
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        saveDisplayConfig()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stores each box under a fixed key in the working directory; it runs only from the close
    ''' button, so closing the form another way keeps the old saved values.
    ''' </summary>
    Private Sub saveDisplayConfig()
        LORVATRO.config.options.saveValue("saveChboxServerSide", chRight.Checked, Var.SharedVariables.WorkingDirectory)
        LORVATRO.config.options.saveValue("saveChboxClientSide", chLeft.Checked, Var.SharedVariables.WorkingDirectory)
        LORVATRO.config.options.saveValue("saveChboxHttpHeaders", chHeaders.Checked, Var.SharedVariables.WorkingDirectory)
        LORVATRO.config.options.saveValue("saveChboxLogProgram", chLog.Checked, Var.SharedVariables.WorkingDirectory)
    End Sub

    Private Sub chLeft_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chLeft.CheckedChanged
        ' The flag is inverted: clearing the box sends True and checking it sends False; the other
        ' three handlers follow the same pattern.
        If chLeft.Checked = False Then
            RaiseEvent UpdateView(frmMain.viewType.Left, True)
        Else
            RaiseEvent UpdateView(frmMain.viewType.Left, False)
        End If
    End Sub

    Private Sub chHeaders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chHeaders.CheckedChanged
        If chHeaders.Checked = False Then
            RaiseEvent UpdateView(frmMain.viewType.Headers, True)
        Else
            RaiseEvent UpdateView(frmMain.viewType.Headers, False)
        End If
    End Sub

    Private Sub chLWW_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chLog_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chLog.CheckedChanged
        If chLog.Checked = False Then
            RaiseEvent UpdateView(frmMain.viewType.Log, True)
        Else
            RaiseEvent UpdateView(frmMain.viewType.Log, False)
        End If
    End Sub

    Private Sub chRight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chRight.CheckedChanged
        If chRight.Checked = False Then
            RaiseEvent UpdateView(frmMain.viewType.Right, True)
        Else
            RaiseEvent UpdateView(frmMain.viewType.Right, False)
        End If
    End Sub

    Private Sub frmView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
