' Provides a dialog for editing a list of name/value header entries held in aF and shown in a
' grid. Load styles the grid columns and binds the grid to aF. Add and Delete change aF and then
' rebind the grid by setting DataSource to Nothing and back to aF. OK drops entries with a blank
' name or value, raises the shared UpdateSendHeaders event with the filtered list, and closes the
' dialog.
Imports LORVATRO.UI


Imports LORVATRO.UI.EPObutton

Public Class frmHeaders
    ''' <summary>
    ''' The event is Shared, so every subscriber hears updates raised by any instance of this form.
    ''' </summary>
    Public Shared Event UpdateSendHeaders(ByVal x As ArrayList)
    ''' <summary>
    ''' The caller's list is stored directly, so Add and Delete change that same list until
    ''' checkBlankHeaders swaps aF for a new one.
    ''' </summary>
    Public Sub New(Optional ByVal e_aF As ArrayList = Nothing)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        aF = e_aF
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Try
            EpOgrid1.DataSource = Nothing
            EpOgrid1.DataSource = aF
            checkBlankHeaders()

            ' aLORVATRO returns aF, which is now the filtered list, so subscribers never see blank
            ' entries.
            RaiseEvent UpdateSendHeaders(aLORVATRO)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' On any error the form closes without raising the event and without setting
            ' DialogResult to OK.
            Me.Close()
        End Try

    End Sub
    Private Sub checkBlankHeaders()
        Try
            Dim newArrayList As New ArrayList
            Dim header As ZensaLin.HTTPheaders
            For i As Integer = 0 To aF.Count - 1
                header = aF.Item(i)
                ' For example, Name "Accept" with Value "   " trims to length 0, so that entry is
                ' dropped.
                If Trim(header.Name).Length = 0 Or Trim(header.Value).Length = 0 Then
                Else
                    newArrayList.Add(header)
                End If
            Next
            ' Only aF is replaced, so the list originally passed in keeps its blank entries.
            aF = newArrayList
        Catch
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmHeaders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillHeaders()
            EpOgrid1.DataSource = Nothing
            EpOgrid1.DataSource = aF
            Try
                EpOgrid1.Select(0)
            Catch ex As Exception

            End Try
        Catch

        End Try
    End Sub
    Private Sub FillHeaders()
        Try
            Dim re As Integer = 20 'resolution
            EpOgrid1.TableStyles.Clear()
            EpOgrid1.DataSource = aF

            ' The styles were cleared just above, so this check is false and a fresh style is
            ' added on each call.
            If EpOgrid1.TableStyles.Contains("ArrayList") = False Then
                EpOgrid1.TableStyles.Add(LORVATRO.UI.EPOgrid.Style())
            End If

            '' My Code
            Dim col As Integer = 0
            Dim inv As Integer = 0
            If EpOgrid1.VisibleScrollbar = False Then
                ' With a width of 300, col is 98 and inv is 202 without a scrollbar, or 80 and 220
                ' with one.
                col = CInt(EpOgrid1.Width / 3 - 2)
            Else
                col = CInt((EpOgrid1.Width / 3) - re)
            End If
            inv = EpOgrid1.Width - col
            '' End
            Dim DataGridBoundColumn As DataGridTextBoxColumn
            DataGridBoundColumn = EpOgrid1.TableStyles.Item("ArrayList").GridColumnStyles(0)
            If DataGridBoundColumn Is Nothing = False Then
                DataGridBoundColumn.HeaderText = "Name"
                DataGridBoundColumn.Width = col
            End If
            DataGridBoundColumn = EpOgrid1.TableStyles.Item("ArrayList").GridColumnStyles(1)
            If DataGridBoundColumn Is Nothing = False Then
                DataGridBoundColumn.HeaderText = "Value"
                DataGridBoundColumn.Width = inv
            End If
        Catch
        End Try

    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.myClick
        Try
            Using frmad As New frmAddHeader
                Dim rezult As System.Windows.Forms.DialogResult
                rezult = frmad.ShowDialog()
                If rezult = Windows.Forms.DialogResult.OK Then
                    Dim h As New ZensaLin.HTTPheaders
                    h.Name = frmad.txtName.Text
                    h.Value = frmad.txtValue.Text
                    aF.Add(h)
                    EpOgrid1.DataSource = Nothing
                    EpOgrid1.DataSource = aF
                    ' Rebinding may move the current row, so the row the grid reports as current
                    ' is selected again.
                    EpOgrid1.Select(EpOgrid1.CurrentRowIndex)
                End If
                frmad.TopMost = False
                Me.TopMost = True
            End Using
        Catch

        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.myClick
        Try
            Dim myIndex As Integer = EpOgrid1.CurrentCell.RowNumber
            Dim h As New ZensaLin.HTTPheaders
            Try

                ' When the last row is selected, an empty entry is appended first, so after the
                ' removal a blank entry stays at the end of the list.
                If aF.Count - 1 = EpOgrid1.CurrentRowIndex Then
                    aF.Add(h)
                End If

                EpOgrid1.DataSource = Nothing
                EpOgrid1.DataSource = aF
                h = aF.Item(myIndex)
                aF.Remove(h)
                EpOgrid1.DataSource = Nothing
                EpOgrid1.DataSource = aF
                FillHeaders()
                ' On the first row this selects -1; any failure here is caught and ends the
                ' handler.
                EpOgrid1.Select(EpOgrid1.CurrentRowIndex - 1)
            Catch ex As Exception
                Exit Sub
            End Try

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' aF is also exposed as aLORVATRO; both give the same list.
    ''' </summary>
    Public aF As ArrayList
    Public Property aLORVATRO() As ArrayList
        Get
            Return aF
        End Get
        Set(ByVal Value As ArrayList)
            aF = Value
        End Set
    End Property


    ''' <summary>
    ''' Runs the same filtering and event as OK but leaves the dialog open.
    ''' </summary>
    Private Sub btnUpdate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        checkBlankHeaders()
        RaiseEvent UpdateSendHeaders(aLORVATRO)

    End Sub

    Private Sub btnClose_myClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnClose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Me.Close()
    End Sub


End Class
