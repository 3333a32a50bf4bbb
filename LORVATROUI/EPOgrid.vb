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
Partial Public Class EPOgrid
    Inherits System.Windows.Forms.DataGrid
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

#Region " Funzioni - Proprieta' - Eventi "
    ''' <summary>
    ''' Properties are applied first and table styles are cleared last, so the grid starts with no
    ''' style. Callers add one themselves, for example the one from Style().
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'setta le proprietà
        EPOproperty()
        'visualizzo riga in basso orizzontale
        TableStyles.Clear()
        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Sets the shared look. An exception is swallowed, so a failing setter leaves every later
    ''' setting unapplied.
    ''' </summary>
    Public Sub EPOproperty()
        Try
            'settaggi dimensioni griglia
            Me.BackgroundColor = EPOcolors.backColorControls
            Me.BorderStyle = BorderStyle.None
            Me.CaptionVisible = False
            'appiattimento graphic
            Me.FlatMode = True
            Me.Font = New Font("Microsoft Sans Serif", 8)
            Me.Location = New Point(0, 0)
            '25/02/2006 tolgo riga header
            Me.RowHeaderWidth = 0
            Me.AllowSorting = True
            '
        Catch
            '
        End Try
    End Sub

    ''' <summary>
    ''' Reports the visibility of the first child whose type is exactly VScrollBar, so a subclass is
    ''' not matched. Returns False when no such child exists or an error occurs.
    ''' </summary>
    Public Function VisibleScrollbar() As Boolean
        Dim pos As Integer
        Try
            '
            For pos = 0 To Me.Controls.Count - 1
                If Me.Controls(pos).GetType Is GetType(VScrollBar) Then
                    If Me.Controls(pos).Visible Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Next
            Return False
        Catch
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Grid width less 20 pixels, so 300 gives 280. A width under 20 gives a negative value.
    ''' </summary>
    Public ReadOnly Property MyWidth As Integer
        Get
            Return Me.Width - 20
        End Get
    End Property


    '---------------------------------------------------------------------------
    ' 	creazione stile grafico
    '---------------------------------------------------------------------------
    Public Shared Function Style() As DataGridTableStyle
        ' Builds a new style on each call. The mapping name "ArrayList" makes the grid apply it
        ' when bound to an ArrayList, so every column gets this look without a style of its own.
        ' On failure it shows the error and returns Nothing, which callers must allow for.
        Dim StileGriglia As DataGridTableStyle
        Try
            '
            StileGriglia = New DataGridTableStyle

            'stile standard per object ArrayList che 
            ' serve ad applicare lo stile a tutte le colonne evitando di doverlo
            'definire ogni volta che si crea una colonna
            StileGriglia.MappingName = "ArrayList"
            With StileGriglia
                '
                .AlternatingBackColor = Color.White
                .BackColor = EPOcolors.backColorControls
                .ForeColor = Color.Black
                .GridLineColor = EPOcolors.backColorControlsDark
                ' No grid lines are drawn, so rows are told apart only by the alternation of White
                ' and backColorControls.
                .GridLineStyle = DataGridLineStyle.None
                .HeaderBackColor = EPOcolors.backColorControlsDark
                .HeaderFont = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
                .HeaderForeColor = Color.Black
                .LinkColor = Color.Teal
                .SelectionBackColor = EPOcolors.foreColorControls
                .SelectionForeColor = Color.Blue
                '
                '25/02/2006 tolgo lateral riga
                .RowHeadersVisible = False
                '25/02/2006 tolgo header riga
                .RowHeaderWidth = 5

            End With
            '
            Style = StileGriglia

        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
            Return Nothing
        Finally
            '
        End Try
        '--------------------------------------------------------
    End Function
#End Region


End Class
