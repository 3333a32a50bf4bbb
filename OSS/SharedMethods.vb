Option Explicit On
Imports System.Security.Cryptography
Imports System.Text
Imports System.Configuration

''' <summary>
''' Two layers turn text into a Base64 ciphertext and back: CryptorEngine runs TripleDES over UTF-8
''' bytes with one shared key, while EncryptEngine decides which values to encrypt and marks the
''' results with a leading "*". ConvertToEncrypted hands Encrypt only text that does not look
''' numeric or already marked, and ConvertToDecrypted strips the "*" before calling Decrypt. Both
''' layers always pass useHashing = True, so the key is always derived the same way in both
''' directions. The table routines walk every cell and decrypt only string cells that carry the
''' marker, so data from storage can be shown in readable form.
''' </summary>
Public Class CryptorEngine
    Private Shared key As String = "CHANGE_ME_KEY"

    Public Shared Function Encrypt(ByVal toEncrypt As String, ByVal useHashing As Boolean) As String
        Dim keyArray As Byte()
        Dim toEncryptArray As Byte() = UTF8Encoding.UTF8.GetBytes(toEncrypt)

        Dim settingsReader As New AppSettingsReader()
        'If hashing use to get hash key
        If useHashing Then
            Dim hashmd5 As New MD5CryptoServiceProvider()
            ' MD5 always yields 16 bytes, a valid TripleDES key length, whatever the length of
            ' key; without hashing, the raw UTF-8 bytes of key must be 16 or 24 bytes, or setting
            ' tdes.Key throws.
            keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
            'Always release resources
            hashmd5.Clear()
        Else
            'If not hashing
            keyArray = UTF8Encoding.UTF8.GetBytes(key)
        End If

        ' ECB uses no IV, so the same text under the same key always gives the same ciphertext.
        ' With 8-byte blocks and PKCS7, a 5-byte input pads to 8 bytes and becomes 12 Base64
        ' characters, while an 8-byte input grows to 16 bytes and 24 characters.
        Dim tdes As New TripleDESCryptoServiceProvider()
        'Set Secret Key
        tdes.Key = keyArray
        'Set mode of encryption
        tdes.Mode = CipherMode.ECB
        'Set padding style
        tdes.Padding = PaddingMode.PKCS7
        Dim cTransform As ICryptoTransform = tdes.CreateEncryptor()

        Dim resultArray As Byte() = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
        'Release resources
        tdes.Clear()
        'Return encrypted string
        Return Convert.ToBase64String(resultArray, 0, resultArray.Length)
    End Function


    'Decrypt string


    Public Shared Function Decrypt(ByVal cipherString As String, ByVal useHashing As Boolean) As String
        ' Bad Base64, a key that does not match, or bad padding all land in the Catch, so callers
        ' get their input back and cannot tell a failed decryption from plain text.
        Try
            Dim keyArray As Byte()
            'Get byte array from cipher text
            Dim toEncryptArray As Byte() = Convert.FromBase64String(cipherString)

            Dim settingsReader As New AppSettingsReader()

            'If hashing is used get hash key
            If useHashing Then
                Dim hashmd5 As New MD5CryptoServiceProvider()
                keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
                'Always release resources
                hashmd5.Clear()
            Else
                'If not hashing
                keyArray = UTF8Encoding.UTF8.GetBytes(key)
            End If

            Dim tdes As New TripleDESCryptoServiceProvider()
            'Set Secret Key
            tdes.Key = keyArray
            'Set mode of encryption
            tdes.Mode = CipherMode.ECB
            'Set padding style
            tdes.Padding = PaddingMode.PKCS7

            Dim cTransform As ICryptoTransform = tdes.CreateDecryptor()
            Dim resultArray As Byte() = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
            'Release resources
            tdes.Clear()
            Return UTF8Encoding.UTF8.GetString(resultArray)


        Catch
            ' From ConvertToDecrypted this is the text with its "*" already removed, so a failed
            ' value comes back without its marker.
            Return cipherString
        End Try
    End Function
End Class

Public Class EncryptEngine
    ''' <summary>
    ''' A leading "-" is skipped so negative numbers are tested on their next character. Text
    ''' starting with a digit, such as "-12", stays readable, and text starting with "*" counts as
    ''' already encrypted and is not encrypted twice.
    ''' </summary>
    Public Shared Function ConvertToEncrypted(ByVal text As String) As String
        Dim encryptedString As String
        Dim tmpChar As Char
        If UseEncryption Then
            text = text.Trim
            If text.Length = 0 Then
                Return text
            End If

            tmpChar = text.Substring(0, 1)
            If tmpChar = "-" Then
                Try
                    ' A lone "-" has no second character, so Substring throws and the "-" is
                    ' returned unchanged.
                    tmpChar = text.Substring(1, 1)
                Catch ex As Exception
                    Return text
                End Try
            End If

            If Char.IsNumber(tmpChar) Then
                Return text
            ElseIf tmpChar = "*" Then
                Return text
            End If

            encryptedString = CryptorEngine.Encrypt(text, True)
            encryptedString = "*" & encryptedString
            Return encryptedString
        Else
            Return text
        End If
    End Function
    ''' <summary>
    ''' Unlike encryption, this does not check UseEncryption, so marked values stored earlier can
    ''' still be read when encryption is switched off.
    ''' </summary>
    Public Shared Function ConvertToDecrypted(ByVal text As String) As String
        Dim encryptedString As String
        Dim tmpChar As Char
        If text Is Nothing Then
            Return ""
        End If

        text = text.Trim
        If text.Length = 0 Then
            Return text
        End If

        tmpChar = text.Substring(0, 1)

        If Char.IsNumber(tmpChar) Then
            Return text
        ElseIf tmpChar = "*" Then
            text = text.Substring(1)
            encryptedString = CryptorEngine.Decrypt(text, True)
            Return encryptedString
        Else
            Return text
        End If
    End Function
    ''' <summary>
    ''' A DBNull cell is not a String and is skipped. An empty string makes Substring(0, 1) throw,
    ''' and the Catch writes the same text back, leaving the cell unchanged.
    ''' </summary>
    Public Shared Sub ConvertTableDecrypt(ByRef myTable As DataTable)
        Dim i, j As Integer
        Dim tmpstr As String = ""

        For i = 0 To myTable.Rows.Count - 1
            For j = 0 To myTable.Columns.Count - 1
                Try
                    tmpstr = myTable.Rows(i)(j).ToString
                    If myTable.Rows(i)(j).GetType.ToString = "System.String" Then
                        If tmpstr.Substring(0, 1) = "*" Then
                            myTable.Rows(i)(j) = ConvertToDecrypted(tmpstr)
                        End If
                    End If
                Catch
                    myTable.Rows(i)(j) = tmpstr
                End Try
            Next
        Next

    End Sub
    ''' <summary>
    ''' This does the same work as ConvertTableDecrypt, but Rows, Columns and Item are resolved at
    ''' run time through late binding, so any object with that shape is accepted.
    ''' </summary>
    Public Shared Sub ConvertObjectTableDecrypt(ByRef myTable As Object)
        Dim i, j As Integer
        Dim tmpstr As String = ""

        For i = 0 To myTable.Rows.Count - 1
            For j = 0 To myTable.Columns.Count - 1
                Try
                    tmpstr = myTable.Rows(i).Item(j).ToString
                    If myTable.Rows(i).Item(j).GetType.ToString = "System.String" Then
                        If tmpstr.Substring(0, 1) = "*" Then
                            myTable.Rows(i).Item(j) = ConvertToDecrypted(tmpstr)
                        End If
                    End If
                Catch
                    myTable.Rows(i).Item(j) = tmpstr
                End Try
            Next
        Next

    End Sub
End Class
