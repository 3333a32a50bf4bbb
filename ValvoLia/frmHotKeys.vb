''' <summary>
''' Lists the main window's keyboard shortcuts (the keys frmMain's KeyDown handlers react to).
''' </summary>
Public Class frmHotKeys
    Inherits LORVATRO.UI.frmUI

    Friend WithEvents lstKeys As ListView

    Public Sub New()
        lstKeys = New ListView
        lstKeys.View = View.Details
        lstKeys.Dock = DockStyle.Fill
        lstKeys.FullRowSelect = True
        lstKeys.Columns.Add("Key", 120)
        lstKeys.Columns.Add("Action", 260)
        ' Each inner array is one row, given as a key and then its action, in the order of the two
        ' columns above. A row here only lists a shortcut and does not bind the key.
        For Each k As String() In New String()() { _
                New String() {"Enter", "Get (URL box)"}, _
                New String() {"Shift+Enter", "Post (URL box)"}, _
                New String() {"Ctrl+V", "Paste URL (URL box)"}, _
                New String() {"Ctrl+N", "New tab"}, _
                New String() {"Ctrl+O", "Open file"}, _
                New String() {"Ctrl+S", "Save tab"}, _
                New String() {"Ctrl+W", "Close tab"}}
            ' The ListViewItem(String()) constructor uses the first string as the item text and
            ' the second as its subitem.
            lstKeys.Items.Add(New ListViewItem(k))
        Next
        Me.Controls.Add(lstKeys)
        ' A width of 400 holds both columns (120 + 260 = 380) with 20 pixels to spare.
        Me.ClientSize = New Size(400, 200)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Hot Keys"
    End Sub
End Class
