' Reads a WSDL document with System.Xml and answers questions about it: the service name and
' address, the SOAP action of a binding operation, the schema's target namespace and complex
' types, and the parameter list of an operation. The constructor loads the document and works out
' two prefixes, one from the root element and one from the first child of types. Most lookups
' build qualified names from these prefixes, so they find only nodes whose prefixes match them.
' ServiceParameter chains the other methods: PortType gives the message of an operation,
' ElementType gives that message's element, and RemovePrefix strips namespace prefixes from the
' names they return.
Imports System.Xml
Public Class WSDLParser
    ''' <summary>
    ''' Holds either a location to load from or raw XML text, depending on the eTypeInput passed to
    ''' the constructor.
    ''' </summary>
    Private pFileNAme As String
    Private doc As XmlDocument = New XmlDocument
    Private root As XmlNode
    ''' <summary>
    ''' Qualified-name prefixes that include the trailing colon, or are empty when the node has no
    ''' prefix; they are put in front of local names such as "definitions" in the lookups below.
    ''' </summary>
    Private prefix, prefixSchema As String
    ''' <summary>
    ''' Selects the input or the output message of an operation; it is copied onto each cAtributes
    ''' as Side.
    ''' </summary>
    Public Shadows Enum eType
        input
        output
    End Enum
    ''' <summary>
    ''' Tells the constructor whether its string argument is a location to load from or XML text to
    ''' parse.
    ''' </summary>
    Public Enum eTypeInput
        filename
        xml

    End Enum

    Public Sub New(ByVal fileName As String, Optional ByVal e As eTypeInput = eTypeInput.filename)
        pFileNAme = fileName
        ' Clearing the resolver stops loading from fetching external DTDs or entities that the
        ' document refers to.
        doc.XmlResolver = Nothing
        Try
            ' A filename value is passed to Load as a path or URL, and an xml value is passed to
            ' LoadXml as the document text itself.
            If e = eTypeInput.filename Then doc.Load(pFileNAme) Else If e = eTypeInput.xml Then doc.LoadXml(pFileNAme)
            root = doc.DocumentElement
            ' A root element named wsdl:definitions gives "wsdl", which becomes "wsdl:". An
            ' unprefixed root leaves the prefix empty.
            prefix = root.Prefix
            If prefix.Length > 0 Then prefix &= ":"
            ' doc(name) returns the first child element with that qualified name, so this walks
            ' definitions, then types, then the first child of types; a first child named s:schema
            ' gives "s:". A document without types throws here, and prefixSchema is then left
            ' unset.
            prefixSchema = doc(prefix & "definitions")(prefix & "types").ChildNodes.Item(0).Prefix
            If prefixSchema.Length > 0 Then prefixSchema &= ":"
        Catch
            ' Any failure is only written to the debug output, so the object is still constructed
            ' with whatever fields were set before the failure.
            Debug.WriteLine(Err.Description)
        End Try

    End Sub
    Public Function SOAPHeader() As String
        ' The document's first child is the XML declaration when the text starts with one;
        ' otherwise it is whatever node comes first, such as the root element with its whole
        ' content.
        Return doc.FirstChild.OuterXml
    End Function
    Public Function SOAPaddressLocation() As String
        Try
            ' Only the first service and its first port are read. The address element is looked up
            ' under the literal name soap:address whatever prefix the document uses, and its first
            ' attribute is taken as the location. A missing node raises an exception, which is
            ' logged and turned into Nothing.
            Return doc(prefix & "definitions")(prefix & "service")(prefix & "port")("soap:address").Attributes.Item(0).Value
        Catch
            Debug.WriteLine(Err.Description)
            Return Nothing
        End Try
    End Function
    Public Function targetNamespace() As String
        ' Reads targetNamespace from the schema element inside types, not from definitions; a
        ' missing schema or attribute throws.
        Return doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").Attributes("targetNamespace").Value
    End Function
