' Modal dialog that lets the user pick a starting template from a list and returns the choice
' through public state. Confirming runs LoadTemplate. The first entry stores a fixed config file
' path in fileTemplate. The second opens a sample chooser, whose WSDL is copied into the WSDL
' property. Callers should read fileTemplate and WSDL after ShowDialog returns.
Imports LORVATRO.UI
Imports Var

Public Class frmTemplates
    Inherits frmUI
    Public fileTemplate As String = Nothing

    Private pWSDL As String = Nothing

    Private Sub LoadTemplate()
        ' Set before the branch, so OK is returned even when the sample dialog is cancelled and
        ' neither field changes.
        Me.DialogResult = DialogResult.OK
        If lstBox.SelectedIndex = 0 Then
            fileTemplate = SharedVariables.ApplicationDir & "RTU\TEMPLATE_PING_config.xml"
        ElseIf lstBox.SelectedIndex = 1 Then
            Dim f As New frmWSDLSamples
            Dim ris As MsgBoxResult
            ' DialogResult.OK and MsgBoxResult.Ok both have the value 1, so the cast keeps this
            ' comparison valid.
            ris = CType(f.ShowDialog(), MsgBoxResult)
            If ris = MsgBoxResult.Ok Then
                pWSDL = f.WSDL
            End If
        End If
        Me.Close()
    End Sub
    Public Property WSDL() As String
        Get
            Return pWSDL
        End Get
        Set(ByVal value As String)
            pWSDL = value
        End Set
    End Property

    Private Sub btnCancel_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        Me.Close()
    End Sub

    Private Sub frmTemplates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstBox.Focus()
        ' Preselects the first entry, so confirming at once picks the config template.
        lstBox.SelectedIndex = 0
        lblWeb.Text = SharedVariables.HomePage
        lblEmail.Text = SharedVariables.email

    End Sub

    Private Sub lblWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblWeb.LinkClicked
        Process.Start(lblWeb.Text)
    End Sub

    Private Sub lblEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail.LinkClicked
    End Sub

    Private Sub chBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmTemplates_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub

    Private Sub btnOK_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        LoadTemplate()
    End Sub

End Class
