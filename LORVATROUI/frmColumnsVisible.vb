''' <summary>
''' Form based on LORVATRO.UI.frmUI that receives a list at construction and walks it in
''' LoadColumns; its OK button just closes the form.
''' </summary>
Public Class frmColumnsVisible
    Inherits LORVATRO.UI.frmUI

    Private pColumns As System.Collections.ArrayList = New System.Collections.ArrayList

    Public Sub New(ByVal Columns As System.Collections.ArrayList)
        Me.InitializeComponent()
        ' Keeps the caller's ArrayList reference rather than a copy.
        pColumns = Columns
        Me.LoadColumns()
    End Sub

    Private Sub btnOK_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Me.Close()
    End Sub

    Private Sub LoadColumns()
        Dim newColumn As New System.Windows.Forms.DataGridViewTextBoxColumn
        ' One pass per list entry; an empty list gives none.
        For i As Integer = 0 To pColumns.Count - 1

            newColumn = New System.Windows.Forms.DataGridViewTextBoxColumn


        Next

    End Sub


End Class
