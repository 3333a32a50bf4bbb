#Region "myCode"


Public Class myCode

    ''' <summary>
    ''' Turns text into a digit string, or back, depending on the mode. Encrypt writes each
    ''' character of the trimmed text as seven times its character code, followed by "x", so "AB"
    ''' becomes "455x462x". Dekrypt reverses this.
    ''' </summary>
    Public Shared Function makeCode(ByVal text As String, ByVal e As enm) As String
        Dim code1, code2 As String
        Dim i As Integer
        code2 = Nothing
        ' Nothing is returned at once, before Trim, which cannot be called on Nothing.
        If text Is Nothing Then Return Nothing
        text = text.Trim
        code1 = ""
        If e = enm.Encrypt Then
            For i = 0 To text.Length - 1
                code1 &= 7 * Asc(text(i))
                code1 &= "x"
            Next i
        ElseIf e = enm.Dekrypt Then
            For i = 0 To text.Length - 1
                ' Characters are collected until an "x" closes a group. Digits after the last "x"
                ' are never decoded.
                If text(i) <> "x" Then
                    code2 += text(i)
                Else
                    ' Dividing by 7 undoes the multiplication, so "455" becomes code 65, "A". A
                    ' group that is not numeric makes CInt throw.
                    code1 &= Chr(CInt(code2) / 7)
                    code2 = ""
                End If
            Next
        End If
        ' A mode matching neither branch, or input with no "x" when decoding, returns an empty
        ' string.
        Return code1
    End Function

    Public Enum enm
        Encrypt
        Dekrypt
        ' Other names the callers use for the same two operations (VB names ignore case).
        Encode = Encrypt
        makeDecode = Encrypt
        Decode = Dekrypt
        Decrypt = Dekrypt
        dekodiraj = Dekrypt
        kSHA512 = Dekrypt
    End Enum

End Class
#End Region

''' <summary>
''' Base for converters that hold a date (aDecrypted) and its encoded text (aEncrypted). Subclasses
''' override Encrypt to build the text from the date and Decrypt to read it back.
''' </summary>
Public MustInherit Class CAbstrCrypto
    Protected aEncrypted As String
    Protected aDecrypted As Date
    Protected aCode As String
    Public Sub New()
        aDecrypted = Now()
        aEncrypted = ""
    End Sub
    ''' <summary>
    ''' The text-only constructor leaves aDecrypted at the default Date value.
    ''' </summary>
    Public Sub New(ByVal paEncrypted As String)
        aEncrypted = paEncrypted
    End Sub
    Public Sub New(ByVal paDecrypted As Date)
        aDecrypted = paDecrypted
    End Sub
    ''' <summary>
    ''' The base versions of Encrypt and Decrypt both return Nothing, so only subclasses produce
    ''' output.
    ''' </summary>
    Public Overridable Function Encrypt() As String
        Return Nothing

    End Function
    Public Overridable Function Decrypt() As String

        Return Nothing
    End Function
    Public Property Encrypted() As String
        Get
            Return aEncrypted
        End Get
        Set(ByVal Value As String)
            aEncrypted = Value
        End Set
    End Property
    Public Overridable Property Decrypted() As Date
        Get
            Return aDecrypted
        End Get
        Set(ByVal Value As Date)
            aDecrypted = Value
        End Set
    End Property

End Class


