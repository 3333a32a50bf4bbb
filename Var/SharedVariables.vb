' Holds process-wide settings in shared fields and properties: application identity and version,
' licence and status flags, spreadsheet settings, command-line values and the per-user and
' all-user data folders. Setting Argument trims the command line and runs Parse, which splits up
' to three bracketed groups into StartParameter, SendFileOriginal and SendFile, whose setters
' strip the brackets. GetTable creates config\options.xml with defaults when it is absent and
' loads it, and returnValue and TxtEditor read one option from its first row. The folder getters
' rebuild their paths from the system special folders on every read and create missing
' directories, and two of them write the same backing field.
Imports System.Management
Imports System.Data
Public Class SharedVariables

    ' Whether frmUI windows (LORVATRO.UI) open on top of others; moved here from
    ' LORVATRO.UI.SharedVariables, whose name collided with this class wherever both are imported.
    Public Shared Property TopMost As Boolean = False

#Region "Open application status"
    ''' <summary>
    ''' Used as a counter of open requests: each True assignment to OpenStatus adds one entry and
    ''' each False assignment removes one, and the stored values themselves are never read.
    ''' </summary>
    Private Shared abOpenStatus As New ArrayList

    ''' <summary>
    ''' Reads True while more True than False assignments are outstanding; for example True, True,
    ''' False leaves one entry, so it still reads True. A False with no entries left is ignored, so
    ''' the count never goes below zero.
    ''' </summary>
    Public Shared Property OpenStatus() As Boolean
        Get
            If abOpenStatus.Count > 0 Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal bStatus As Boolean)
            If bStatus Then
                abOpenStatus.Add(True)
            Else
                If abOpenStatus.Count > 0 Then
                    abOpenStatus.RemoveAt(abOpenStatus.Count - 1)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Drops every outstanding open request at once, so OpenStatus reads False until the next True
    ''' assignment.
    ''' </summary>
    Public Shared Sub ClearStatus()
        abOpenStatus.Clear()
    End Sub

#End Region

    Private Shared pApplicationName As String
    Private Shared pVersionMinor As Integer
    Private Shared pVersionMajor As Integer
    Private Shared pBuild As Integer
    Private Shared pRevision As Integer
    Private Shared pApplicationNameEXE As String

    ''' <summary>
    ''' Starts as the folder that holds the executing assembly's file, without a trailing separator;
    ''' the ApplicationDir getter adds one.
    ''' </summary>
    Private Shared pApplicationDir As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)
    Private Shared pApplicationShortCut As String = "XML"
    Private Shared pStartUP As Boolean = False
    Private Shared pLicenceName As String = "XMLTR"
    Private Shared pFreeMonth As Integer = 3
    Private Shared pStartParameter As String = ""

    Private Shared pConfigFile As String = Nothing
    Private Shared pRecognizeFile As Boolean = True
    Private Shared pSendFile As String = Nothing
    Private Shared pArgument As String = Nothing

    ''' <summary>
    ''' The default status is freeware; the two flags are independent, and nothing in this class
    ''' keeps them mutually exclusive.
    ''' </summary>
    Private Shared pFreeware As Boolean = True
    Private Shared pShareware As Boolean = False

    Public Shared aTempPath As New ArrayList
    Private Shared pStorageDirectory As String
    Private Shared pAdmin As Boolean
    Private Shared pSendFileOriginal As String

    Private Shared pConfigFileType As enmConfigFileType


#Region "Spreadsheet Settings"
    ''' <summary>
    ''' Spreadsheet settings are stored as plain strings, including the port, the timeout and the
    ''' yes/no options; this class neither parses nor checks them.
    ''' </summary>
    Public Shared SpreadsheetDestination As String
    Public Shared SpreadsheetUser As String
    Public Shared SpreadsheetPassword As String
    Public Shared SpreadsheetTimeOut As String
    Public Shared SpreadsheetHeader1 As String
    Public Shared SpreadsheetHeader1Value As String
    Public Shared SpreadsheetHeader2 As String
    Public Shared SpreadsheetHeader2Value As String
    Public Shared SpreadsheetHeader3 As String
    Public Shared SpreadsheetHeader3Value As String
    Public Shared SpreadsheetHeader4 As String
    Public Shared SpreadsheetHeader4Value As String
    Public Shared SpreadsheetHeader5 As String
    Public Shared SpreadsheetHeader5Value As String
    Public Shared SpreadsheetPort As String
    Public Shared SpreadsheetAskPassword As String
    Public Shared SpreadsheetStorePassword As String

    Public Shared SpreadsheetDisplayResultTXT As String
    Public Shared SpreadsheetDisplayResultExcel As String
    Public Shared SpreadsheetUseXSL As String
    Public Shared SpreadsheetStyleSheetFileName As String
#End Region
#Region "Application Status"
    Public Shared Property Freeware() As Boolean
        Get
            Return pFreeware
        End Get
        Set(ByVal Value As Boolean)
            pFreeware = Value
        End Set
    End Property
    Public Shared Property Shareware() As Boolean
        Get
            Return pShareware
        End Get
        Set(ByVal Value As Boolean)
            pShareware = Value
        End Set
    End Property


    Public Shared Property Build() As Integer
        Get
            Return pBuild
        End Get
        Set(ByVal Value As Integer)
            pBuild = Value
        End Set
    End Property

    Public Shared Property Revision() As Integer
        Get
            Return pRevision
        End Get
        Set(ByVal Value As Integer)
            pRevision = Value
        End Set
    End Property

    Public Shared Property StorageDirectory() As String
        Get
            Return pStorageDirectory
        End Get
        Set(ByVal Value As String)
            pStorageDirectory = Value
        End Set
    End Property

    ''' <summary>
    ''' Both accessors remove square brackets, so a value that arrives from Parse with its opening
    ''' bracket reads back bare; for example "[abc" becomes "abc".
    ''' </summary>
    Public Shared Property StartParameter() As String
        Get
            pStartParameter = pStartParameter.Replace("[", "")
            pStartParameter = pStartParameter.Replace("]", "")
            Return pStartParameter
        End Get
        Set(ByVal Value As String)
            pStartParameter = Value
            pStartParameter = pStartParameter.Replace("[", "")
            pStartParameter = pStartParameter.Replace("]", "")
        End Set
    End Property


    Public Shared Property ApplicationShortCut() As String
        Get
            Return pApplicationShortCut
        End Get
        Set(ByVal Value As String)
            pApplicationShortCut = Value
        End Set
    End Property

    Public Shared Property FreeMonth() As Integer
        Get
            Return pFreeMonth
        End Get
        Set(ByVal Value As Integer)
            pFreeMonth = Value
        End Set
    End Property


    Public Shared Property Admin() As Boolean
        Get
            Return pAdmin
        End Get
        Set(ByVal Value As Boolean)
            pAdmin = Value
        End Set
    End Property

    Public Shared ReadOnly Property ApplicationService() As String
        Get
            Return "XMLTransmitterPRO listener"
        End Get
    End Property

    Public Shared Property ApplicationName() As String
        Set(ByVal Value As String)
            pApplicationName = Value
        End Set
        Get
            Return pApplicationName
        End Get
    End Property

    Public Shared Property ApplicationNameEXE() As String
        Set(ByVal Value As String)
            pApplicationNameEXE = Value
        End Set
        Get
            Return pApplicationNameEXE
        End Get
    End Property
    Public Shared Property VersionMinor() As Integer
        Set(ByVal Value As Integer)
            pVersionMinor = Value
        End Set
        Get
            Return pVersionMinor
        End Get
    End Property
    Public Shared Property VersionMajor() As Integer
        Set(ByVal Value As Integer)
            pVersionMajor = Value
        End Set
        Get
            Return pVersionMajor
        End Get
    End Property


    ''' <summary>
    ''' The getter appends a backslash when it is missing and keeps it in the field, so relative
    ''' names such as config\registration.xml can be concatenated directly. The stored value must
    ''' not be empty, because the getter indexes its last character.
    ''' </summary>
    Shared Property ApplicationDir() As String
        Get
            If Not pApplicationDir(pApplicationDir.Length - 1) = "\" Then
                pApplicationDir = pApplicationDir & "\"
            End If
            Return pApplicationDir
        End Get
        Set(ByVal Value As String)
            pApplicationDir = Value
        End Set
    End Property
    Public Shared ReadOnly Property HomePage() As String
        Get
            Return "http://www.xmlsender.example"
        End Get
    End Property
    Public Shared ReadOnly Property email() As String
        Get
            Return "support@xmlsender.example"
        End Get
    End Property


    ''' <summary>
    ''' Appends the major and minor version numbers to the stored base name; with major 2 and minor
    ''' 1 the base name gains the suffix 21. The setter stores only the base name.
    ''' </summary>
    Shared Property LicenceName() As String
        Get
            Return pLicenceName & VersionMajor & VersionMinor
        End Get
        Set(ByVal Value As String)
            pLicenceName = Value
        End Set
    End Property

    Shared Property StartUP() As Boolean
        Get
            Return pStartUP
        End Get
        Set(ByVal Value As Boolean)
            pStartUP = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads config\registration.xml under ApplicationDir and returns the TXTEMAIL field from the
    ''' first row of the first table. A missing file yields Nothing and a missing column yields the
    ''' fixed unregistered text, but a failure to read the file or an empty table is not caught here
    ''' and reaches the caller.
    ''' </summary>
    Shared ReadOnly Property customerEMAIL() As String
        Get
            Dim lscustomerEMAIL As String
            Dim tmpfileName As String
            Dim dsdisplayfromxsl As DataSet
            Dim dtworkTable As DataTable

            Dim drworkrow As DataRow

            dsdisplayfromxsl = New DataSet
            tmpfileName = ApplicationDir & "config\registration.xml"
            If IO.File.Exists(tmpfileName) Then
                dsdisplayfromxsl.ReadXml(tmpfileName)
                dtworkTable = dsdisplayfromxsl.Tables(0)
                drworkrow = dsdisplayfromxsl.Tables(0).Rows(0)
                Try
                    ' Lookup of a column by name falls back to a case-insensitive match, so the
                    ' upper-cased key still finds a column spelled in mixed case.
                    lscustomerEMAIL = drworkrow.Item(UCase("txtemail"))
                Catch e As Exception
                    lscustomerEMAIL = "unregistred"
                End Try
            Else
                lscustomerEMAIL = Nothing
            End If

            Return lscustomerEMAIL


        End Get
    End Property

