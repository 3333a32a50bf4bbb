''' <summary>
''' Dialog that gathers a find or replace request for a rich text box known only by name, and hands
''' the request out through shared events instead of editing any text itself. The selected tab
''' decides which event the one action button raises: myFind from the Find tab, myReplace from the
''' Replace tab. Each request copies the checkbox states into ClassSharedVariables, and Load reads
''' them back, so the next dialog opens with the same choices. Closing the form raises myClosed with
''' the same name.
''' </summary>
Public Class frmFind
    ''' <summary>
    ''' Passed unchanged as the rtxt argument of every event, so subscribers can tell which text box
    ''' the request is for.
    ''' </summary>
    Private pRtxtName As String
    ''' <summary>
    ''' Read only in Load, to open the dialog on the Replace tab.
    ''' </summary>
    Private pReplace As Boolean
    Public Sub New(ByVal rtxtName As String, ByVal Replace As Boolean)
        pRtxtName = rtxtName
        InitializeComponent()
        pReplace = Replace
    End Sub
    ''' <summary>
    ''' These events are Shared, so every subscriber hears requests from every open instance and
    ''' must filter on the rtxt argument.
    ''' </summary>
    Public Shared Event myFind(ByVal str As String, ByVal rtxt As String, ByVal options As RichTextBoxFinds)
    Public Shared Event myReplace(ByVal str As String, ByVal strReplace As String, ByVal rtxt As String, ByVal options As RichTextBoxFinds)
    Public Shared Event myClosed(ByVal rtxt As String)

    Private Sub btnLORVATROEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLORVATROEnd.myClick
        Me.Close()
    End Sub

    Private Sub btnLorvaTroFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLorvaTroFind.myClick
        If TabControl.SelectedTab Is tabFind Then
            ' An empty search string exits before any shared state is saved or any event is
            ' raised.
            If comFind1.Text = "" Then Exit Sub
            Dim options As RichTextBoxFinds = RichTextBoxFinds.None
            If chCase.checkState = True Then
                options = options Or RichTextBoxFinds.MatchCase
            End If
            ' Or-ing None changes nothing, so searching down is simply the default. Only chUp adds
            ' Reverse, which still applies if chDown is also checked. For example, case and whole
            ' word checked gives MatchCase Or WholeWord.
            If chDown.checkState = True Then
                options = options Or RichTextBoxFinds.None
            End If
            If chUp.checkState = True Then
                options = options Or RichTextBoxFinds.Reverse
            End If

            If chWhole.checkState = True Then
                options = options Or RichTextBoxFinds.WholeWord
            End If
            ClassSharedVariables.findDown = chDown.checkState
            ClassSharedVariables.findMatch = chCase.checkState
            ClassSharedVariables.findWhole = chWhole.checkState
            ' Appends on every request, so repeated searches add duplicate entries.
            ClassSharedVariables.comFind.Items.Add(comFind1.Text)
            RaiseEvent myFind(comFind1.Text, pRtxtName, options)
        End If
        ' Only one tab can be selected, so at most one of the two branches runs on each click.
        If TabControl.SelectedTab Is tabReplace Then
            If comFind2.Text = "" Then Exit Sub
            Dim options As RichTextBoxFinds = RichTextBoxFinds.None
            If chCase.checkState = True Then
                options = options Or RichTextBoxFinds.MatchCase
            End If
            If chDown.checkState = True Then
                options = options Or RichTextBoxFinds.None
            End If
            If chUp.checkState = True Then
                options = options Or RichTextBoxFinds.Reverse
            End If

            If chWhole.checkState = True Then
                options = options Or RichTextBoxFinds.WholeWord
            End If

            ClassSharedVariables.findDown = chDown.checkState
            ClassSharedVariables.findMatch = chCase.checkState
            ClassSharedVariables.findWhole = chWhole.checkState
            ' ReplaceAll is stored only from this tab; the Find branch leaves its previous value
            ' in place.
            ClassSharedVariables.ReplaceAll = chboxReplaceAll.checkState
            ClassSharedVariables.comFind.Items.Add(comFind2.Text)
            ' This tab has its own boxes, comFind2 and comReplace2, so text typed on the Find tab
            ' is not used here.
            RaiseEvent myReplace(comFind2.Text, comReplace2.Text, pRtxtName, options)

        End If

    End Sub

    Private Sub frmFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Passing Nothing is fine because the click handler never reads sender or e.
            btnLorvaTroFind_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub frmFind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the down, case and whole-word choices are restored; chUp always starts in its
        ' designer state.
        chDown.Checked = ClassSharedVariables.findDown
        chCase.Checked = ClassSharedVariables.findMatch
        chWhole.Checked = ClassSharedVariables.findWhole

        comFind1.Focus()
        comFind1.Select()
        If pReplace Then
            ' Changing the tab here raises SelectedIndexChanged, which sets the Replace captions
            ' before the form is shown.
            TabControl.SelectedTab = tabReplace
        End If

    End Sub

    Private Sub chDown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chDown.Load

    End Sub

    Private Sub chUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chUp.Load

    End Sub

    Private Sub chCase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chCase.Load

    End Sub

    Private Sub comFind1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comFind1.TextChanged

    End Sub

    Private Sub EpOlabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EpOlabel1.Click

    End Sub

    Private Sub chWhole_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chWhole.Load

    End Sub

    Private Sub TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The button caption follows the selected tab, because btnLorvaTroFind_Click branches on that same
    ''' tab.
    ''' </summary>
    Private Sub tabControlSend_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        If TabControl.SelectedTab Is tabFind Then
            btnLorvaTroFind.Caption = "Find"
            Me.Caption = "Find"

        ElseIf TabControl.SelectedTab Is tabReplace Then
            btnLorvaTroFind.Caption = "Replace all"
            Me.Caption = "Replace"

        End If
    End Sub

    Private Sub chboxReplaceAll_myCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chboxReplaceAll.myCheckedChanged

    End Sub

    Private Sub btnLORVATROEnd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLORVATROEnd.Load

    End Sub

    Private Sub frmFind_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmFind_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Raised however the form was closed, including by btnLORVATROEnd.
        RaiseEvent myClosed(pRtxtName)

    End Sub

    Private Sub comFind1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles comFind1.KeyDown
        ' Lets Enter in the search box run the same request path as the action button.
        If e.KeyValue = Keys.Enter Then
            btnLorvaTroFind_Click(Nothing, Nothing)
        End If

    End Sub
End Class
