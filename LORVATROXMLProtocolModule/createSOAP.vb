''' <summary>
''' Builds the parts of a SOAP 1.1 request for one operation of a WSDL file. A WSDLParser loaded in
''' the constructor supplies the address, action and target namespace. SoapRequestBody writes an
''' envelope whose body holds one element per input parameter. The operation name is fixed at
''' construction and is used by SOAPaction and SoapRequestBody.
''' </summary>
Public Class createSOAP
    Dim cParser As WSDLParser
    Dim pOperation As String
    Public Sub New(ByVal fileName As String, ByVal OPERATION As String)
        cParser = New WSDLParser(fileName, WSDLParser.eTypeInput.filename)
        pOperation = OPERATION
    End Sub
    Public Function SOAPHeader() As String
        Return cParser.SOAPHeader
    End Function
    Public Function SOAPaddress() As String
        Return cParser.SOAPaddressLocation()
    End Function
    Public Function SOAPaction() As String

        Return cParser.SOAPaction(pOperation)
    End Function
    Public Function SOAPcontent_type() As String
        ' The content type is fixed and does not depend on the WSDL.
        Return "text/xml; charset=utf-8"
    End Function
    Public ReadOnly Property targetNamespace() As String
        Get
            Return cParser.targetNamespace
        End Get
    End Property
    Public Function SoapRequestBody() As String
        Dim Parameter As ArrayList
        Dim Out As cAtributes
        Dim i As Integer
        Dim result As String = "<?xml version=""1.0"" encoding=""UTF-8""?>"
        result &= vbCrLf
        result &= "<soap:Envelope xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">"
        result &= vbCrLf
        result &= "  <soap:Body>"
        result &= vbCrLf
        ' The operation element declares the schema's target namespace as its default namespace,
        ' so the parameter elements inside it fall into that namespace as well.
        result &= "<" & pOperation & " xmlns=""" & targetNamespace & """>"
        ' The input-side parameters are read with customType False, so the message or
        ' wrapped-element reading applies.
        Parameter = cParser.ServiceParameter(pOperation, WSDLParser.eType.input)
        For i = 0 To Parameter.Count - 1
            Out = Parameter.Item(i)
            result &= vbCrLf
            ' Each parameter element holds its type name as text, so a parameter price of type
            ' double gives <price>double</price>.
            result &= "     <" & Out.Name & ">" & Out.Type & "</" & Out.Name & ">"

        Next

        result &= vbCrLf
        result &= "    </" & pOperation & ">"
        result &= vbCrLf
        result &= "   </soap:Body>"
        result &= vbCrLf
        result &= "</soap:Envelope>"
        Return result

    End Function
    Public Function SOAPResponseBody() As String
        ' No response body is built; this always returns Nothing.
        Return Nothing
    End Function
End Class
