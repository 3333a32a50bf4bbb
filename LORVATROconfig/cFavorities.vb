' Keeps favourite entries (note, path, URL, hash) in an XML file in the working directory's config
' folder, and moves one entry at a time between that file and this object's fields. CreateXML
' seeds the file with one row when it is absent. StoreToXML appends the current fields as a new
' row, and LoadFromXML fills the fields from the row whose Hash matches. Both read the file first,
' so CreateXML must run before them; otherwise the read fails and the error is shown in a message
' box.
Imports System.IO
Imports System.Data
Imports LORVATRO.Var

Public Class cFavorities
    ''' <summary>
    ''' The properties, StoreToXML and LoadFromXML all share these fields. They start as Nothing,
    ''' and StoreToXML will not write until all four are set.
    ''' </summary>
    Private pNote, pPath, pURL, pHash As String
    Private fileXML As String

    Public Sub New()
        pNote = Nothing : pPath = Nothing : pURL = Nothing : pHash = Nothing
        ' The path is built by plain concatenation, so WorkingDirectory must end with a path
        ' separator for the file to land inside its config folder.
        fileXML = SharedVariables.WorkingDirectory & "config\favorities.xml"
    End Sub

    Public Sub CreateXML()
        ' An existing file is left as it is, so the seed row is written only when the file is
        ' first created.
        If Not File.Exists(fileXML) Then
            Dim ds As DataSet
            Dim dr As DataRow
            Dim dt As New DataTable
            Dim LORVATRO_URL As String
            Dim LORVATRO_Path As String
            LORVATRO_URL = "http://203.0.113.10/WebServiceSUM/Service1.asmx"
            LORVATRO_Path = [SharedVariables].ApplicationDir & "RTU\TEMPLATE_SUM_config.xml"

            ' The table and dataset names become the XML element names. StoreToXML and LoadFromXML
            ' look the table up as "Favorities", so these names must match.
            dt.TableName = "Favorities"
            ds = New DataSet()
            ds.DataSetName = "Configuration"
            dt.Columns.Add("Note")
            dt.Columns.Add("Path")
            dt.Columns.Add("Url")
            dt.Columns.Add("Hash")
            dr = dt.NewRow()
            dt.Rows.Add(dr)
            dt.Rows(0).Item("Note") = "LORVATRO_SUM"
            dt.Rows(0).Item("Path") = LORVATRO_Path
            dt.Rows(0).Item("URL") = LORVATRO_URL
            ' The Hash column holds text, so the integer from GetHashCode is stored as its decimal
            ' string. The seed row hashes the service URL.
            dt.Rows(0).Item("Hash") = LORVATRO_URL.GetHashCode
            ds.Tables.Add(dt)
            ds.WriteXml(fileXML)
        End If
    End Sub

    Private Function Check() As Boolean
        ' Hash must be set even though StoreToXML stores a hash computed from the URL instead of
        ' this value.
        If pHash Is Nothing Then Throw New Exception("Hash code is missing")
        If pNote Is Nothing Then Throw New Exception("Note is missing")
        If pPath Is Nothing Then Throw New Exception("Path is missing")
        If pURL Is Nothing Then Throw New Exception("URL is missing")
        Return True
    End Function

    Public Function StoreToXML() As Boolean
        Try
            ' Check throws rather than returning False; a missing field is shown like any other
            ' error and False is returned.
            If Not Check() Then Return False
            Dim ds As DataSet
            Dim dr As DataRow
            Dim dt As DataTable
            ds = New DataSet()
            ds.ReadXml(fileXML)
            dt = ds.Tables("Favorities")
            dr = dt.NewRow()
            dr.Item("Note") = pNote
            dr.Item("Path") = pPath
            dr.Item("URL") = pURL
            ' The stored key comes only from the URL, so two entries with the same URL get the
            ' same key in LoadFromXML.
            dr.Item("Hash") = pURL.GetHashCode
            dt.Rows.Add(dr)
            ' WriteXml rewrites the whole file: every row that was read, plus the new one.
            ds.WriteXml(fileXML)
        Catch
            MsgBox(Err.Description)
            Return False
        End Try
        Return True
    End Function

    Public Function LoadFromXML(ByVal Hash As String) As Boolean
        Dim found As Boolean = False
        Try
            Dim ds As DataSet
            Dim dr As DataRow
            Dim dt As DataTable
            ds = New DataSet()
            ds.ReadXml(fileXML)
            dt = ds.Tables("Favorities")
            ' Every row is scanned. With duplicate hashes the last match wins, and with none the
            ' fields keep their values and False is returned.
            For Each dr In dt.Rows
                ' The cell and the argument are compared as text, so the caller passes the decimal
                ' string of the hash, such as the one getHash returns.
                If dr.Item("Hash") = Hash Then
                    pNote = dr.Item("Note")
                    pPath = dr.Item("Path")
                    pURL = dr.Item("URL")
                    found = True
                End If
            Next
        Catch
            MsgBox(Err.Description)
            Return False
        End Try
        Return found
    End Function

    Public ReadOnly Property getHash() As String
        Get
            ' Gives the same value that StoreToXML writes to the Hash column, as a string, so it
            ' can be passed straight to LoadFromXML. URL must be set before this is read.
            Return pURL.GetHashCode
        End Get
    End Property

    Public Property Hash() As String
        Get
            Return pHash
        End Get
        Set(ByVal value As String)
            pHash = value
        End Set
    End Property


    Public Property Note() As String
        Get
            Return pNote
        End Get
        Set(ByVal value As String)
            pNote = value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return pPath
        End Get
        Set(ByVal value As String)
            pPath = value
        End Set
    End Property


    Public Property URL() As String
        Get
            Return pURL
        End Get
        Set(ByVal value As String)
            pURL = value
        End Set
    End Property

End Class
