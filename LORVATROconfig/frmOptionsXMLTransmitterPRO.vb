' Options dialog that writes its control values back into the options table. On Save the user
' confirms, and SaveConfig copies each panel control whose name starts with "save" into the first
' row of that table, in a column named after the control. The file is rewritten only when a value
' differs. The form closes after Save whatever the answer or outcome, and save errors are shown in
' a warning box rather than passed on.
Imports LORVATRO.UI
Imports System.Data
Imports Var.SharedVariables
Imports LORVATRO.Secure

Public Class frmOptionsXMLTransmitterPRO
    Inherits frmUI
    Private pFile As String

    Private Sub btnSave_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.myClick
        Dim klik As MsgBoxResult
        Dim msg As New LORVATRO.UI.msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.yesno, "Save changes?", ApplicationName, , )
        klik = msg.ShowDialog()
        ' Only Yes saves; any other answer still reaches Close below.
        If klik = vbYes Then
            Try
                SaveConfig()
            Catch
                Dim msgWarning As New LORVATRO.UI.msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.warning, "Saving was not successfull!" + vbNewLine + Err.Description, ApplicationName, , )
                msgWarning.ShowDialog()
            End Try
        End If
        Me.Close()
    End Sub

    Private Sub btnClose_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub

    Private Sub SaveConfig(Optional ByVal file As String = "")
        Dim ds As System.Data.DataSet
        Dim dt As System.Data.DataTable
        Dim ctrl, ctrl2 As Object
        Dim changed As Boolean
        Dim res As String

        ' The table is read through options.GetTable with the given name ("" by default), but the
        ' result is always written to config\options.xml under WorkingDirectory.
        ds = options.GetTable(file)
        changed = False
        res = Nothing
        dt = ds.Tables(0)
        ' Only panels placed directly on the form are searched, and only their direct children;
        ' controls nested deeper are not seen.
        For Each ctrl In Controls
            If TypeOf (ctrl) Is System.Windows.Forms.Panel Then
                For Each ctrl2 In ctrl.controls
                    If ctrl2.Name.StartsWith("save") Then
                        If TypeOf (ctrl2) Is EPOtextbox Then
                            ' The tag is compared without regard to case. Matching text goes
                            ' through myCode.makeCode in Decrypt mode before it is stored.
                            If UCase(ctrl2.tag) = UCase("Decrypt") Then
                                res = myCode.makeCode(ctrl2.Text, myCode.enm.Decrypt)
                            Else
                                res = ctrl2.Text
                            End If
                        ElseIf TypeOf (ctrl2) Is NumericUpDown Then
                            ' Value and Checked reach the string res through late binding, so a
                            ' number is stored as its decimal text and a check box as "True" or
                            ' "False".
                            res = ctrl2.value
                        ElseIf TypeOf (ctrl2) Is CheckBox Then
                            res = ctrl2.checked
                        End If
                        If Not res Is Nothing Then
                            ' A control with no matching column gets a new column in row 0, which
                            ' counts as a change. A control that has a column is written only when
                            ' its text differs.
                            If Not dt.Columns.Contains(ctrl2.name) Then
                                dt.Columns.Add(ctrl2.name)
                                dt.Rows(0).Item(ctrl2.name) = res
                                changed = True
                            Else
                                If dt.Rows(0).Item(ctrl2.name) <> res Then
                                    dt.Rows(0).Item(ctrl2.name) = res
                                    changed = True
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' When every value already matched, nothing is written and the file stays as it was.
        If changed Then
            ds.WriteXml(WorkingDirectory & "config\options.xml")
        End If
        dt = Nothing
    End Sub


    Private Sub frmOptionsXMLTransmitterPRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
