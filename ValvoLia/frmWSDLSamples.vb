' Shows a dialog that lets the user pick a WSDL sample from a list downloaded over HTTP when the
' form loads. Load fetches the list, fills ListView1 and selects the last entry after sorting. OK
' and double-click both go through Open, which returns a DialogResult of OK only when an item is
' selected. The caller then reads WSDL.
Imports LORVATRO.UI
Public Class frmWSDLSamples
    Inherits LORVATRO.UI.frmUI

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


#Region " Vars "


    Public FileName As String = Nothing

#End Region


    Private Sub frmWSDLSamples_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SSL As Boolean = False

        Dim aParams As New ArrayList
        Dim aHeaders As New ArrayList

        Dim data As String

        Dim myHTTP As New ZensaLin.HTTP

        ' The proxy user, firewall flag, firewall host and proxy password are read from the saved
        ' options in the working directory and passed to GetData.
        Dim proxyUser As String = LORVATRO.config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)
        Dim UseFireWall As Boolean
        Try
            ' If the stored value is missing or is not valid boolean text, the conversion throws,
            ' and the firewall setting falls back to False.
            UseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
        Catch ex As Exception
            UseFireWall = False
        End Try
        Dim proxyPass As String = LORVATRO.config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
        Dim fireHost As String = LORVATRO.config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)


        data = myHTTP.GetData("http://www.wsdl-samples.example/myWSDLSamples.php", "", "", 10, aHeaders, "GET", aParams, SSL, Nothing, UseFireWall, fireHost, proxyUser, proxyPass)

        Try
            Dim list As ListViewItem

            Dim StringReader1 As New System.IO.StringReader(data)
            Dim xmlDoc As New System.Xml.XmlDocument()
            With xmlDoc
                .Load(StringReader1)
            End With
            ' Each WSDL element under Store must hold at least two child nodes. The first child's
            ' text becomes the item text, and the second child's text becomes its subitem.
            Dim nods As Xml.XmlNodeList = xmlDoc.SelectNodes("/Store/WSDL")
            Dim node As Xml.XmlNode
            For Each node In nods
                list = New ListViewItem
                list.Text = node.ChildNodes.Item(0).InnerText
                list.SubItems.Add(node.ChildNodes.Item(1).InnerText)
                Me.ListView1.Items.Add(list)
            Next
        Catch ex As Exception
            ' When parsing fails, only a message is shown. Any items already added stay in the
            ' list, and the sort and selection below still run.
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Critical)
        End Try

        Me.ListView1.Sort()
        If Me.ListView1.Items.Count > 0 Then
            ' After sorting, the last item is selected and focused, so OK works at once whenever
            ' the list is not empty.
            Me.ListView1.Items.Item(Me.ListView1.Items.Count - 1).Selected = True
            Me.ListView1.FocusedItem = Me.ListView1.Items.Item(Me.ListView1.Items.Count - 1)
        End If

    End Sub

    Private Sub btnCancel_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Call Open()
    End Sub

    ''' <summary>
    ''' Read this after an OK result. Open only returns OK when an item is selected, and with no
    ''' selection, index 0 is out of range.
    ''' </summary>
    Public ReadOnly Property WSDL() As String
        Get
            Return ListView1.SelectedItems(0).Text
        End Get
    End Property

    Private Sub Open()
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Open()
    End Sub

    ''' <summary>
    ''' Returns False when FileName is Nothing or ReadXml throws. Otherwise it fills Description and
    ''' Destination from the first row of the Configuration table.
    ''' </summary>
    Private Function LoadItem(ByVal FileName As String, ByRef Destination As String, ByRef Description As String) As Boolean
        Dim setData As New DataSet
        Dim dt As DataTable
        Dim dr As DataRow

        Try
            If Not FileName Is Nothing Then
                setData.ReadXml(FileName)
            Else
                Return False
            End If
        Catch
            Return False
        End Try

        dt = setData.Tables("Configuration")

        With dt
            dr = .Rows(0)
            If Not .Columns.Contains("Description") Then
            Else
                Description = dr.Item(UCase("Description"))
                Destination = dr.Item(UCase("URL"))
                Return True
            End If
        End With
    End Function
End Class
