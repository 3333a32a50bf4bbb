Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Web.Services.Description
Imports System.Xml
Imports System.Xml.Schema
Imports Xunit
Imports ValvoLia

' WSDL and Connector work as the running program does it: a WSDL imported and one created by the main
' window, the LORVATRO Connector interfaces built by its own code and its Actions-menu items. Each test
' uses its own user folder (Mono reads ApplicationData from XDG_CONFIG_HOME).
Public Class ConnectorAndWsdlTests

    ' What the Connector answers for STFC_CONNECTION (GET ?ifwsdl, and ?ifjson).
    Private Const Uri As String = "http://127.0.0.1:8787/lorvatro1soa/xmlhandler/EPOFM"
    ''' <summary>
    ''' This is the ifwsdl answer: the operation, its URI, and request and response sections whose
    ''' fields carry length, occurrence and type as attributes.
    ''' </summary>
    Private Const IfXml As String = "<?xml version='1.0' encoding='utf-8'?><soap-env:Envelope xmlns:soap-env='http://schemas.xmlsoap.org/soap/envelope/'><soap-env:Body><STFC_CONNECTIONResponse xmlns='http://www.sapvendor.example/gfmc/STFC_CONNECTION'><EPOFMIF_OPERATION>STFC_CONNECTION</EPOFMIF_OPERATION><EPOFMIF_URI>" & Uri & "</EPOFMIF_URI><EPOFMIF_REQUEST><IMPORT><REQUTEXT LENGTH='255' MAXOCCURS='1' MINOCCURS='1' TYPE='CHAR'></REQUTEXT></IMPORT><CHANGING></CHANGING><TABLES></TABLES></EPOFMIF_REQUEST><EPOFMIF_RESPONSE><EXPORT><ECHOTEXT LENGTH='255' MAXOCCURS='1' MINOCCURS='1' TYPE='CHAR'></ECHOTEXT><RESPTEXT LENGTH='255' MAXOCCURS='1' MINOCCURS='1' TYPE='CHAR'></RESPTEXT></EXPORT><CHANGING></CHANGING><TABLES></TABLES></EPOFMIF_RESPONSE></STFC_CONNECTIONResponse></soap-env:Body></soap-env:Envelope>"
    ''' <summary>
    ''' The same interface as the ?ifjson answer: each field's type and length are written as
    ''' CHAR(255), and the URI is on the jsonhandler path.
    ''' </summary>
    Private Const IfJson As String = "{""OPERATION"":""STFC_CONNECTION"",""URI"":""http://127.0.0.1:8787/lorvatro1soa/jsonhandler/EPOFMJSON"",""REQUEST"":{""IMPORT"":{""REQUTEXT"":""CHAR(255)""},""CHANGING"":{},""TABLES"":{}},""RESPONSE"":{""EXPORT"":{""ECHOTEXT"":""CHAR(255)"",""RESPTEXT"":""CHAR(255)""},""CHANGING"":{},""TABLES"":{}}}"

    ''' <summary>Text of the selected tab of tabControlSend or tabControlReceived.</summary>
    Private Shared Function Shown(ByVal f As frmMain, ByVal tabs As String) As String
        ' The first control on the selected page is cast to the editor, so every page read this
        ' way must hold a LORVATROSourceControl first.
        Return CType(CType(M(f, tabs), TabControl).SelectedTab.Controls(0), LORVATRO.UI.LORVATROSourceControl).Text
    End Function

    Private Shared Sub OpenResponse(ByVal f As frmMain, ByVal text As String)
        ' The text is opened through createBlankPage, and DoEvents lets queued UI work finish
        ' before the test reads the tabs.
        Run(f, "createBlankPage", False, "", text, False, False, "", False)
        Application.DoEvents()
    End Sub

    ' Import WSDL on a file: the operation chosen in frmWSDLImport gives the request and response
    ' templates, its address in the URL box and its soapAction header.
    <Fact>
    Public Sub Import_WSDL_opens_the_templates_of_the_chosen_operation_with_its_address_and_action()
        Dim wsdl As String = Path.GetTempFileName()
        ' The WSDL has one document/literal operation Order with soapAction urn:Order, an address
        ' on port 8099, and no name attribute on definitions.
        File.WriteAllText(wsdl, "<definitions xmlns='http://schemas.xmlsoap.org/wsdl/' xmlns:soap='http://schemas.xmlsoap.org/wsdl/soap/' xmlns:s='http://www.w3.org/2001/XMLSchema' xmlns:tns='urn:shop' targetNamespace='urn:shop'>" &
            "<types><s:schema elementFormDefault='qualified' targetNamespace='urn:shop'><s:element name='Order'><s:complexType><s:sequence><s:element name='qty' type='s:int'/></s:sequence></s:complexType></s:element>" &
            "<s:element name='OrderResponse'><s:complexType><s:sequence><s:element name='id' type='s:string'/></s:sequence></s:complexType></s:element></s:schema></types>" &
            "<message name='In'><part name='p' element='tns:Order'/></message><message name='Out'><part name='p' element='tns:OrderResponse'/></message>" &
            "<portType name='Shop'><operation name='Order'><input message='tns:In'/><output message='tns:Out'/></operation></portType>" &
            "<binding name='ShopSoap' type='tns:Shop'><soap:binding transport='http://schemas.xmlsoap.org/soap/http'/><operation name='Order'><soap:operation soapAction='urn:Order' style='document'/>" &
            "<input><soap:body use='literal'/></input><output><soap:body use='literal'/></output></operation></binding>" &
            "<service name='ShopService'><port name='ShopSoap' binding='tns:ShopSoap'><soap:address location='http://127.0.0.1:8099/shop'/></port></service></definitions>")
        Dim f As frmMain = StartMain()
        Dim root As String = Nothing
        ' Each tick waits until frmWSDLImport is open and visible, reads the first tree node, then
        ' presses OK; ImportWSDLfile stays blocked in the dialog until then.
        Using t As Timer = OnTick(Sub()
                                      Dim d As TelreDor.frmWSDLImport = OpenForm(Of TelreDor.frmWSDLImport)()
                                      If d Is Nothing OrElse Not d.Visible Then Return
                                      root = CType(M(d, "treeOperations"), TreeView).Nodes(0).Text
                                      Run(d, "btnOK_myClick", Nothing, EventArgs.Empty)
                                  End Sub)
            Run(f, "ImportWSDLfile", wsdl, True)
        End Using
        Assert.Equal("urn:shop", root)   ' a WSDL without a name is shown by its target namespace
        ' elementFormDefault='qualified' puts the urn:shop namespace on the root element of the
        ' request template.
        Assert.Contains("<Order xmlns=""urn:shop"">", Shown(f, "tabControlSend"))
        Assert.Contains("<qty>", Shown(f, "tabControlSend"))
        Assert.Contains("<OrderResponse xmlns=""urn:shop"">", Shown(f, "tabControlReceived"))
        Assert.Equal("http://127.0.0.1:8099/shop", CType(M(f, "txtURL"), Control).Text)
        ' The request headers are kept in an ArrayList of HTTPheaders, and the binding's
        ' soapAction must be among them.
        Assert.Contains(CType(M(f, "aLORVATRO_H"), ArrayList).Cast(Of ZensaLin.HTTPheaders)(), Function(h) h.Name = "soapAction" AndAlso h.Value = "urn:Order")
        f.Close()
    End Sub

    ' Create WSDL with "Create XSD" from the request and response tabs gives an XSD tab and a WSDL
    ' tab whose schema takes it in and compiles: a repeated element is one element of any number, and two
    ' structures of one name are two types.
    <Fact>
    Public Sub Create_WSDL_with_XSD_gives_schemas_that_compile_and_keep_the_sample_structure()
        Dim f As frmMain = StartMain()
        Dim rec As TabControl = M(f, "tabControlReceived")
        Click(f, "ToolStripMenuItemNew_Click")
        ' The request holds Line twice, and it holds two structures named item under USERS and
        ' RETURN with different children.
        Editor(CType(M(f, "tabControlSend"), TabControl).SelectedTab).Text = "<Order xmlns=""urn:o""><Lines><Line><Day>1</Day></Line><Line><Day>2</Day></Line></Lines>" &
            "<USERS><item><NAME>a</NAME></item></USERS><RETURN><item><TYPE>E</TYPE><MESSAGE>m</MESSAGE></item></RETURN></Order>"
        ' btnBlankRight_Click opens a blank page in the response tab control for the response
        ' sample.
        Click(f, "btnBlankRight_Click")
        Editor(rec.SelectedTab).Text = "<OrderResponse xmlns=""urn:o""><ok>1</ok></OrderResponse>"
        CType(M(f, "txtURL"), Control).Text = "http://127.0.0.1:8099/order"
        Using t As Timer = OnTick(Sub()
                                      Dim d As TelreDor.frmWSDLCreate = OpenForm(Of TelreDor.frmWSDLCreate)()
                                      If d Is Nothing OrElse Not d.Visible Then Return
                                      ' Each tick waits until frmWSDLCreate is visible, turns on
                                      ' Create XSD, and confirms.
                                      CType(M(d, "chkCreateXSD"), CheckBox).Checked = True
                                      Run(d, "btnOK_myClick", Nothing, EventArgs.Empty)
                                  End Sub)
            Run(f, "CreateWsdl")
        End Using
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        ' After CreateWsdl, the last response page is the WSDL and the one before it is the XSD,
        ' hence TabCount - 2.
        File.WriteAllText(Path.Combine(dir, "Order.xsd"), Editor(rec.TabPages(rec.TabCount - 2)).Text)
        Using w As New StreamWriter(Path.Combine(dir, "Order.wsdl"))   ' the WSDL's schema, beside the XSD it takes in
            ' The schema inside the WSDL is written as its own file so that its reference to
            ' Order.xsd resolves from that file's folder.
            ServiceDescription.Read(New StringReader(Shown(f, "tabControlReceived"))).Types.Schemas(0).Write(w)
        End Using
        Dim xs As New XmlSchemaSet
        ' Passing Nothing as the target namespace lets the set take the namespace from the schema
        ' itself.
        xs.Add(Nothing, Path.Combine(dir, "Order.wsdl"))
        xs.Compile()
        Dim children = Function(type As XmlSchemaType) CType(CType(type, XmlSchemaComplexType).Particle, XmlSchemaSequence).Items.Cast(Of XmlSchemaElement)()
        Dim named = Function(name As String) xs.GlobalTypes(New XmlQualifiedName(name, "urn:o"))
        ' The two Line elements become one element whose maxOccurs is unbounded, which the schema
        ' object model reports as Decimal.MaxValue.
        Assert.Equal(Decimal.MaxValue, children(named("Lines")).Single().MaxOccurs)
        ' RETURN's item gets a type of its own with TYPE then MESSAGE, kept apart from the item
        ' under USERS, which has NAME.
        Assert.Equal({"TYPE", "MESSAGE"}, children(children(named("RETURN")).Single().ElementSchemaType).Select(Function(e) e.Name))
        f.Close()
    End Sub

    <Fact>
    Public Sub An_interface_answer_becomes_a_WSDL_with_its_operation_and_a_JSON_interface_with_its_fields()
        Dim f As frmMain = StartMain()
        ' The WSDL text is built from IfXml; the returned Object is assigned late-bound to a
        ' String.
        Dim wsdl As String = Run(f, "CreateEPOFMIFWSDLNew", IfXml, False, False)
        Dim sd As ServiceDescription = ServiceDescription.Read(New StringReader(wsdl))
        Assert.Equal("STFC_CONNECTION", sd.PortTypes(0).Operations(0).Name)
        ' The soapAction given to the binding operation is the operation name itself.
        Assert.Equal("STFC_CONNECTION", sd.Bindings(0).Operations(0).Extensions.OfType(Of SoapOperationBinding)().Single().SoapAction)
        Assert.Equal(Uri, sd.Services(0).Ports(0).Extensions.OfType(Of SoapAddressBinding)().Single().Location)
        ' Building the WSDL also fills the request tab with a template and puts the interface URI
        ' in the URL box.
        Assert.Contains("<REQUTEXT", Shown(f, "tabControlSend"))
        Assert.Equal(Uri, CType(M(f, "txtURL"), Control).Text)

        ' Actions›LORVATRO Connector›JSON›"(response tab ifjson)" on the answer in the response tab.
        OpenResponse(f, IfJson)
        Run(f, "CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Contains("""REQUTEXT""", Shown(f, "tabControlSend"))
        Assert.Contains("""RESPTEXT""", Shown(f, "tabControlReceived"))
        ' The URL is the URI from IfJson with ?operation= and the operation name appended.
        Assert.EndsWith("/jsonhandler/EPOFMJSON?operation=STFC_CONNECTION", CType(M(f, "txtURL"), Control).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub The_Actions_menu_Connector_items_build_from_what_their_names_say()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)   ' answers the interface to one request
        listener.Start()
        Dim asked As String = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Using c As TcpClient = listener.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                                              Dim buf(8191) As Byte
                                              ' Only the text before the first carriage return is
                                              ' kept, which is the request line with its method,
                                              ' path and query.
                                              asked = Encoding.ASCII.GetString(buf, 0, s.Read(buf, 0, buf.Length)).Split(ChrW(13))(0)
                                              Dim body() As Byte = Encoding.UTF8.GetBytes(IfXml)
                                              ' Content-Length and Connection: close tell the
                                              ' client where the body ends.
                                              Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                              s.Write(head, 0, head.Length)
                                              s.Write(body, 0, body.Length)
                                          End Using
                                      End Sub)
        ' A background thread cannot keep the test process alive if no request ever reaches the
        ' listener.
        t.IsBackground = True
        t.Start()
        Dim f As frmMain = StartMain()
        Dim received As TabControl = M(f, "tabControlReceived")
        CType(M(f, "txtURL"), Control).Text = "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/lorvatro1soa/xmlhandler/EPOFM?ifwsdl&operation=STFC_CONNECTION"

        ' WSDL›"(response tab)": from the interface in the response tab, nothing is fetched.
        OpenResponse(f, IfXml)
        ' The menu's opening handler runs first, as it would when a user opens the menu.
        Run(f, "EPOXMLConnectorEXCToolStripMenuItem_Click", Nothing, EventArgs.Empty)   ' opening Actions›LORVATRO Connector
        CType(M(f, "CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Assert.Equal("STFC_CONNECTION.wsdl", received.SelectedTab.Text)
        ' asked still being Nothing shows that the listener received no request for this item.
        Assert.Null(asked)

        ' Custom WSDL Creation›TalvoZo›"Create BRAVIBEX WSDL (GET)": fetches the interface, opens the T_Mobile WSDL.
        CType(M(f, "txtURL"), Control).Text = "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/lorvatro1soa/xmlhandler/EPOFM?ifwsdl&operation=STFC_CONNECTION"
        ' This item fetches the interface from the URL box, so the listener thread answers it with
        ' IfXml.
        CType(M(f, "CreateTMIWSDLGETToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Assert.Contains("?ifwsdl&operation=STFC_CONNECTION", asked)
        Assert.Equal("STFC_CONNECTION.wsdl", received.SelectedTab.Text)
        Assert.Contains("tmobile", Shown(f, "tabControlReceived"))
        f.Close()
        ' The listener is stopped only after the form closes, once its single request has been
        ' served.
        listener.Stop()
    End Sub

End Class
