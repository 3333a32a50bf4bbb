''' <summary>
''' Themed replacement for MsgBox. The caller reads the answer from DialogResult, which the Closing
''' handler copies from bResult once a button or key has set it.
''' </summary>
Public Class msgboxLORVATRO
    Inherits frmUI

    ''' <summary>
    ''' Only the first four names hold distinct values, 0 to 3, and every other name equals one of
    ''' them. The constructor and handlers test only these four, so an alias behaves exactly like
    ''' its base kind.
    ''' </summary>
    Public Enum dlg
        information
        question
        exclamation
        err
        ' Other names the callers use for the same four kinds.
        Info = information
        kInformation = information
        OK = information
        OKAPPLY = information
        YesNo = question
        Warning = exclamation
        IconWarning = exclamation
        IconExclamation = exclamation
        ATTENZIONE = exclamation
        Critical = err
        [Error] = err
        Errors = err
        ERRORE = err
        Failure = err
        IError = err
        IconError = err
        kerror = err
        msgERR = err
        err_ok = err
    End Enum

    Public Enum answer
        yes
        no
        OK
        none
        ignore
        abort
    End Enum

    Dim pdlg As dlg
    Dim pAnswer As answer
    ''' <summary>
    ''' Zero matches no MsgBoxResult member, so it marks that no button or key has chosen yet.
    ''' Closing the form any other way leaves DialogResult as it was.
    ''' </summary>
    Dim bResult As MsgBoxResult = CType(0, MsgBoxResult)

    Public Sub New(ByVal eDlg As dlg, ByVal text As String, Optional ByVal pname As String = "", Optional ByVal text2 As String = "", Optional ByVal text3 As String = "")
        pdlg = eDlg

        If Me.DesignMode = False Then
            InitializeComponent()
            ' Each of the three texts is followed by a line break, so omitted text2 and text3
            ' still leave blank lines.
            txtMessage.Text = text
            txtMessage.Text &= ControlChars.CrLf
            txtMessage.Text &= text2
            txtMessage.Text &= ControlChars.CrLf
            txtMessage.Text &= text3
            txtMessage.Text &= ControlChars.CrLf
            ' For all four kinds this is replaced by the icon caption below, and by pname when one
            ' is given.
            If Not Me.Name Is Nothing Then Me.Text = Me.Name

            picError.Visible = False
            picExclamation.Visible = False
            picInformation.Visible = False
            picQuestion.Visible = False

            If pdlg = dlg.information Then
                picInformation.Visible = True
                Caption = "Info"
            ElseIf pdlg = dlg.exclamation Then
                picExclamation.Visible = True
                Caption = "Exclamation"
            ElseIf pdlg = dlg.question Then
                picQuestion.Visible = True
                Caption = "Question"
            ElseIf pdlg = dlg.err Then
                picError.Visible = True
                Caption = "Error"
            End If


            ' Other kinds hide No and centre OK: with a form 400 wide and a button 80 wide, X =
            ' 200 - 40 = 160.
            If pdlg = dlg.question Then
                btnOK.Caption = "Yes"
                btnCancel.Caption = "No"
            ElseIf pdlg = dlg.information Or pdlg = dlg.exclamation Or pdlg = dlg.err Then
                btnOK.Caption = "OK"
                btnCancel.Visible = False
                Dim point As Drawing.Point = New Point
                point.Y = btnOK.Location.Y
                point.X = Me.Width / 2 - btnOK.Width / 2

                btnOK.Location = point
            End If
            If pname <> "" Then Caption = pname

        End If
    End Sub

    ''' <summary>
    ''' Close raises Closing, which copies bResult into DialogResult. Enter calls this with Nothing
    ''' arguments, which it never reads.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        If pdlg = dlg.question Then
            bResult = MsgBoxResult.Yes
        ElseIf pdlg = dlg.information Or pdlg = dlg.exclamation Or pdlg = dlg.err Then
            bResult = MsgBoxResult.Ok
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        CancelDialog()
    End Sub

    ''' <summary>
    ''' Runs on every close path, including the title bar button. The zero check keeps whatever
    ''' DialogResult was already set.
    ''' </summary>
    Private Sub msgboxLORVATRO_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If bResult <> CType(0, MsgBoxResult) Then Me.DialogResult = bResult
    End Sub


    Public Property Caption() As String
        Get
            Return MyBase.Text

        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' For information, exclamation and error the Cancel button is hidden, but Escape still reaches
    ''' this and yields Cancel.
    ''' </summary>
    Private Sub CancelDialog()
        If pdlg = dlg.question Then
            bResult = MsgBoxResult.No
        ElseIf pdlg = dlg.information Or pdlg = dlg.exclamation Or pdlg = dlg.err Then
            bResult = MsgBoxResult.Cancel
        End If
        Me.Close()
    End Sub
    Private Sub msgboxLORVATRO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            CancelDialog()
        ElseIf e.KeyCode = Keys.Enter Then
            btnOK_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Set on load so the box stays above the program's other windows while it waits for an answer.
    ''' </summary>
    Private Sub msgboxLORVATRO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
    End Sub
End Class
