' Holds process-wide settings as shared properties, so every part of the program reads and writes
' one copy of paths, version numbers, module choice, licence data and localisation objects.
' Setting Argument trims the text and runs Parse, which splits up to three bracketed groups into
' StartParameter, SendFileOriginal and SendFile, and each of those setters strips the brackets
' again. The two registration e-mail properties read config\registration.xml under the application
' folder. The screen scale factors compare the primary screen size with a fixed 1280 by 800
' layout. Most of the other members are backing fields with pass-through accessors and no
' validation.
Imports System.Reflection

Public Class SharedVariables
    Private Shared pCulture As Globalization.CultureInfo
    Private Shared pRm As System.Resources.ResourceManager

    Public Shared Property IsServiceRunning As Boolean
    Public Shared Property DisplayedAudit As Boolean

    Public Shared Property PersonTimeout As Integer
    ''' <summary>
    ''' Defaults to a full stop until a caller assigns another separator.
    ''' </summary>
    Public Shared Property DateSeparator As String = "."
    Public Shared Property IsAdministrator As Boolean


    ''' <summary>
    ''' Rm and Culture only store what a caller assigns, and nothing in this class fills them, so
    ''' they stay Nothing until set.
    ''' </summary>
    Public Shared Property Rm() As Resources.ResourceManager
        Get
            Return pRm
        End Get
        Set(ByVal Value As Resources.ResourceManager)
            pRm = Value
        End Set
    End Property

    Public Shared Property Culture() As Globalization.CultureInfo
        Get
            Return pCulture
        End Get
        Set(ByVal Value As Globalization.CultureInfo)
            pCulture = Value
        End Set
    End Property


    Private Shared pLocal_Driver As String = ""
    Public Shared Property Local_Driver() As String
        Get
            Return pLocal_Driver
        End Get
        Set(ByVal Value As String)
            Try
                pLocal_Driver = Value
            Catch ex As Exception
                pLocal_Driver = "System.Data.SQLite"
            End Try
        End Set
    End Property

    Private Shared pLocal_Database As String = ""
    Public Shared Property Local_database() As String
        Get
            Return pLocal_Database
        End Get
        Set(ByVal Value As String)
            Try
                pLocal_Database = Value
            Catch
                pLocal_Database = "C:\PROGRAM FILES\LORVATRO CONSULTING\XMLTRANSMITTERPRO\DATA\PRO.sqlite"
            End Try
        End Set
    End Property

    Private Shared pLocal_DatabaseEvent As String = ""
    Public Shared Property Local_databaseEvent() As String
        Get
            Return pLocal_DatabaseEvent
        End Get
        Set(ByVal Value As String)
            Try
                pLocal_DatabaseEvent = Value
            Catch
                pLocal_DatabaseEvent = "C:\PROGRAM FILES\LORVATRO CONSULTING\XMLTRANSMITTERPRO\DATA\EVENT.sqlite"
            End Try
        End Set
    End Property

    Private Shared pLocal_DatabaseResponse As String = ""
    Public Shared Property Local_databaseResponse() As String
        Get
            Return pLocal_DatabaseResponse
        End Get
        Set(ByVal Value As String)
            Try
                pLocal_DatabaseResponse = Value
            Catch
                pLocal_DatabaseResponse = "C:\PROGRAM FILES\LORVATRO CONSULTING\XMLTRANSMITTERPRO\DATA\Response.sqlite"
            End Try
        End Set
    End Property


  ''' <summary>
  ''' Rounds toward positive infinity before converting, so 2.1 gives 3 and -2.7 gives -2. Values
  ''' outside the Int32 range make Convert.ToInt32 throw an OverflowException.
  ''' </summary>
  Public Shared Function RoundUp(ByVal valueToRound As Double) As Integer
    Dim roundedValue As Integer = Convert.ToInt32(Math.Ceiling(valueToRound))
    Return roundedValue
  End Function
    Public Enum eProgramType
        js = 0
        zb = 1
    End Enum

    Public Shared Property ProgramType As eProgramType = eProgramType.js
    Public Enum enmModules
        IJAV = 0
        ISTRO = 1
        myCollection = 2
        ENERGY = 3
        DOCUMENT = 4
        FP = 5
    End Enum
    ''' <summary>
    ''' Read once when the class is first initialised, so a later change of screen resolution is not
    ''' reflected in sP1 or sP2.
    ''' </summary>
    Private Shared sWactual As Integer = Screen.PrimaryScreen.Bounds.Width
  Private Shared sHactual As Integer = Screen.PrimaryScreen.Bounds.Height

    ''' <summary>
    ''' Reference layout size that the scale factors divide by.
    ''' </summary>
    Private Shared sWdeveloper As Integer = 1280
  Private Shared sHdeveloper As Integer = 800
    Private Shared psP2 As Double = 1
    ''' <summary>
    ''' Recomputed on every read from the captured screen height, and the result overwrites psP2, so
    ''' its initial 1 is never returned. For example, a 1080-pixel-high screen gives 1080 / 800 =
    ''' 1.35.
    ''' </summary>
    Shared ReadOnly Property sP2 As Double
    Get
      Dim pP As Double
      pP = sHactual / sHdeveloper
      psP2 = pP
      Return psP2
    End Get
  End Property
    Private Shared psP1 As Double = 1
  ''' <summary>
  ''' Same scheme as sP2 but for width: a 1920-pixel-wide screen gives 1920 / 1280 = 1.5.
  ''' </summary>
  Shared ReadOnly Property sP1 As Double
    Get
      Dim pP As Double
      pP = sWactual / sWdeveloper
      psP1 = pP
      Return psP1
    End Get
  End Property

  Public Shared Function strFirmaZaklad() As String

  End Function


    ''' <summary>
    ''' IJAV is the module in effect until a caller assigns another.
    ''' </summary>
    Private Shared pModules As enmModules = enmModules.IJAV
    Public Shared Property Modules() As enmModules
        Get
            Return pModules
        End Get
        Set(ByVal Value As enmModules)
            pModules = Value
        End Set
    End Property

    Private Shared pBuild As Integer
    Public Shared Property Build() As Integer
        Get
            Return pBuild
        End Get
        Set(ByVal Value As Integer)
            pBuild = Value
        End Set
    End Property

    Private Shared pStorageDirectory As String
    Public Shared Property StorageDirectory() As String
        Get
            Return pStorageDirectory
        End Get
        Set(ByVal Value As String)
            pStorageDirectory = Value
        End Set
    End Property


    Private Shared pRevision As Integer
    Public Shared Property Revision() As Integer
        Get
            Return pRevision
        End Get
        Set(ByVal Value As Integer)
            pRevision = Value
        End Set
    End Property


    Private Shared pStartParameter As String = ""
    Public Shared Property StartParameter() As String
        Get
            ' Brackets are stripped on read as well as on write, so the returned value never
            ' contains "[" or "]", whether it came from the setter or from Parse.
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
    ''' <summary>
    ''' Loads the registration file into a DataSet and returns the TXTEMAIL column of the first row
    ''' of the first table. If reading that column fails, it shows a message box and returns
    ''' Nothing, and if the file is absent it also returns Nothing.
    ''' </summary>
    Shared ReadOnly Property UserMail As String

        Get
            Dim ds As New DataSet
            ' The path is built from the raw field, so it only resolves correctly once the field
            ' ends with a backslash, which the ApplicationDir getter adds on its first read.
            If System.IO.File.Exists(pApplicationDir & "config\registration.xml") Then
                ds.ReadXml(pApplicationDir & "config\registration.xml")
                Dim dt As DataTable
                dt = ds.Tables(0)
                Dim dr As DataRow = ds.Tables(0).Rows(0)

                Try
                    Return dr(UCase("txtemail"))
                Catch
                    MsgBox("Couldn't read email field " & Err.Description, MsgBoxStyle.Exclamation)
                End Try

                dt = Nothing
            End If
            ' Reached only when no value was returned. A successful read returns from inside the
            ' Try before the DataSet is cleared and disposed.
            ds.Clear()
            ds.Dispose()
            Return Nothing
        End Get
    End Property
    Private Shared pApplicationShortCut As String = "XML"
    Public Shared Property ApplicationShortCut() As String
        Get
            Return pApplicationShortCut
        End Get
        Set(ByVal Value As String)
            pApplicationShortCut = Value
        End Set
    End Property


    Private Shared pStartUP As Boolean = False
    Private Shared pLicenceName As String = "XMLTR"
    Private Shared pFreeMonth As Integer = 3
    Public Shared Property FreeMonth() As Integer
        Get
            Return pFreeMonth
        End Get
        Set(ByVal Value As Integer)
            pFreeMonth = Value
        End Set
    End Property
    Private Shared pAdmin As Boolean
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

    Private Shared pApplicationName As String
    Public Shared Property ApplicationName() As String
        Get
            Return pApplicationName
        End Get
        Set(ByVal Value As String)
            pApplicationName = Value
        End Set
    End Property

    Private Shared pApplicationNameEXE As String
    Public Shared Property ApplicationNameEXE() As String
        Get
            Return pApplicationNameEXE
        End Get
        Set(ByVal Value As String)
            pApplicationNameEXE = Value
        End Set
    End Property

    Private Shared pVersionMinor As Integer
    Public Shared Property VersionMinor() As Integer
        Get
            Return pVersionMinor
        End Get
        Set(ByVal Value As Integer)
            pVersionMinor = Value
        End Set
    End Property

    Private Shared pVersionMajor As Integer
    Public Shared Property VersionMajor() As Integer
        Get
            Return pVersionMajor
        End Get
        Set(ByVal Value As Integer)
            pVersionMajor = Value
        End Set
    End Property


    ''' <summary>
    ''' Starts as the folder of the executing assembly. GetDirectoryName returns it without a
    ''' trailing separator.
    ''' </summary>
    Private Shared pApplicationDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    Public Shared Property ApplicationDir() As String
        Get
            ' Appends the backslash to the field itself, not just to the returned value, so every
            ' later path concatenation on pApplicationDir sees the separator.
            If Not pApplicationDir(pApplicationDir.Length - 1) = "\" Then pApplicationDir = pApplicationDir & "\"
            Return pApplicationDir
        End Get
        Set(ByVal Value As String)
            pApplicationDir = Value
        End Set
    End Property
    Public Shared ReadOnly Property HomePage() As String
        Get
            Return "http://www.ralrorex.example"
        End Get
    End Property


    Public Shared ReadOnly Property email() As String
        Get
            Return "info@melsatix.example"
        End Get
    End Property
    ''' <summary>
    ''' Appends the current major and minor numbers to the stored name on every read. With major 2
    ''' and minor 5 the default gives "XMLTR25", and the setter replaces only the prefix.
    ''' </summary>
    Public Shared Property LicenceName() As String
        Get
            Return pLicenceName & VersionMajor & VersionMinor
        End Get
        Set(ByVal Value As String)
            pLicenceName = Value
        End Set
    End Property

    Public Shared Property StartUP() As Boolean
        Get
            Return pStartUP
        End Get
        Set(ByVal Value As Boolean)
            pStartUP = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads the same file and column as UserMail, but on a failed column read it returns
    ''' "unregistred" with no message box. When the file is missing it returns Nothing.
    ''' </summary>
    Shared ReadOnly Property customerEMAIL() As String
        Get
            Dim ds As New DataSet
            If System.IO.File.Exists(pApplicationDir & "config\registration.xml") Then
                ds.ReadXml(pApplicationDir & "config\registration.xml")
                Dim dt As DataTable
                dt = ds.Tables(0)
                Dim dr As DataRow = ds.Tables(0).Rows(0)

                Try
                    Return dr(UCase("txtemail"))
                Catch ex As Exception
                    Return "unregistred"
                End Try
            End If
            Return Nothing
        End Get
    End Property

    Private Shared pArgument As String = Nothing
    ''' <summary>
    ''' The setter trims the value first and then calls Parse, which reads pArgument, so the field
    ''' must be assigned before parsing.
    ''' </summary>
    Public Shared Property Argument() As String
        'VALUE-ak je rozparsovane predame sa paramter
        Get
            Return pArgument
        End Get
        Set(ByVal Value As String)
            pArgument = Value
            pArgument = pArgument.Trim
            'Action parsovanie
            Parse()
        End Set
    End Property
    ''' <summary>
    ''' Walks the argument one character at a time and counts opening brackets in j, so j tells
    ''' which group is being read. For "[run] [a.xml] [b.xml]", the first group sets StartParameter
    ''' to "run", the second sets SendFileOriginal to "a.xml" and the third sets SendFile to
    ''' "b.xml". The result value is never assigned.
    ''' </summary>
    Private Shared Function Parse() As Boolean
        Dim strParser As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim insideBrackets As Boolean = False
        For i = 0 To pArgument.Length - 1
            If pArgument(i) = "[" Then
                insideBrackets = True
                j = j + 1
            End If
            If pArgument(i) = "]" Then
                insideBrackets = False
            End If
            ' Because the flag is set before this check, the "[" itself is collected and the "]"
            ' is not, so strParser holds "[run". The property setters then strip that leading
            ' bracket.
            If insideBrackets Then
                strParser = strParser & pArgument(i)
            End If
            ' A group is only handed on after its closing bracket clears the flag. An unclosed
            ' group is never assigned, and with fewer than three groups the remaining properties
            ' keep their earlier values.
            If insideBrackets = False And j = 1 And strParser <> "" Then
                StartParameter = strParser
                strParser = ""
            End If
            If insideBrackets = False And j = 2 And strParser <> "" Then
                SendFileOriginal = strParser
                strParser = ""
            End If
            If insideBrackets = False And j = 3 And strParser <> "" Then
                SendFile = strParser
                strParser = ""
                ' Stops after the third group, so any text after it is ignored. Text outside
                ' brackets is never collected at any point.
                Exit For
            End If
        Next
    End Function
    Private Shared pSendFile As String = Nothing
    Public Shared Property SendFile() As String
        Get
            Return pSendFile
        End Get
        Set(ByVal Value As String)
            ' Like SendFileOriginal and StartParameter, it stores the value with all square
            ' brackets removed.
            pSendFile = Value
            pSendFile = pSendFile.Replace("[", "")
            pSendFile = pSendFile.Replace("]", "")
        End Set
    End Property

    Private Shared pConfigFile As String = Nothing
    Public Shared Property ConfigFile() As String
        Get
            Return pConfigFile
        End Get
        Set(ByVal Value As String)
            pConfigFile = Value
        End Set
    End Property
    Private Shared pSendFileOriginal As String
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


    'Default spolocnost pre generovanie
    Public Shared bProgramRunning As Boolean = False

    ''' <summary>
    ''' Company id 1 is used until a caller assigns another.
    ''' </summary>
    Private Shared pIdFirmaZaklad As Integer = 1
    Public Shared Property IdFirmaZaklad() As Integer
        Get
            Return pIdFirmaZaklad
        End Get
        Set(ByVal Value As Integer)
            pIdFirmaZaklad = Value
        End Set
    End Property
End Class