Public Class CEasyCrypto
    Inherits CAbstrCrypto

    ''' <summary>
    ''' Str puts a leading space before non-negative numbers. Each date part is raised by one, so 5
    ''' Mar 2024 14:07:09 gives " 6 4 2025 15 8 10".
    ''' </summary>
    Public Overrides Function Encrypt() As String
        aEncrypted = Str(aDecrypted.Day + 1)
        aEncrypted &= Str(aDecrypted.Month + 1)
        aEncrypted &= Str(aDecrypted.Year + 1)
        aEncrypted &= Str(aDecrypted.Hour + 1)
        aEncrypted &= Str(aDecrypted.Minute + 1)
        aEncrypted &= Str(aDecrypted.Second + 1)
        Return aEncrypted
    End Function

    ''' <summary>
    ''' The value returned is aDecrypted converted with CStr, in the current culture's date format.
    ''' </summary>
    Public Overrides Function Decrypt() As String
        DateTime.Parse(Me.aEncrypted)
        Me.aDecrypted.AddDays(-1)
        Me.aDecrypted.AddMonths(-1)
        Me.aDecrypted.AddYears(-1)
        Me.aDecrypted.AddMinutes(-1)
        Me.aDecrypted.AddSeconds(-1)
        Me.aDecrypted.AddHours(-1)
        Return CStr(Me.aDecrypted)
    End Function

End Class

''' <summary>
''' Integer arithmetic modulo aDimension, used by the affine cipher below.
''' </summary>
Public Class CGrupa
    Protected aDimension As Integer
    Public Sub New(ByVal paDimension As Integer)
        aDimension = paDimension
    End Sub

    Public Function Mul(ByVal paOne As Integer, ByVal paTwo As Integer) As Integer
        ' VB Mod keeps the sign of the dividend, so negative operands can give negative results. A
        ' Dimension of 0 throws DivideByZeroException.
        Return (paOne * paTwo) Mod aDimension
    End Function
    Public Function Add(ByVal paOne As Integer, ByVal paTwo As Integer) As Integer
        Return (paOne + paTwo) Mod aDimension
    End Function
    ''' <summary>
    ''' Finds the multiplicative inverse by trying every i from 1 to aDimension-1. With modulus 23,
    ''' Inv(5) is 14, because 5*14 = 70 = 3*23+1.
    ''' </summary>
    Public Function Inv(ByVal paOne As Integer) As Integer
        Dim i As Integer
        For i = 1 To aDimension - 1
            If Mul(paOne, i) = 1 Then
                Return i
            End If
        Next
        ' 0 means no inverse exists, for example when paOne is a multiple of the modulus.
        Return 0
    End Function

    Public Property Dimension() As Integer
        Get
            Return aDimension
        End Get
        Set(ByVal Value As Integer)
            aDimension = Value
        End Set
    End Property
End Class