#End Region
#Region "Option file routines"

    'Return all values
    Public Shared Function GetTable(ByVal file As String) As DataSet
        ' Accepts either a folder path ending in a backslash, to which config\options.xml is
        ' appended, or a full path already ending in that name. Any error, including a failed
        ' write or read, is swallowed, and the DataSet is returned as far as it was filled, which
        ' may be empty.
        Dim dsPreset As New DataSet
        Try
            Dim sw As IO.StreamWriter
            Dim quote As String
            Dim filename As String
            If Not file.EndsWith("config\options.xml") Then
                filename = file & "config\options.xml"
            Else
                filename = file
            End If

            ' When the options file is absent, a default one is written first, so a first run
            ' still finds keys such as saveMode with 1 and savechboxShowResponse with True.
            If Not IO.File.Exists(filename) Then
                quote = Chr(34)
                Dim optxml As String
                optxml = "<?xml version=" & quote & "1.0" & quote & " standalone=" & quote & "yes" & quote & "?>"
                optxml = optxml + "<OPTIONS>"
                optxml = optxml + "  <SAVE />"
                optxml = optxml + "     <saveMode>1</saveMode>"
                optxml = optxml + "     <savetxtfireHost />"
                optxml = optxml + "     <savetxtproxyPass />"
                optxml = optxml + "     <Label9 />"
                optxml = optxml + "     <saveChboxUseFireWall>False</saveChboxUseFireWall>"
                optxml = optxml + "     <Label7>False</Label7>"
                optxml = optxml + "     <Label8>False</Label8>"

                optxml = optxml + "     <savetxtproxyUser />"
                optxml = optxml + "     <savechboxShowResponseExcel>False</savechboxShowResponseExcel>"
                optxml = optxml + "     <savechboxShowResponse>True</savechboxShowResponse>"
                optxml = optxml + "     <btnCancel>True</btnCancel>"
                optxml = optxml + "     <btnSave>True</btnSave>"
                optxml = optxml + "     <Panel2>True</Panel2>"
                optxml = optxml + "     <savechboxAsk>False</savechboxAsk>"
                optxml = optxml + "     <savechboxStorePassword>True</savechboxStorePassword>"
                optxml = optxml + "     <GroupBoxProxyServer>False</GroupBoxProxyServer>"
                optxml = optxml + "     <saveChboxServerSide>True</saveChboxServerSide>"
                optxml = optxml + "     <saveChboxClientSide>True</saveChboxClientSide>"
                optxml = optxml + "     <saveChboxHttpHeaders>True</saveChboxHttpHeaders>"
                optxml = optxml + "     <saveChboxLogProgram>False</saveChboxLogProgram>"
                optxml = optxml + "</OPTIONS>"

                ' StreamWriter does not create folders, so the config folder must already exist;
                ' the WorkingDirectory getter creates one under its root.
                sw = New IO.StreamWriter(filename)
                sw.Write(optxml)
                sw.Close()
            End If

            dsPreset.ReadXml(filename)
        Catch

        End Try

        Return dsPreset
    End Function

    'Return the specific value
    Public Shared Function returnValue(ByVal nSave As String, ByVal file As String) As String
        ' Unlike GetTable, the check below looks for the name anywhere in the path. For a full
        ' path, as TxtEditor passes, nothing is appended, and GetTable then uses the path
        ' unchanged because it ends with the name.
        Dim dsPreset As DataSet
        Dim dtworkTable As DataTable
        Dim drworkrow As DataRow
        Try
            If file.IndexOf("config\options.xml") = -1 Then
                file = file & "config\options.xml"
            End If
            ' GetTable can create the defaults file, so reading a single option may write to disk.
            dsPreset = GetTable(file)
            dtworkTable = dsPreset.Tables(0)
            drworkrow = dsPreset.Tables(0).Rows(0)
            Try
                ' The option name is upper-cased before the lookup; any exception here, such as a
                ' missing column, gives an empty string, and the outer handler does the same for a
                ' file without tables or rows.
                returnValue = drworkrow.Item(UCase(nSave))
            Catch
                returnValue = ""
            End Try
        Catch e As Exception
            returnValue = ""
        End Try

    End Function

    Public Shared ReadOnly Property TxtEditor() As String
        Get
            ' Reads the saveTxtXMLeditor option from the per-user options file; reading
            ' WorkingDirectory also creates that folder tree when needed, and an absent option
            ' yields an empty string.
            TxtEditor = returnValue("saveTxtXMLeditor", WorkingDirectory & "\config\options.xml")
        End Get
    End Property

