' EPOJSON: the maker's JSON helper, written from its callers (LORVATROSourceControl and
' EPOrichtextBoxXML2: JsonFormatter; ValvoLia's frmMain: parseJSON, Utilities; VELVAFEN's EXC: Utilities). The
' JSON work is done by Newtonsoft.Json. A JSONP text, callback(...), is handled by its inner JSON,
' and the wrapper is kept where text is given back.
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace Global.EPOJSON

    ''' <summary>
    ''' Indents a JSON text: two spaces a level, CRLF line ends, values as written. Text that is not
    ''' JSON makes Format throw the reader's error, which names line and position.
    ''' </summary>
    Public Class JsonFormatter
        Private ReadOnly pText As String

        Public Sub New(ByVal text As String)
            pText = text
        End Sub

        Public Function Format() As String
            Dim prefix As String = "", suffix As String = ""
            Dim token As JToken = Utilities.Parse(pText, prefix, suffix)
            Return prefix & Utilities.Write(token, Formatting.Indented) & suffix
        End Function
    End Class

    Public Class Utilities

        ''' <summary>
        ''' Blanks the sample values of a LORVATRO Connector interface (its REQUEST and RESPONSE
        ''' parts): strings become "", numbers 0 and booleans false, so the result is a template.
        ''' OPERATION, URI and the rest stay. Text that is not JSON is given back unchanged.
        ''' </summary>
        Public Shared Function RemoveValues(ByVal text As String) As String
            Dim prefix As String = "", suffix As String = ""
            Dim token As JToken
            Try
                token = Parse(text, prefix, suffix)
            Catch ex As JsonException
                Return text
            End Try
            If TypeOf token Is JObject Then
                For Each part As String In New String() {"REQUEST", "RESPONSE"}
                    Dim t As JToken = CType(token, JObject)(part)
                    If t IsNot Nothing Then Blank(t)
                Next
            End If
            Return prefix & Write(token, Formatting.None) & suffix
        End Function

        Private Shared Sub Blank(ByVal t As JToken)
            If TypeOf t Is JValue Then
                Dim v As JValue = CType(t, JValue)
                Select Case v.Type
                    Case JTokenType.Integer, JTokenType.Float
                        v.Value = 0
                    Case JTokenType.Boolean
                        v.Value = False
                    Case JTokenType.Null
                    Case Else
                        v.Value = ""
                End Select
            Else
                For Each c As JToken In t.Children().ToList()
                    Blank(c)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Parses text as JSON. For JSONP, name(json), the part before the inner JSON goes to prefix
        ''' and the closing part to suffix.
        ''' </summary>
        Friend Shared Function Parse(ByVal text As String, ByRef prefix As String, ByRef suffix As String) As JToken
            Dim inner As String = text.Trim()
            prefix = ""
            suffix = ""
            If Not (inner.StartsWith("{") OrElse inner.StartsWith("[")) AndAlso inner.EndsWith(")") AndAlso inner.IndexOf("(") > 0 Then
                Dim open As Integer = inner.IndexOf("(")
                prefix = inner.Substring(0, open + 1)
                suffix = ")"
                inner = inner.Substring(open + 1, inner.Length - open - 2)
            End If
            Dim reader As New JsonTextReader(New StringReader(inner))
            reader.DateParseHandling = DateParseHandling.None
            reader.FloatParseHandling = FloatParseHandling.Decimal
            Dim token As JToken = JToken.ReadFrom(reader)
            ' Reading on to the end makes the reader throw on any text after the first value.
            While reader.Read()
            End While
            Return token
        End Function

        Friend Shared Function Write(ByVal token As JToken, ByVal formatting As Formatting) As String
            Dim sw As New StringWriter()
            sw.NewLine = vbCrLf
            Dim writer As New JsonTextWriter(sw)
            writer.Formatting = formatting
            writer.Indentation = 2
            token.WriteTo(writer)
            writer.Flush()
            Return sw.ToString()
        End Function
    End Class

    ''' <summary>
    ''' Reads the parts of a LORVATRO Connector JSON interface file ("OPERATION", "URI",
    ''' "REQUEST", "RESPONSE"), also when it comes as JSONP.
    ''' </summary>
    Public Class parseJSON

        Private Function Root(ByVal content As String) As JObject
            Dim prefix As String = "", suffix As String = ""
            Return CType(Utilities.Parse(content, prefix, suffix), JObject)
        End Function

        ''' <summary>
        ''' "" when the file names no operation.
        ''' </summary>
        Public Function parseOPERATION(ByVal content As String) As String
            Dim t As JToken = Root(content)("OPERATION")
            If t Is Nothing Then Return ""
            Return t.ToString()
        End Function

        ''' <summary>
        ''' "" when the file names no URI.
        ''' </summary>
        Public Function parseEPOFMIF_URI(ByVal content As String) As String
            Dim t As JToken = Root(content)("URI")
            If t Is Nothing Then Return ""
            Return t.ToString()
        End Function

        Public Function parseEPOFMIF_REQUEST(ByVal content As String) As String
            Return Part(content, "REQUEST")
        End Function

        Public Function parseEPOFMIF_RESPONSE(ByVal content As String) As String
            Return Part(content, "RESPONSE")
        End Function

        ''' <summary>
        ''' The part as indented JSON; a file without it throws.
        ''' </summary>
        Private Function Part(ByVal content As String, ByVal name As String) As String
            Dim t As JToken = Root(content)(name)
            If t Is Nothing Then Throw New FormatException("The interface file has no """ & name & """ part.")
            Return Utilities.Write(t, Formatting.Indented)
        End Function
    End Class

End Namespace
