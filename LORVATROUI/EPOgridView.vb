' Customises a DataGridView for list display. The constructor applies fixed appearance and
' behaviour settings through EPOproperty, and the event handlers turn keyboard and mouse actions
' into custom events or small actions. Insert, Delete and Ctrl+V are raised as onIns, onDel and
' onPast for the hosting form to act on. Double-clicking a column header hides that column, and
' double-clicking an EMAIL cell opens the mail handler. Errors in these handlers are swallowed
' without a message.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports MAIN.VAR.SharedVariables

''' -----------------------------------------------------------------------------
''' <summary>
''' personalizzazioni controllo DataGRID
''' </summary>
''' <remarks>
''' Proprieta' controllo
''' </remarks>
''' -----------------------------------------------------------------------------
Partial Public Class EPOgridView
    Inherits System.Windows.Forms.DataGridView
#Region " informazioni generali "
    '----------------------------------------------------------------------------------------------
    ' Classe che gestisce le varie proprieta' dell'oggetto DataGrid del framework
    ' e le varie personalizzazioni
    '
    ' Nome                  :	EPOgrid
    ' Descrizione           :	Proprieta' controllo
    '----------------------------------------------------------------------------------------------
#End Region

#Region " Metodi A-Z "
    '----------------------------------------------------------------------------------------------
    ' 		    Dispose
    '           EPOproperty
    '           VisibleScrollbar
    '----------------------------------------------------------------------------------------------
#End Region
#Region " eventi "
    ' aggiunta evento su tasto premuto
    Public Event onIns(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' AllowUserToDeleteRows is False, so the grid removes nothing on Delete and any deletion is
    ''' left to the subscriber.
    ''' </summary>
    Public Event onDel(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event onPast(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region " Funzioni - Proprieta' - Eventi "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'setta le proprietà
        EPOproperty()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' All assignments run inside one Try, so an exception stops the remaining ones silently.
    ''' </summary>
    Public Sub EPOproperty()
        Try
            'settaggi dimensioni griglia

            Me.AllowUserToAddRows = False
            Me.AllowUserToDeleteRows = False
            Me.AllowUserToOrderColumns = True
            ' DisplayedCells sizes columns and rows from the visible cells only, so sizes can
            ' change as the user scrolls.
            Me.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            Me.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            Me.BackgroundColor = Color.Gainsboro
            Me.BorderStyle = BorderStyle.None
            Me.Location = New Point(0, 0)
            ' Together with FullRowSelect, at most one whole row is selected at a time.
            Me.MultiSelect = False
            Me.RowHeadersWidth = 10
            Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Me.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable '17.03.2013 non piu' utilizzato
            '
        Catch
            '
        End Try
    End Sub

    Public ReadOnly Property MyWidth As Integer
        Get
            ' For example, a 300-pixel grid gives 280. The 20 pixels are a fixed amount and are
            ' not measured from the scrollbar.
            Return Me.Width - 20
        End Get
    End Property
#End Region
    '----------------------- gestione eventi ------------------------------------------
    '   
    ' Al doppio click su una cella con campo mail lancia il client di posta
    '
    Private Sub EPOgridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellDoubleClick
        Try
            ' The column Name, not its header text, is upper-cased before comparing, so Email or
            ' eMail also match.
            If Columns(e.ColumnIndex).Name.ToUpper = "EMAIL" Then
                ' A header double-click gives RowIndex -1, where the indexer throws and the Catch
                ' ignores it. A Nothing value also throws, while DBNull yields a bare mailto:.
                Dim eMail As String = "mailto:" & Me(e.ColumnIndex, e.RowIndex).Value.ToString
                ' Process.Start passes the mailto URI to the shell, which opens the program
                ' registered for that scheme.
                Process.Start(eMail)
            End If
        Catch
        End Try
    End Sub
    Private Sub EPOgridView_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Me.ColumnHeaderMouseClick

    End Sub

    Private Sub EPOgridView_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Me.ColumnHeaderMouseDoubleClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Only a left double-click hides the column, and no handler in this class shows it
                ' again. The top-left header cell has ColumnIndex -1, which throws and is ignored.
                Columns(e.ColumnIndex).Visible = False
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError at all stops the grid from showing its default error dialog for bad cell
    ''' values.
    ''' </summary>
    Private Sub EPOgridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles Me.DataError
        Try

        Catch ex As Exception

        End Try

    End Sub


    Private Sub EPOgridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' Insert and Delete check only KeyCode, so they fire with any modifiers. The paste
            ' test requires Control alone, so Ctrl+Shift+V raises nothing.
            If e.KeyCode = Keys.Insert Then
                ' genera evento back 
                RaiseEvent onIns(sender, e)
            ElseIf e.KeyCode = Keys.Delete Then
                ' genera evento back 
                RaiseEvent onDel(sender, e)
            ElseIf e.Modifiers = Keys.Control And e.KeyCode = Keys.V Then
                ' genera evento back 
                RaiseEvent onPast(sender, e)
            End If
        Catch
        End Try
    End Sub
End Class
