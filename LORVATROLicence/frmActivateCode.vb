Imports System.IO
Imports LORVATRO.Secure.myCode
Imports LORVATRO.Var
Imports LORVATRO.UI
Imports LORVATRO.Secure
''' <summary>
''' A dialog that checks an entered licence code and, if it is accepted, saves it to the licence
''' folder. On load it collects the machine's disk numbers, IP addresses, MAC addresses and domain
''' names. It then compares them with hashed values read from config\registration.xml, keeping each
''' stored value only when it matches. Pressing OK validates the code against the shared version
''' numbers, calls StoreRegistration, sets the dialog result and closes the form. The constructor
''' must run first, because LoadSettings builds its file path from the application directory passed
''' in.
''' </summary>
Public Class frmActivateCode
    Inherits frmUI


    ''' <summary>
    ''' appDir is joined directly to "config\registration.xml" with no separator added, so it should
    ''' end with a path separator.
    ''' </summary>
    Public Sub new(ByVal licName As String, ByVal appDir As String, ByVal Major As Integer, ByVal Minor As Integer, ByVal appNAme As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        pAppDir = appDir
        pMajor = Major
        pMinor = Minor
        pLicName = licName
        pAppName = appNAme
    End Sub
    Dim pAppDir As String, pMajor As Integer, pMinor As Integer, pLicName As String
    Dim pAppName As String

#Region " new "
    Dim pProductCode As String
    Dim pLicenceCode As String
    Dim pProductCodeDecode As String
    Dim pLicenceCodeDecode As String
    Dim pModule As String
    Dim pTyp As String
#End Region

#Region " class "
    Dim Data As New CAfinCrypto(17, 15)
    Dim HDD As New CHDDCrypto(49, 12)
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Dim msg As String = ""
        ' msg is filled by CheckCode with the rejection reason, which is appended to the error
        ' text below.
        If myCheck.CheckCode(txtLicence.Caption, msg, SharedVariables.VersionMajor, SharedVariables.VersionMinor) = True Then

            If StoreRegistration() = True Then UI.MessageBox.Show("Activation was successful.", LORVATRO.UI.msgboxLORVATRO.dlg.kInformation)

            ' The result is OK whenever the code passes CheckCode, even if StoreRegistration
            ' returns False; only the success message is skipped then.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            UI.MessageBox.Show("Not valid code. " & msg, LORVATRO.UI.msgboxLORVATRO.dlg.kerror)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' The Caption text is written to the "1.dat" file before any acceptance test, so a False
    ''' return can still leave that file written. A code with a hyphen is accepted by checking the
    ''' part before the first hyphen, e.g. "ABC12-XYZ" tests "ABC12". Without a hyphen, only the two
    ''' fixed codes or a domain name containing "SERVER" are accepted. Any exception returns False.
    ''' </summary>
    Public Function StoreRegistration() As Boolean
        Dim sPath As String = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "1.dat"
        'store licence code into lorvatro1.dat
        Try

            Dim Writer As New StreamWriter(sPath)
            Writer.WriteLine(Me.txtLicence.Caption)
            Writer.Close()
            Writer = Nothing
            ''registration number
            sPath = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "reg.dat"
            Dim aFileStream As FileStream
            ' reg.dat is created only when absent, and an existing file is left untouched.
            If Not System.IO.File.Exists(sPath) Then aFileStream = New FileStream(sPath, FileMode.CreateNew)
            Dim IsCorrect As Boolean
            Dim left As String
            If Me.txtLicence.Text.IndexOf("-") > -1 Then
                left = Me.txtLicence.Text.Substring(0, (Me.txtLicence.Text.IndexOf("-")))
                IsCorrect = myCheck.LicenceCodeGenerated(0, left)
            ElseIf Me.txtLicence.Text = "EPOADMIN" Or Me.txtLicence.Text = "EPOPRO99" Or Environment.UserDomainName.IndexOf("SERVER") > -1 Then
                IsCorrect = True
            Else
                Return False
            End If

            'delete eventual unused parameter
            Dim unused2 As String = SharedVariables.WorkingDirectoryLicence & SharedVariables.ApplicationShortCut & "2.dat"
            ' The "2.dat" file is removed only after the code has been accepted.
            If IsCorrect Then
                If System.IO.File.Exists(unused2) Then
                    System.IO.File.Delete(unused2)
                End If
            End If

            Return True
        Catch
            Return False
        End Try

    End Function
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub

#Region " Hidden code function - Key "

    ''Ponechano zabezpecovaci kod u prvniho spusteni programu
    Public Function GetKey(ByVal paUser As String) As Integer
        ' Returns the integer average of the UTF-16 code units, e.g. "AB" gives (65+66)\2 = 65. An
        ' empty string returns the default 0.
        If paUser.Length = 0 Then Exit Function
        Dim I As Integer
        For I = 0 To paUser.Length - 1
            GetKey = GetKey + AscW(paUser.Chars(I))
        Next
        GetKey = GetKey \ paUser.Length
    End Function
#End Region

#Region " license - hardware "

    Dim aHdd As New ArrayList
    Dim aDomain As New ArrayList
    Dim aIP As New ArrayList
    Dim aMAC As New ArrayList
    ''' <summary>
    ''' The hardware lists must be filled before LoadSettings, which matches the stored hashes
    ''' against them.
    ''' </summary>
    Private Sub frmRegistrationCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        aHdd = HDDinfo.getHDDnumber
        aIP = HDDinfo.NET
        aMAC = HDDinfo.MAC
        aDomain = HDDinfo.DomainName
        LoadSettings()

    End Sub
    Dim pHdd As String
    Dim pDomain As String
    Dim pMAC As String
    ''' <summary>
    ''' Only the first row of the first table is read. If the XML file is missing, pHdd, pDomain and
    ''' pMAC stay Nothing. ReadXml and the row lookup sit outside the Try, so their exceptions leave
    ''' this method.
    ''' </summary>
    Private Sub LoadSettings()
        Dim DsCustomer As New DataSet
        If System.IO.File.Exists(pAppDir & "config\registration.xml") Then
            ' file exits -> try deserialize
            Dim readOK As Boolean = False
            DsCustomer.ReadXml(pAppDir & "config\registration.xml")
            Dim dt As DataTable = DsCustomer.Tables(0)
            Dim row As DataRow = DsCustomer.Tables(0).Rows(0)
            Try
                pHdd = makeCode(row(UCase("LORVATRO1")), myCode.enm.kSHA512)
                Dim h As String
                For I As Integer = 0 To aHdd.Count - 1
                    h = CType(aHdd(I), String)
                    ' A disk matches on a prefix: any entry that starts with the hash counts. The
                    ' domain and MAC below need an exact list entry.
                    If h.StartsWith(pHdd) Then
                        readOK = True
                    End If
                Next
                If Not readOK Then
                    'not ok
                    pHdd = Nothing
                End If
                pDomain = makeCode(row(UCase("LORVATRO2")), myCode.enm.kSHA512)
                'if domain not found then clear it
                If aDomain.IndexOf(pDomain) = -1 Then
                    pDomain = Nothing
                End If
                pMAC = makeCode(row(UCase("LORVATRO3")), myCode.enm.kSHA512)
                'if MAC not found then clear it
                If aMAC.IndexOf(pMAC) = -1 Then
                    pMAC = Nothing
                End If
            Catch
                ' Errors in hashing or column lookup are only logged, and any fields set before
                ' the error keep their values.
                Debug.WriteLine(Err.Description)
            End Try
            dt = Nothing
        End If
        DsCustomer.Clear()
        DsCustomer.Dispose()
    End Sub
#End Region


End Class