#End Region
#Region "Arguments Parameters"
    Public Shared Property Argument() As String
        Get
            Return pArgument
        End Get
        Set(ByVal Value As String)
            ' Setting the argument trims and parses it at once. StartParameter, SendFileOriginal
            ' and SendFile take new values only for the groups the argument contains; fields for
            ' groups it lacks keep their earlier values.
            pArgument = Value
            pArgument = pArgument.Trim
            Parse()
        End Set
    End Property

    ''' <summary>
    ''' Walks the characters once, counting opening brackets, and ignores text outside brackets.
    ''' When a group closes, its text goes to the target chosen by the group count. For example,
    ''' "[run] [in.xml] [out.xml]" sets StartParameter to run, SendFileOriginal to in.xml and
    ''' SendFile to out.xml, then stops, so a fourth group is never read.
    ''' </summary>
    Private Shared Function Parse() As Boolean
        Dim countpar, countallpar As Integer
        Dim insideBrackets As Boolean
        Dim sub1paramater As String = "" : insideBrackets = False : countpar = 0

        For countallpar = 0 To pArgument.Length - 1
            ' The opening bracket itself is also collected, because insideBrackets is set before the
            ' append below; the setters strip it again.
            If pArgument.Chars(countallpar) = "[" Then
                insideBrackets = True
                countpar = countpar + 1
            End If
            ' A closing bracket ends collection before the append below, so it never becomes part
            ' of the text.
            If pArgument.Chars(countallpar) = "]" Then
                insideBrackets = False
            End If
            If insideBrackets Then
                sub1paramater = sub1paramater & pArgument.Chars(countallpar)
            End If
            ' The assignment happens on the closing bracket itself, and the buffer is cleared so
            ' the next group starts empty. A group still open at the end of the string is never
            ' assigned.
            If Not insideBrackets And countpar = 1 And Not sub1paramater = "" Then
                StartParameter = sub1paramater
                sub1paramater = ""
            End If
            If Not insideBrackets And countpar = 2 And Not sub1paramater = "" Then
                SendFileOriginal = sub1paramater
                sub1paramater = ""
            End If
            If Not insideBrackets And countpar = 3 And Not sub1paramater = "" Then
                SendFile = sub1paramater
                sub1paramater = ""
                Exit For
            End If
        Next
    End Function

    Public Shared Property SendFile() As String
        Get
            Return pSendFile
        End Get
        Set(ByVal Value As String)
            ' This setter and the SendFileOriginal setter both strip square brackets, so either
            ' can be assigned directly or by Parse with the same result.
            pSendFile = Value
            pSendFile = pSendFile.Replace("[", "")
            pSendFile = pSendFile.Replace("]", "")
        End Set
    End Property

