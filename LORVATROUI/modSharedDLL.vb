''' <summary>
''' Shared text helpers that encode characters as HTML entities and decode them again.
''' </summary>
Public Class ClassSharedFunctions
    '' Names: convertToHTML_
    '' Description: Convert Special Character to HTML
    '' Return values: String
    '' *******************************************
    Public Shared Function ConvertToHTML_(ByVal text As String) As String
        Dim i As Integer = 0
        Dim c As Char
        Dim s As String
        ' The loop reads this unchanged copy, so indices stay valid while text grows with each
        ' entity inserted.
        Dim sourceText As String = text
        For i = 0 To sourceText.Length - 1
            c = sourceText(i)
            ' Only codes above 128 are encoded, so 128 and plain ASCII pass through. For example,
            ' é (233) becomes &#233;.
            If AscW(c) > 128 Then
                s = "&#" & AscW(c) & ";"
                ' Replace rewrites every occurrence at once. Later copies of the same character
                ' find nothing left to replace.
                text = text.Replace(c, s)
            End If
        Next
        Return text
    End Function
    Public Shared Function ConvertToHTMLWithSpecial_(ByVal text As String) As String
        Dim i As Integer = 0
        Dim c As Char
        Dim s As String
        text = text.Replace("&", "&amp;")
        Dim sourceText As String = text
        For i = 0 To sourceText.Length - 1
            c = sourceText(i)
            If AscW(c) > 128 Then
                s = "&#" & AscW(c) & ";"
                text = text.Replace(c, s)
            End If
        Next
        ' The ampersand was escaped before the loop, so the &# entities built above stay intact.
        text = text.Replace("<", "&lt;")
        text = text.Replace(">", "&gt;")
        text = text.Replace("""", "&quot;")
        text = text.Replace("'", "&apos;")
        text = text.Replace("–", "&ndash;")
        text = text.Replace("—", "&mdash;")
        text = text.Replace("‘", "&lsquo;")
        text = text.Replace("’", "&rsquo;")
        text = text.Replace("‰", "&permil;")
        text = text.Replace("€", "&euro;")
        Return text
    End Function
    '' Names: convertToHTML_back
    '' Description: convert html to char with ascii code
    '' Return values: String
    '' *******************************************
    Public Shared Function ConvertToHTML_back(ByVal text As String) As String
        Dim i As Integer = 0
        Dim indexOfAscii_ As Integer = 0
        Dim stAscii_ As String = Nothing
        Dim c As Char
        Dim cc As String
        Dim sourceText As String = text
        ' Starts at 1 because each step also reads the character before it.
        For i = 1 To sourceText.Length - 1
            c = sourceText(i)
            If c = "#" And sourceText(i - 1) = "&" Then
                indexOfAscii_ = sourceText.IndexOf(";", i + 1)
                ' For "&#233;" this takes "233". The value is kept across iterations until the
                ' next &# is found.
                If indexOfAscii_ > i Then stAscii_ = sourceText.Substring(i + 1, indexOfAscii_ - i - 1)
            End If
            cc = "&#" & stAscii_ & ";"
            Try
                ' ChrW(233) gives é, and every "&#233;" in text is replaced by it.
                Dim ch As String = ChrW(CInt(stAscii_))
                text = text.Replace(cc, ch)
            Catch
                ' Not a decimal code, so the text is left as it is.
            End Try
        Next
        ' Numeric entities are decoded first, and the named ones after that.
        text = ConvertToHTML_backSpecialCharOnly(text)
        Return text
    End Function
    '' Names: ConvertToHTML_backSpecialCharOnly
    '' Description: convert html special char entities back to char
    '' Return values: String
    '' *******************************************
    Public Shared Function ConvertToHTML_backSpecialCharOnly(ByVal text As String) As String
        text = text.Replace("&lt;", "<")
        text = text.Replace("&gt;", ">")
        text = text.Replace("&quot;", """")
        text = text.Replace("&apos;", "'")
        text = text.Replace("&ndash;", "–")
        text = text.Replace("&mdash;", "—")
        text = text.Replace("&lsquo;", "‘")
        text = text.Replace("&rsquo;", "’")
        text = text.Replace("&permil;", "‰")
        text = text.Replace("&euro;", "€")
        ' &amp; is decoded last, so "&amp;lt;" or "&amp;quot;" ends as the text "&lt;" or "&quot;".
        text = text.Replace("&amp;", "&")
        Return text
    End Function
End Class
Public Class ClassSharedVariables
    '' Names: Resolution Const
    '' Description: Resolution Const
    '' *******************************************
    Public Shared Event onChangeResolutionCons(ByVal resolution As Double)
    ''' <summary>
    ''' Defaults to 1 until something assigns a value.
    ''' </summary>
    Private Shared pResolutionConst As Double = 1
    Public Shared Property ResolutionConst() As Double
        Get
            Return pResolutionConst
        End Get
        Set(ByVal value As Double)
            pResolutionConst = value
            ' The event is raised on every assignment, even when the value has not changed.
            RaiseEvent onChangeResolutionCons(pResolutionConst)
        End Set
    End Property
    '' Names: comboBox for find & replace
    '' Description: for find
    '' *******************************************
    Public Shared comFind As New System.Windows.Forms.ComboBox
    '' Names: open variabel
    '' Description: for Find and replace
    '' *******************************************
    Public Shared OPEN As Boolean = False
    '' Names: find & replace
    '' Description: for find
    '' *******************************************
    Private Shared pfindMatch As Boolean
    Public Shared Property findMatch() As Boolean
        Get
            Return pfindMatch
        End Get
        Set(ByVal value As Boolean)
            pfindMatch = value
        End Set
    End Property
    Private Shared pfindWhole As Boolean
    Public Shared Property findWhole() As Boolean
        Get
            Return pfindWhole
        End Get
        Set(ByVal value As Boolean)
            pfindWhole = value
        End Set
    End Property
    Private Shared pfindDown As Boolean
    Public Shared Property findDown() As Boolean
        Get
            Return pfindDown
        End Get
        Set(ByVal value As Boolean)
            pfindDown = value
        End Set
    End Property
    Private Shared pReplaceAll As Boolean
    Public Shared Property ReplaceAll() As Boolean
        Get
            Return pReplaceAll
        End Get
        Set(ByVal value As Boolean)
            pReplaceAll = value
        End Set
    End Property
    '' Names: Location
    '' Description: For Emphasis Frame
    '' *******************************************
    Public Shared Location As System.Drawing.Point

End Class
