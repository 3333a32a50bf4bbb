Imports System.Windows.Forms

''' <summary>
''' Inside LORVATRO.UI this name hides System.Windows.Forms.MessageBox.
''' </summary>
Public Class MessageBox
    Shared Function Show(ByVal Text As String, ByVal Dlg As msgboxLORVATRO.dlg) As DialogResult
        Dim mybox As New msgboxLORVATRO(Dlg, Text, "", "", "")
        Return mybox.ShowDialog()
    End Function

End Class