#Region "Operation"
    Public Function SOAPaction(ByVal operation As String) As String
        Try
            ' Only the children of the first binding element are searched. Operation names are
            ' matched exactly and case-sensitively.
            Dim function1 As Integer = doc(prefix & "definitions")(prefix & "binding").ChildNodes.Count
            Dim i As Integer
            For i = 0 To function1 - 1

                ' LocalName is compared here, so the prefix on operation does not matter, unlike
                ' in Operation, which compares the qualified Name.
                If doc(prefix & "definitions")(prefix & "binding").ChildNodes.Item(i).LocalName = "operation" Then
                    Dim Operacion = doc(prefix & "definitions")(prefix & "binding").ChildNodes.Item(i).Attributes("name").Value
                    If Operacion = operation Then
                        ' The soapAction attribute is read from the first child of the matching
                        ' operation, which is expected to be its soap:operation element.
                        Operacion = doc(prefix & "definitions")(prefix & "binding").ChildNodes.Item(i).ChildNodes.Item(0).Attributes("soapAction").Value
                        Return Operacion
                    End If
                End If

            Next
            ' Reached when no operation matches. An exception also ends in Nothing, because the
            ' empty Catch lets the function end without a return value.
            Return Nothing
        Catch

        End Try

    End Function
    ''' <summary>
    ''' For each child of input that has attributes, every attribute is added to mynamespace with
    ''' its local name as prefix and its value as URI. Children without attributes are descended
    ''' into when they have children of their own; the children of attributed nodes are not visited.
    ''' The function returns input, or Nothing if any step throws, for example when AddNamespace
    ''' rejects a prefix. Entries added before the exception stay in the manager.
    ''' </summary>
    Private Function RekurziveNamespaceFind(ByVal input As XmlNode, ByRef mynamespace As System.Xml.XmlNamespaceManager) As XmlNode
        Try
            Dim length As Integer = input.ChildNodes.Count
            Dim entry As Integer
            Dim entry2 As Integer
            For entry = 0 To length - 1
                If Not input.ChildNodes.Item(entry).Attributes Is Nothing _
                AndAlso input.ChildNodes.Item(entry).Attributes.Count > 0 Then
                    For entry2 = 0 To input.ChildNodes.Item(entry).Attributes.Count - 1
                        mynamespace.AddNamespace(input.ChildNodes.Item(entry).Attributes.Item(entry2).LocalName, _
                                             input.ChildNodes.Item(entry).Attributes.Item(entry2).Value)
                    Next

                Else
                    If input.ChildNodes.Item(entry).ChildNodes.Count >= 1 Then
                        ' Only the entries that the recursive call adds to mynamespace carry over
                        ' from it.
                        RekurziveNamespaceFind(input.ChildNodes.Item(entry), mynamespace)

                    End If
                End If
            Next
            Return input
        Catch
            Return Nothing
        End Try

    End Function

#End Region
#Region "Nombre Servicio"
    Public Function ServiceName() As String
        ' Returns the first attribute of the first service element, which is its name only when
        ' name is the first attribute written.
        Return doc(prefix & "definitions")(prefix & "service").Attributes.Item(0).Value
    End Function
#End Region

#Region "service Names a Procesar"

    ''' <summary>
    ''' Lists the first attribute value of each child of the first binding whose qualified name is
    ''' the root prefix plus "operation". The list keeps document order and duplicates. With prefix
    ''' "wsdl:", a child named operation without a prefix is not counted.
    ''' </summary>
    Public Function Operation() As ArrayList
        Dim Servicio As New ArrayList
        Dim function1 As Integer = doc(prefix & "definitions")(prefix & "binding").ChildNodes.Count
        Dim i As Integer

        For i = 0 To function1 - 1
            If doc(prefix & "definitions")(prefix & "binding").ChildNodes.Item(i).Name = prefix & "operation" Then
                Servicio.Add(doc(prefix & "definitions")(prefix & "binding").ChildNodes.Item(i).Attributes.Item(0).Value)
            End If
        Next
        Return Servicio
    End Function
