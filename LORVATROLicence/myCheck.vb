Imports LORVATRO.Secure
Public Class myCheck

    Private Shared pProductCode As String
    Private Shared pProductCodeDecode As String
    Private Shared pModule As String
    Private Shared pTyp As String
    Private Shared pHdd As String
    Private Shared pMajor As Integer
    Private Shared pMinor As Integer
    Private Shared Data As New CAfinCrypto(17, 15)
    Private Shared HDD As New CHDDCrypto(49, 12)
    Private Shared aHdd As New ArrayList

    Public Shared Function CheckCode(ByVal LicenceText As String, ByRef ErrorText As String, ByVal Major As Integer, ByVal Minor As Integer) As Boolean
        pMajor = Major
        pMinor = Minor
        Return CheckCode(LicenceText, ErrorText)
    End Function
    Private Shared Function CheckCode(ByVal LicenceText As String, ByRef ErrorText As String) As Boolean
        ' Either fixed code, or a user domain name containing SERVER, passes without any parsing
        ' or decryption.
        If LicenceText = "<MASTER_LICENCE_CODE_1>" Or LicenceText = "<MASTER_LICENCE_CODE_2>" Or System.Environment.UserDomainName.IndexOf("SERVER") > -1 Then
            Return True
        End If
        aHdd = Var.HDDinfo.getHDDnumber
        Dim Number As String() = New String(9) {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
        Dim Code As String = LicenceText
        Dim N As Integer
        ' Only the text after the first dash is used, and it needs at least two characters. Those
        ' two must each be a single digit, kept as module and type, and the rest is the encrypted
        ' payload. For example "ABC-03XYZ" gives module "0", type "3" and payload "XYZ".
        N = Code.IndexOf("-")
        If N = -1 Then
            Return False
        Else
            pProductCode = Code.Substring(N + 1)
            pModule = pProductCode.Substring(0, 1)
            If Array.IndexOf(Number, pModule) = -1 Then
                Return False
            End If
            pTyp = pProductCode.Substring(1, 1)
            If Array.IndexOf(Number, pTyp) = -1 Then
                Return False
            End If
            pProductCode = pProductCode.Substring(2)

            ' Only the first disk number from Var.HDDinfo is used as the decryption key.
            Return DecompileProductCode(CStr(aHdd(0)), ErrorText)
        End If

    End Function

    Private Shared Function DecompileProductCode(ByVal HDDCustomer As String, ByRef ErrorMessage As String) As Boolean
        ' Only type digit 0 is accepted; any other digit fails with an error message.
        If CDbl(pTyp) <> 0 Then
            ErrorMessage = "Type Error - Hdd Error"
            Return False
        End If

        pHdd = HDDCustomer
        If pHdd Is Nothing Then
            ErrorMessage = "Hard Disk error - Send informations to generate product key doesn't match with PC information"
            Return False
        Else
            ' The disk text is normalised the same way as in LicenceCodeGenerated: first ten
            ' characters, trimmed, inner spaces removed.
            If pHdd.Length > 10 Then pHdd = pHdd.Substring(0, 10)
            pHdd = pHdd.Trim
            pHdd = pHdd.Replace(" ", "")
            ' The keys are set from the normalised disk text before the payload is assigned and
            ' decrypted.
            HDD.CountKeys(pHdd)
            HDD.Encrypted = pProductCode
            HDD.DecryptStr()
            pProductCodeDecode = HDD.DecryptedStr
            If pProductCodeDecode.IndexOf(pMajor & pMinor) = -1 Then
                ErrorMessage = "No valid code for this program version"
                Return False
            End If
            ' A valid code must decrypt to text containing both "XML" and the version digits; the
            ' version digits alone still return False.
            If pProductCodeDecode.IndexOf("XML") <> -1 And pProductCodeDecode.IndexOf(pMajor & pMinor) <> -1 Then
                Return True
            End If
            Return False
        End If


    End Function

    ''' <summary>
    ''' Decrypts DateCode with CAfinCrypto, keyed by a machine value chosen by Modul: 0 uses the
    ''' disk, 1 the MAC address, 2 the domain name. Returns True while the decoded expiry date is
    ''' today or later.
    ''' </summary>
    Public Shared Function LicenceCodeGenerated(ByVal Modul As Integer, ByVal DateCode As String) As Boolean
        Dim Data As New CAfinCrypto(17, 15)
        Dim HDD As New CHDDCrypto(49, 12)
        Dim sKey As String = ""
        Data.Encrypted = DateCode
        Data.Modul = Modul
        If Modul = 0 Then
            sKey = CStr(Var.HDDinfo.getHDDnumber(0))
            If sKey.Length > 10 Then sKey = sKey.Substring(0, 10)
            sKey = sKey.Trim
            sKey = sKey.Replace(" ", "")
            Data.Key1 = GetKey(sKey)

        ElseIf Modul = 1 Then
            sKey = CStr(Var.HDDinfo.MAC(0))
            If sKey.Length > 10 Then sKey = sKey.Substring(0, 10)
            sKey = sKey.Trim
            sKey = sKey.Replace(" ", "")
            Data.Key1 = GetKey(sKey)
        ElseIf Modul = 2 Then
            sKey = CStr(Var.HDDinfo.DomainName(0))
            If sKey.Length > 10 Then sKey = sKey.Substring(0, 10)
            sKey = sKey.Replace(" ", "")
            Data.Key1 = GetKey(sKey)
            Data.Key1 = GetKey(sKey)
        End If
        sKey = sKey.Trim
        sKey = sKey.Replace(" ", "")
        ' Key2 is Modul Mod 23, so for modules 0 to 2 it equals Modul.
        Data.Key2 = (Modul Mod 23)

        Dim LicenceDate As String = Data.Decrypt
        LicenceDate = LicenceDate.Replace(" ", "")
        ' The last five characters of the decrypted text are dropped, and what remains is parsed
        ' as a day-first en-GB date.
        LicenceDate = LicenceDate.Substring(0, LicenceDate.Length - 5)
        Dim MyDate As Date
        Dim Day As Integer
        Dim Month As Integer
        Dim Year As Integer
        Try
            Dim MyCultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("en-GB")
            MyDate = Convert.ToDateTime(LicenceDate, MyCultureInfo.DateTimeFormat)
        Catch ex As Exception
            ' An unparsable date becomes yesterday, which the comparison below treats as expired.
            MyDate = Now.AddDays(-1)

        End Try


        Day = MyDate.Day
        Month = MyDate.Month
        Year = MyDate.Year


        ' Compares year, then month, then day against today, so an expiry equal to today's date
        ' still returns True.
        If Now.Year > Year Then
            Return False
        End If
        If Now.Year < Year Then
            Return True
        End If

        If Now.Year = Year Then
            If Now.Month > Month Then
                Return False
            ElseIf Now.Month < Month Then
                Return True
            ElseIf Now.Month = Month Then
                If Now.Day > Day Then
                    Return False
                Else
                    Return True
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Averages the character codes with integer division; for example "AB" gives (65+66)\2 = 65.
    ''' Empty text returns the default 0.
    ''' </summary>
    Private Shared Function GetKey(ByVal paUser As String) As Integer
        If paUser.Length = 0 Then Exit Function
        Dim Key As Integer
        For x As Integer = 0 To paUser.Length - 1
            Key += AscW(paUser.Chars(x))
        Next
        Return Key \ (paUser.Length)
    End Function
End Class