''' <summary>
''' Encodes a date and time as ten digits, maps each digit d to the letter for (Key1*d+Key2) mod 23,
''' and adds a weighted checksum. Decrypt reverses this.
''' </summary>
Public Class CAfinCrypto
    Inherits CAbstrCrypto
    Protected aKey1 As Integer
    Protected aKey2 As Integer
    Protected aGrupa As CGrupa
    Protected aCRC As Integer
    Protected aModul As Integer

    Public Sub New(ByVal paKey1 As Integer, ByVal paKey2 As Integer)
        aKey1 = paKey1
        aKey2 = paKey2
        ' The modulus is fixed at 23, which is prime, so any Key1 that is not a multiple of 23 has
        ' an inverse.
        aGrupa = New CGrupa(23)
    End Sub

    Public Property Modul() As Integer
        Get
            Return aModul
        End Get
        Set(ByVal Value As Integer)
            aModul = Value
        End Set
    End Property

    Public Property CRC() As Integer
        Get
            Return aCRC
        End Get
        Set(ByVal Value As Integer)
            aCRC = Value
        End Set
    End Property
    Public Property Key1() As Integer
        Get
            Return aKey1
        End Get
        Set(ByVal Value As Integer)
            aKey1 = Value
        End Set
    End Property
    Public Property Key2() As Integer
        Get
            Return aKey2
        End Get
        Set(ByVal Value As Integer)
            aKey2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ten-digit string ddMMyyHHmm, then encrypts each digit into a letter and prefixes
    ''' the decimal CRC.
    ''' </summary>
    Public Overrides Function Encrypt() As String
        CRC = 0
        Dim txtDate As String = aDecrypted.ToString.Trim

        Dim temp As String = aDecrypted.Day.ToString
        If temp.Length = 1 Then
            aEncrypted = "0"
        Else
            aEncrypted = ""
        End If
        aEncrypted &= temp
        temp = aDecrypted.Month.ToString
        If temp.Length = 1 Then
            aEncrypted &= "0"
        End If
        aEncrypted &= temp
        Dim year1 As String = aDecrypted.Year.ToString
        temp = ""
        ' Chars(2) and Chars(3) take the last two digits of the year, which requires a year of at
        ' least four digits.
        temp = aDecrypted.Year.ToString.Chars(2) & aDecrypted.Year.ToString.Chars(3)
        If temp.Length = 1 Then
            aEncrypted &= "0"
        End If
        aEncrypted &= temp
        temp = aDecrypted.Hour.ToString
        If temp.Length = 1 Then
            aEncrypted &= "0"
        End If
        aEncrypted &= temp
        temp = aDecrypted.Minute.ToString
        If temp.Length = 1 Then
            aEncrypted &= "0"
        End If
        aEncrypted &= temp
        temp = aEncrypted
        aEncrypted = ""
        Dim K1 As Integer
        Dim K2 As Integer
        Dim K21 As Integer
        For K21 = 0 To 9
            K1 = GetCode(temp.Chars(K21))
            ' With Key1=5 and Key2=3, the digit 5 becomes (25+3) mod 23 = 5, giving "F", and the
            ' digit 0 becomes 3, giving "D".
            K2 = aGrupa.Add(aGrupa.Mul(Me.aKey1, K1), Me.aKey2)
            aEncrypted &= ChrW(K2 + 65)
            ' GetCode of the letter gives back K2, weighted by position 1 to 10. For the example
            ' above, "D" first and "F" second add 3*1 + 5*2 = 13.
            CRC += GetCode(ChrW(K2 + 65)) * (K21 + 1)
        Next

        K2 = Me.aKey2
        'END CODE
        Me.aEncrypted = Str(Me.CRC).Trim & Me.aEncrypted
        Return Me.aEncrypted
    End Function

    Public Overrides Function Decrypt() As String
        ' Valid input is a three-digit CRC followed by ten cipher letters. Every rejection stores
        ' and returns the same fixed fallback date.
        If Me.aEncrypted.Length <> 13 Then
            Me.aDecrypted = New Date(631139040000000000)
            Return CStr(Me.aDecrypted)
        End If
        Dim startData As Integer = 3
        Dim CRCCheck As Integer
        Dim _CRC As Integer
        Dim decrypted1 As String = ""
        ' The inverse map is d = Inv(Key1)*(c + 23 - Key2) mod 23. With Key1=5 and Key2=3 it gives
        ' _key1=14 and _key2=280 mod 23=4, so "F" (5) maps to 74 mod 23 = 5.
        Dim _key1 As Integer = aGrupa.Inv(Me.aKey1)
        Dim _key2 As Integer = aGrupa.Mul(_key1, Me.aGrupa.Dimension - Me.Key2)
        Dim k21 As Integer
        Dim k1 As Integer
        _CRC = 0
        Try
            ' A non-numeric CRC prefix makes CInt throw, which leads to the fallback date.
            CRCCheck = CInt(Me.aEncrypted.Substring(0, 3))
        Catch
            Me.aDecrypted = New Date(631139040000000000)
            Return CStr(Me.aDecrypted)
        End Try

        For k21 = 0 + startData To 9 + startData
            k1 = Asc(Me.aEncrypted.Chars(k21)) - 65
            k1 = aGrupa.Add(aGrupa.Mul(_key1, k1), _key2)
            decrypted1 &= Me.GetChar(k1)
            ' The separators shape the output as "dd. MM. 20yy HH:mm", for example "05. 03. 2024
            ' 14:07".
            If k21 = 1 + startData Or k21 = 3 + startData Then
                decrypted1 &= ". "
            End If
            If k21 = 3 + startData Then
                decrypted1 &= "20"
            End If
            If k21 = 5 + startData Then
                decrypted1 &= " "
            End If
            If k21 = 7 + startData Then
                decrypted1 &= ":"
            End If

            ' Recomputes the Encrypt checksum from the cipher letters with the same 1-to-10
            ' weights.
            _CRC += Me.GetCode(Me.aEncrypted.Chars(k21)) * (k21 + 1 - startData)

        Next
        If _CRC <> CRCCheck Then
            Me.aDecrypted = New Date(631139040000000000)
            Return CStr(Me.aDecrypted)
        End If

        Try
            ' On success only the text is returned. aDecrypted is not updated.
            Return decrypted1
        Catch
            Me.aDecrypted = New Date(631139040000000000)
            Return CStr(Me.aDecrypted)
        End Try


    End Function

    ''' <summary>
    ''' Digits map to 0-9 and uppercase letters to 0-25. Any other character gives -1.
    ''' </summary>
    Public Function GetCode(ByVal paChar As Char) As Integer
        Select Case paChar
            Case "0"c To "9"c
                Return AscW(paChar) - 48
            Case "A"c To "Z"c
                Return AscW(paChar) - 65
            Case Else
                Return -1
        End Select
    End Function
    ''' <summary>
    ''' Values 0-9 become the characters "0"-"9". Larger values give the characters that follow them
    ''' in Unicode order.
    ''' </summary>
    Public Function GetChar(ByVal paInt As Integer) As Char
        Return ChrW(paInt + 48)
    End Function
End Class
