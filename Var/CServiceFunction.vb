''' <summary>
''' Static helpers over service settings stored as XML under the PRO_Services folder of the working
''' directory. FileName turns a bare name into that folder's .xml path. LoadServiceFolders reads a
''' file's Folders table into cFolder objects, and Find searches a list of headers by ID.
''' </summary>
Public Class CServiceFunction

    Private Shared pDirectory As String = SharedVariables.WorkingDirectoryPROOnly & "PRO_Services\"

    ''' <summary>
    ''' Scans the list in order and returns the first header whose ID matches exactly. It returns
    ''' Nothing when no header matches or the list is empty.
    ''' </summary>
    Public Shared Function Find(ByVal id As String, ByVal aService As ArrayList) As Var.cService.cHeader
        Dim i As Integer
        For i = 0 To aService.Count - 1
            Dim sendHeader As Var.cService.cHeader = aService(i)
            If id = sendHeader.ID Then
                Return sendHeader
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function LoadServiceFolders(ByVal fname As String) As ArrayList
        Dim sendSet As New System.Data.DataSet
        Dim sendRow As System.Data.DataRow
        Dim sendTable As System.Data.DataTable
        LoadServiceFolders = New ArrayList
        sendSet.ReadXml(FileName(fname))
        sendTable = sendSet.Tables("Folders")
        Dim sendFolder As cService.cFolder
        If sendTable Is Nothing Then Return Nothing
        For Each sendRow In sendTable.Rows
            sendFolder = New cService.cFolder(sendRow("Folder"))
            sendFolder.LoadFromXML(sendRow)
            LoadServiceFolders.Add(sendFolder)
        Next
    End Function

    Public Shared ReadOnly Property FileName(ByVal myfilename As String) As String
        Get
            ' A name containing the literal text *.xml is returned unchanged. Any other name gets
            ' the directory prepended and .xml appended.
            If myfilename.IndexOf("*.xml") > -1 Then Return myfilename
            Return pDirectory & myfilename & ".xml"
        End Get
    End Property

End Class