#End Region
#Region "Customs Types "
    ''' <summary>
    ''' Collects the name attribute of each top-level complexType in the schema; complex types
    ''' nested inside elements are not visited.
    ''' </summary>
    Public Function CustomTypes() As ArrayList
        Dim tipos As New ArrayList
        Dim function1 As Integer = doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Count
        Dim i As Integer
        For i = 0 To function1 - 1
            If doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(i).LocalName = "complexType" Then
                tipos.Add(doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(i).Attributes("name").Value)
            End If
        Next
        Return tipos
    End Function
#End Region
#Region "Element Type"
    ''' <summary>
    ''' The portType argument is a message name, as returned by PortType. The first message with
    ''' that name supplies the element attribute of its first part, stripped of its prefix, so
    ''' "tns:GetPrice" gives "GetPrice". When no message matches, the result is Nothing.
    ''' </summary>
    Public Function ElementType(ByVal portType As String) As String
        Dim schema1 As Integer = doc(prefix & "definitions").ChildNodes.Count
        Dim elemento As String = Nothing
        Dim i As Integer
        For i = 0 To schema1 - 1
            ' RemovePrefix lets message children match whatever prefix they carry.
            If RemovePrefix(doc(prefix & "definitions").ChildNodes.Item(i).Name) = "message" Then
                If doc(prefix & "definitions").ChildNodes.Item(i).Attributes("name").Value = portType Then
                    elemento = doc(prefix & "definitions").ChildNodes.Item(i).Item(prefix & "part").Attributes("element").Value
                    elemento = RemovePrefix(elemento)
                    Exit For
                End If
            End If
        Next
        Return elemento
    End Function
#End Region
#Region "Parsing Port"
    ''' <summary>
    ''' Returns a message name, not a port type. The first child whose name equals operation,
    ''' compared case-sensitively, wins. "Get" would not match "GetPrice".
    ''' </summary>
    Public Function PortType(ByVal operation As String, ByVal e As eType) As String
        ' Only the first portType element is searched.
        Dim function1 As Integer = doc(prefix & "definitions")(prefix & "portType").ChildNodes.Count
        Dim i As Integer
        For i = 0 To function1 - 1
            Dim str As String = doc(prefix & "definitions")(prefix & "portType").ChildNodes.Item(i).Attributes("name").Value
            If str = operation Then
                ' Any value other than input selects the output message.
                If e = eType.input Then
                    str = doc(prefix & "definitions")(prefix & "portType").ChildNodes.Item(i).Item(prefix & "input").Attributes("message").Value
                Else
                    str = doc(prefix & "definitions")(prefix & "portType").ChildNodes.Item(i).Item(prefix & "output").Attributes("message").Value
                End If
                ' A message reference such as "tns:GetPriceOut" becomes "GetPriceOut", the form
                ' that ElementType and ServiceParameter compare against unprefixed name
                ' attributes.
                str = RemovePrefix(str)
                Return str
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Cuts at the first colon only: "a:b" gives "b", "a:b:c" gives "b:c", and text without a colon
    ''' is returned unchanged. A Nothing value throws.
    ''' </summary>
    Private Function RemovePrefix(ByVal value As String) As String
        If value.IndexOf(":") <> -1 Then
            Return value.Substring(value.IndexOf(":") + 1)
        Else
            Return value
        End If
    End Function
    ''' <summary>
    ''' Builds the parameters of an operation's input or output as cAtributes, using one of three
    ''' readings of the WSDL. Every item gets Operation and Side, and setting Operation also fills
    ''' TableName.
    ''' </summary>
    Public Function ServiceParameter(ByVal operation As String, _
                                     ByVal e As eType, _
                                     Optional ByVal customType As Boolean = False) As ArrayList
        Dim serviceNameParameters As New ArrayList
        Dim Out As cAtributes
        Dim schema1 As Integer
        Dim function1 As Integer
        Dim i As Integer
        If Not customType Then
            ' When customType is False, the style is decided only from the first message's first
            ' part. A part named parameters means wrapped document style; any other name means the
            ' message parts are the parameters themselves.
            If doc(prefix & "definitions")(prefix & "message")(prefix & "part").Attributes("name").Value <> "parameters" Then
                schema1 = doc(prefix & "definitions").ChildNodes.Count
                Dim cuenta As Integer
                For cuenta = 0 To schema1 - 1
                    Dim nodo As String
                    ' Children without attributes get an empty name and so never match.
                    If doc(prefix & "definitions").ChildNodes.Item(cuenta).Attributes Is Nothing OrElse doc(prefix & "definitions").ChildNodes.Item(cuenta).Attributes.Count = 0 Then
                        nodo = ""
                    Else
                        nodo = doc(prefix & "definitions").ChildNodes.Item(cuenta).Attributes.Item(0).Value
                    End If
                    ' Every definitions child whose first attribute equals the message name
                    ' contributes its parts. A longer name containing it does not match.
                    If nodo <> "" AndAlso nodo = PortType(operation, e) Then
                        Try
                            ' Each child of the matching message is read as a part. A part without
                            ' a name or type attribute throws, and the Catch then shows a message
                            ' box and returns Nothing instead of the list built so far.
                            function1 = doc(prefix & "definitions").ChildNodes.Item(cuenta).ChildNodes.Count

                            For i = 0 To function1 - 1
                                Out = New cAtributes
                                Out.Name = doc(prefix & "definitions").ChildNodes.Item(cuenta).ChildNodes.Item(i).Attributes("name").Value
                                Out.Type = RemovePrefix(doc(prefix & "definitions").ChildNodes.Item(cuenta).ChildNodes.Item(i).Attributes("type").Value)
                                Out.Operation = operation
                                Out.Side = e
                                serviceNameParameters.Add(Out)
                            Next
                        Catch
                            MsgBox("BAD DEFINITION WSDL FILE" & vbNewLine & Err.Description)
                            Return Nothing
                        End Try

                    End If
                Next
            Else

                ' Wrapped style: the message's element is looked up among the top-level schema
                ' nodes. Nodes without a name attribute are skipped.
                Dim tipo As String = ElementType(PortType(operation, e))
                schema1 = doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Count
                Dim cuenta As Integer
                For cuenta = 0 To schema1 - 1

                    If doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Attributes IsNot Nothing _
                    AndAlso doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Attributes("name") IsNot Nothing _
                    AndAlso doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Attributes("name").Value = tipo Then
                        ' The matching element is expected to hold an anonymous complexType whose
                        ' first child, normally a sequence, lists the parameters; that child's
                        ' count bounds the loop.
                        function1 = doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Item(prefixSchema & "complexType").ChildNodes.Item(0).ChildNodes.Count
                        Dim cuenta2 As Integer
                        For cuenta2 = 0 To function1 - 1
                            Out = New cAtributes()

                            Out.Operation = operation
                            Out.Side = e
                            Out.Name = doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Item(prefixSchema & "complexType").ChildNodes.Item(0).ChildNodes.Item(cuenta2).Attributes("name").Value
                            ' A declared type is stripped of its prefix, so "s:int" gives "int".
                            If doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Item(prefixSchema & "complexType").ChildNodes.Item(0).ChildNodes.Item(cuenta2).Attributes("type") IsNot Nothing Then
                                Out.Type = RemovePrefix(doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Item(prefixSchema & "complexType").ChildNodes.Item(0).ChildNodes.Item(cuenta2).Attributes("type").Value)
                            Else
                                Try
                                    ' Without a type attribute, the element must define its type
                                    ' inline. A nested complexType takes the type of the first
                                    ' element in its sequence; anything else is read as a
                                    ' simpleType, and the base of its restriction gives the type.
                                    If doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Item(prefixSchema & "complexType").ChildNodes.Item(0).ChildNodes.Item(cuenta2).ChildNodes.Item(0).LocalName = "complexType" Then
                                        Out.Type = RemovePrefix(doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Item(prefixSchema & "complexType").ChildNodes.Item(0).ChildNodes.Item(cuenta2).Item(prefixSchema & "complexType").Item(prefixSchema & "sequence").Item(prefixSchema & "element").Attributes("type").Value)
                                    Else
                                        Out.Type = RemovePrefix(doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).Item(prefixSchema & "complexType").ChildNodes.Item(0).ChildNodes.Item(cuenta2).Item(prefixSchema & "simpleType").Item(prefixSchema & "restriction").Attributes("base").Value)
                                    End If
                                Catch ex As System.Exception
                                    ' Any missing node in that lookup is rethrown with the
                                    ' parameter name, keeping the original exception as the inner
                                    ' exception.
                                    Throw New System.Exception("NO VALID TYPE FOR " & Out.Name, ex)
                                End Try


                            End If

                            serviceNameParameters.Add(Out)
                        Next
                    End If
                Next
            End If
        Else
            ' This path does not select by operation: it lists the elements of every top-level
            ' complexType and tags each one with the given operation and side.
            If customType Then
                schema1 = doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Count
                Dim cuenta As Integer
                For cuenta = 0 To schema1 - 1
                    If doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).LocalName = "complexType" Then
                        ' The first child of each complexType, normally its sequence, holds the
                        ' elements.
                        function1 = doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Count
                        Dim cuenta2 As Integer
                        For cuenta2 = 0 To function1 - 1
                            Out = New cAtributes()
                            Out.Name = RemovePrefix(doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Item(cuenta2).Attributes("name").Value)

                            Out.Operation = operation
                            If doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Item(cuenta2).Attributes("type") IsNot Nothing Then
                                ' Here the type keeps its prefix, unlike in the other paths, so
                                ' "s:string" stays "s:string".
                                Out.Type = doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Item(cuenta2).Attributes("type").Value
                            Else
                                ' Without a type attribute, the first child is read as a
                                ' simpleType, and the base of its restriction is taken as the
                                ' type.
                                Out.Type = RemovePrefix(doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Item(cuenta2).ChildNodes.Item(0).Item(prefixSchema & "restriction").Attributes("base").Value)
                            End If
                            ' AndAlso stops the restriction lookup from running when a type
                            ' attribute exists. Size is set only when maxLength is the first facet
                            ' of the restriction; a value of "50" gives 50, and otherwise Size
                            ' stays 0. A value that CInt cannot convert throws.
                            If doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Item(cuenta2).Attributes("type") Is Nothing _
                            AndAlso doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Item(cuenta2).ChildNodes.Item(0).Item(prefixSchema & "restriction").ChildNodes.Item(0).LocalName = "maxLength" Then
                                Out.Size = CInt(RemovePrefix(doc(prefix & "definitions")(prefix & "types")(prefixSchema & "schema").ChildNodes.Item(cuenta).ChildNodes.Item(0).ChildNodes.Item(cuenta2).ChildNodes.Item(0).Item(prefixSchema & "restriction").Item(prefixSchema & "maxLength").Attributes("value").Value))
                            End If
                            Out.Side = e
                            serviceNameParameters.Add(Out)
                        Next
                    End If
                Next
            End If

        End If

        ' The list is empty when nothing in the document matched.
        Return serviceNameParameters

    End Function
    ''' <summary>
    ''' Joins name:type, both lowercased, for each item whose Operation equals operation ignoring
    ''' case, with " ," after each one; the last comma is then cut, which leaves a trailing space.
    ''' Items a:Int and b:String give "a:int ,b:string ", and no match gives an empty string.
    ''' </summary>
    Public Function ServiceParameter_String(ByVal operation As String, ByVal a As ArrayList) As String
        Dim Out As cAtributes
        Dim i As Integer
        Dim result As String = ""
        For i = 0 To a.Count - 1
            Out = a.Item(i)
            If UCase(Out.Operation) = UCase(operation) Then
                result &= Out.Name.ToLower() & ":" & Out.Type.ToLower()
                result &= " ,"
            End If
        Next
        If result.EndsWith(",") Then result = result.Substring(0, result.Length - 1)
        Return result
    End Function

#End Region

End Class