#End Region

#Region "Configuration file"

    Public Shared Property ConfigFile() As String
        Get
            Return pConfigFile
        End Get
        Set(ByVal Value As String)
            pConfigFile = Value
        End Set
    End Property


    Public Shared Property ConfigFileType() As enmConfigFileType
        Get
            Return pConfigFileType
        End Get
        Set(ByVal Value As enmConfigFileType)
            pConfigFileType = Value
        End Set
    End Property

    Public Enum enmConfigFileType
        general
        comment
        config_file
        xmlspreadsheet
    End Enum

    Public Shared Property RecognizeFile() As Boolean
        Get
            Return pRecognizeFile
        End Get
        Set(ByVal Value As Boolean)
            pRecognizeFile = Value
        End Set
    End Property

    Public Shared Property SendFileOriginal() As String
        Get
            Return pSendFileOriginal
        End Get
        Set(ByVal Value As String)
            pSendFileOriginal = Value
            pSendFileOriginal = pSendFileOriginal.Replace("[", "")
            pSendFileOriginal = pSendFileOriginal.Replace("]", "")
        End Set
    End Property


#End Region


#Region "MyDefault Working Directory for the uder"

    'Store licenece file in eno user folder
    Public Shared Property WorkingDirectoryLicence() As String
        Get
            ' Builds a Dat folder under the roaming application-data folder, creating it and its
            ' parent if missing, and returns it with a trailing backslash. It writes the same
            ' field that WorkingDirectory uses, and each read recomputes that field, so a value
            ' given to either setter is replaced at the next read of either getter.
            Dim roaming = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            Dim mainDIR As String = roaming & "\LORVATROConsulting"

            roaming = roaming & "\LORVATROConsulting\Dat\"

            pWorkingDirectory = roaming
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If

            If Not System.IO.Directory.Exists(pWorkingDirectory) Then
                System.IO.Directory.CreateDirectory(pWorkingDirectory)
            End If
            Return pWorkingDirectory
        End Get
        Set(ByVal Value As String)
            pWorkingDirectory = Value
        End Set
    End Property
    Private Shared pWorkingDirectory As String = ""

    'XMLTransmitter Working Directory for the user
    Public Shared Property WorkingDirectory() As String
        Get
            ' Returns the per-user root with a trailing backslash and, on every read, creates it
            ' and its XML, config, Log and History subfolders when they are missing; the config
            ' subfolder is where GetTable writes options.xml.
            Dim roaming = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            Dim mainDIR As String = roaming & "\LORVATROConsulting"

            roaming = roaming & "\LORVATROConsulting\ValvoLia\"

            pWorkingDirectory = roaming
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If

            If Not System.IO.Directory.Exists(pWorkingDirectory) Then
                System.IO.Directory.CreateDirectory(pWorkingDirectory)
            End If
            ' Subfolder names are joined without a separator because roaming already ends with a
            ' backslash.
            mainDIR = roaming & "XML"
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If
            mainDIR = roaming & "config"
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If
            mainDIR = roaming & "Log"
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If
            mainDIR = roaming & "History"
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If

            Return pWorkingDirectory
        End Get
        Set(ByVal Value As String)
            pWorkingDirectory = Value
        End Set
    End Property

    'XMLTransmitterPRO Working Directory for the user
    Private Shared pWorkingDirectoryPRO As String = ""
    ''' <summary>
    ''' Uses the all-users application-data folder, so the path is shared by every account. Unlike
    ''' the per-user getters it returns no trailing backslash, so a separator must be added before
    ''' appending names. A value given to the setter is replaced at the next read.
    ''' </summary>
    Public Shared Property WorkingDirectoryPRO() As String
        Get
            Dim roaming = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            Dim mainDIR As String = roaming & "\LORVATROConsulting"
            roaming = roaming & "\LORVATROConsulting\XMLTransmitterPRO\Data"

            pWorkingDirectoryPRO = roaming
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If

            If Not System.IO.Directory.Exists(pWorkingDirectoryPRO) Then
                System.IO.Directory.CreateDirectory(pWorkingDirectoryPRO)
            End If
            mainDIR = roaming
            If Not System.IO.Directory.Exists(mainDIR) Then
                System.IO.Directory.CreateDirectory(mainDIR)
            End If


            Return pWorkingDirectoryPRO
        End Get
        Set(ByVal Value As String)
            pWorkingDirectoryPRO = Value
        End Set
    End Property
    'XMLTransmitterPRO Working Directory for all users
    Private Shared pWorkingDirectoryPROOnly As String = ""
    Public Shared Property WorkingDirectoryPROOnly() As String
        Get
            ' Returns the all-users parent folder with a trailing backslash but, unlike the other
            ' folder getters, creates nothing, so the folder may not exist yet when it is
            ' returned.
            Dim roaming = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            Dim mainDIR As String = roaming & "\LORVATROConsulting\"


            pWorkingDirectoryPROOnly = mainDIR

            Return pWorkingDirectoryPROOnly
        End Get
        Set(ByVal Value As String)
            pWorkingDirectoryPROOnly = Value
        End Set
    End Property


#End Region
End Class
