Namespace Licence

    ''' <summary>
    ''' Affine decoding of a licence product code, keyed by the customer's hard disk number
    ''' (sibling of CAfinCrypto, which codes a date). CountKeys turns the disk number into the keys,
    ''' DecryptStr decodes Encrypted into DecryptedStr. It only decodes; it makes no code.
    ''' The class was missing and is written from its callers (LORVATROLicence's myCheck, frmActivateCode): its
    ''' decoding is this project's, not the maker's, so no code the maker issued can be expected to
    ''' pass it.
    ''' </summary>
    Public Class CHDDCrypto
        Inherits CAfinCrypto

        ' Symbols of a product code; the group has one element per symbol.
        Protected Const cSymbols As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-"
        Protected aBaseKey1 As Integer
        Protected aBaseKey2 As Integer
        Protected aDecryptedStr As String = ""

        Public Sub New(ByVal paKey1 As Integer, ByVal paKey2 As Integer)
            MyBase.New(paKey1, paKey2)
            aBaseKey1 = paKey1
            aBaseKey2 = paKey2
            aGrupa = New CGrupa(cSymbols.Length)
        End Sub

        ''' <summary>
        ''' Keys from the disk number: the base keys moved by the sum and the mean of its character
        ''' codes. Key1 is kept non-zero, so it has an inverse in the group.
        ''' </summary>
        Public Sub CountKeys(ByVal paHdd As String)
            Dim sum As Integer = 0
            For Each c As Char In paHdd
                sum += AscW(c)
            Next
            Key1 = (aBaseKey1 + sum) Mod aGrupa.Dimension
            If Key1 = 0 Then Key1 = 1
            Key2 = (aBaseKey2 + sum \ Math.Max(paHdd.Length, 1)) Mod aGrupa.Dimension
        End Sub

        Public Function DecryptStr() As String
            Dim _key1 As Integer = aGrupa.Inv(Me.aKey1)
            Dim _key2 As Integer = aGrupa.Mul(_key1, Me.aGrupa.Dimension - Me.aKey2)
            Dim k1 As Integer
            aDecryptedStr = ""
            For Each c As Char In Me.aEncrypted.ToUpper
                k1 = cSymbols.IndexOf(c)
                If k1 = -1 Then
                    aDecryptedStr &= c
                Else
                    aDecryptedStr &= cSymbols.Chars(aGrupa.Add(aGrupa.Mul(_key1, k1), _key2))
                End If
            Next
            Return aDecryptedStr
        End Function

        Public ReadOnly Property DecryptedStr() As String
            Get
                Return aDecryptedStr
            End Get
        End Property
    End Class

End Namespace
