' Path helpers, a settings holder and XML utilities. myDir keeps a location as directory, file
' name, full path and relative path strings, and converts them between backslash form and
' forward-slash FTP form; the conversions read the stored fields each time, so those fields must
' be set first. XMLEPOTab only carries XML and XSL file settings. FormatXML parses an XML string,
' saves it to a temporary file, reads it back through LoadSTREAM, and turns every failure into an
' empty string.
Option Explicit On 

Imports System.Data.OleDb


#Region " directories mydir "

Public Class myDir

    Protected pDirPath As String
    Protected pFileName As String
    Protected pFullPath As String
    Protected pFTPFile As Object
    Protected pFTPDir As Object

    Protected pRelativePath As String
    Protected pFile As String

#Region "Funkce pro File property"

    Public Property DirPath() As String
        Get
            Return pDirPath
        End Get
        Set(ByVal Value As String)
            pDirPath = Value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return pFileName
        End Get
        Set(ByVal Value As String)
            pFileName = Value
        End Set
    End Property

    Public Property File() As String
        Get
            Return pFile
        End Get
        Set(ByVal Value As String)
            pFile = Value
        End Set
    End Property
#End Region

    Public Property FullPath() As String
        Get
            Return pFullPath
        End Get
        Set(ByVal Value As String)
            pFullPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Drops the first two characters and turns backslashes into slashes, so "C:\data\in\" becomes
    ''' "/data/in/". DirPath must be set and at least two characters long, or Substring throws.
    ''' </summary>
    Public ReadOnly Property DirPathtoFTP() As String
        Get
            Dim pftp As String

            pftp = pDirPath.Substring(2, pDirPath.Length - 2)
            pftp = pftp.Replace("\", "/")
            Return pftp
        End Get
    End Property


    Public ReadOnly Property FullPathtoFTP() As String
        Get
            Dim pftp As String

            pftp = pFullPath.Substring(2, pFullPath.Length - 2)
            pftp = pftp.Replace("\", "/")
            Return pftp
        End Get
    End Property

    ''' <summary>
    ''' Plain concatenation with no separator added, so DirPath must already end in a backslash:
    ''' "C:\in\" and "a.xml" give "C:\in\a.xml".
    ''' </summary>
    Public ReadOnly Property fullFile() As String
        Get
            Return pDirPath & pFileName
        End Get
    End Property

    ''' <summary>
    ''' Strips a leading backslash before converting slashes, so a leading "/" survives as "\":
    ''' "/data/a.xml" becomes "\data\a.xml". FTPtoDirPath converts first and then strips, and it
    ''' returns "" for Nothing.
    ''' </summary>
    Public ReadOnly Property FTPtoFullPath() As String
        Get
            Dim pFTP As String = pFullPath
            If pFTP.StartsWith("\") Then pFTP = pFTP.Remove(0, 1)
            pFTP = pFTP.Replace("/", "\")
            Return pFTP
        End Get
    End Property

    Public ReadOnly Property FTPtoDirPath() As String
        Get
            If pDirPath Is Nothing Then Return ""
            Dim pFTP As String = pDirPath
            pFTP = pFTP.Replace("/", "\")
            If pFTP.StartsWith("\") Then pFTP = pFTP.Remove(0, 1)
            Return pFTP
        End Get
    End Property


    Public Property FTPFile() As Object
        Get
            Return pFTPFile
        End Get
        Set(ByVal Value As Object)
            pFTPFile = Value
        End Set
    End Property

    Public Property FTPDir() As Object
        Get
            Return pFTPDir
        End Get
        Set(ByVal Value As Object)
            pFTPDir = Value
        End Set
    End Property

#Region "Relativní cesty"

    Public Property RelativePath() As String
        Get
            Return pRelativePath
        End Get
        Set(ByVal Value As String)
            pRelativePath = Value
        End Set
    End Property

    Public ReadOnly Property RelativePathFTP() As String
        Get
            Return Replace(pRelativePath, "\", "/")
        End Get
    End Property

    ''' <summary>
    ''' Builds cumulative prefixes, so "a/b/c" gives "a", "a/b" and "a/b/c". A path with no slash
    ''' gives one entry, and an empty path none. The search starts after index 0, so a leading slash
    ''' does not make an empty segment.
    ''' </summary>
    Public ReadOnly Property RelativePathSegment() As ArrayList
        Get
            Dim result As ArrayList = New ArrayList
            Dim poz As Integer = 0
            Dim msource As String = pRelativePath.Replace("\", "/")
            Dim mPart As String = ""
            ' Checking poz + 1 against the length keeps the IndexOf start inside the string. Each
            ' pass moves poz to the next slash and keeps the text before it: for "a/b/c" the
            ' passes stop at 1 and 3, giving "a" and "a/b".
            While poz + 1 < msource.Length AndAlso msource.IndexOf("/", poz + 1) <> -1
                poz = msource.IndexOf("/", poz + 1)

                mPart = msource.Substring(0, poz)
                If poz <> -1 Then result.Add(mPart)
            End While
            ' The remainder from the last slash is appended to the last prefix, so "a/b" plus "/c"
            ' gives "a/b/c". With no slash, mPart is still "" and the whole path is added.
            If poz < msource.Length Then
                result.Add(mPart & msource.Substring(poz))
            End If
            Return result
        End Get
    End Property

#End Region

End Class

#End Region

Public Class SharedClassClasses
    ''' <summary>
    ''' Stores file names and an XSL flag; UseXSL starts False.
    ''' </summary>
    Public Class XMLEPOTab
        Private pFileNameXML As String
        Private pFileNameXSL As String
        Private pUseXSL As Boolean = False
        Private pFileNameSend As String


        Public Property FileNameXML() As String
            Get
                Return pFileNameXML
            End Get
            Set(ByVal Value As String)
                pFileNameXML = Value
            End Set
        End Property

        Public Property FileNameXSL() As String
            Get
                Return pFileNameXSL
            End Get
            Set(ByVal Value As String)
                pFileNameXSL = Value
            End Set
        End Property

        Public Property UseXSL() As Boolean
            Get
                Return pUseXSL
            End Get
            Set(ByVal Value As Boolean)
                pUseXSL = Value
            End Set
        End Property

        Public Property FileNameSend() As String
            Get
                Return pFileNameSend
            End Get
            Set(ByVal Value As String)
                pFileNameSend = Value
            End Set
        End Property

    End Class

End Class

Public Class SharedFunctions

#Region " FormatXML "
    Public Shared Function FormatXML(ByVal inputXML As String) As String
        Dim xDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
        ' With no resolver set, LoadXml does not fetch external resources such as DTDs referenced
        ' by the input.
        xDoc.XmlResolver = Nothing
        Dim outputXML As String = ""
        ' Empty input returns before any file is touched. Nothing is not handled and throws here,
        ' outside the Try.
        If inputXML.Length = 0 Then
            Return ""
        End If

        Try
            ' A GUID name gives each call its own file under WorkingDirectory\XML. The folder must
            ' already exist, or Save fails and the result is "".
            Dim tmpfilename As String = Var.SharedVariables.WorkingDirectory & "\XML\" & System.Guid.NewGuid().ToString() & ".xml"
            xDoc.LoadXml(inputXML)
            xDoc.Save(tmpfilename)
            outputXML = LoadSTREAM(tmpfilename)
            System.IO.File.Delete(tmpfilename)
        Catch
            Return ""
        End Try

        Return outputXML
    End Function
#End Region

#Region " LoadSTREAM "
    ''' <summary>
    ''' Any exception from the reader becomes an empty string, so FormatXML cannot tell a failed
    ''' read from an empty file.
    ''' </summary>
    Public Shared Function LoadSTREAM(ByVal FileName As String) As String

        Dim pXml As String
        pXml = Nothing
        Try
            pXml = Var.Utils.LoadStreamWithEncodingDetection(FileName)
            Return pXml

        Catch
            Return ""
        End Try
    End Function
#End Region

End Class

