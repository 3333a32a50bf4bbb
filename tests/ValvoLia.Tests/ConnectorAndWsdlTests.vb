Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports System.Web.Services.Description
Imports Xunit
Imports ValvoLia

' Jobs 16 and 17 as the running program does them: the LORVATRO Connector interfaces built by the main
' window's own code, its Actions-menu items, and Preferences›Save. Each test uses its own user folder
' (Mono reads ApplicationData from XDG_CONFIG_HOME).
Public Class ConnectorAndWsdlTests

    ' What the Connector answers for STFC_CONNECTION (GET ?ifwsdl, and ?ifjson).
    Private Const Uri As String = "http://127.0.0.1:8787/lorvatro1soa/xmlhandler/EPOFM"
    Private Const IfXml As String = "<?xml version='1.0' encoding='utf-8'?><soap-env:Envelope xmlns:soap-env='http://schemas.xmlsoap.org/soap/envelope/'><soap-env:Body><STFC_CONNECTIONResponse xmlns='http://www.sapvendor.example/gfmc/STFC_CONNECTION'><EPOFMIF_OPERATION>STFC_CONNECTION</EPOFMIF_OPERATION><EPOFMIF_URI>" & Uri & "</EPOFMIF_URI><EPOFMIF_REQUEST><IMPORT><REQUTEXT LENGTH='255' MAXOCCURS='1' MINOCCURS='1' TYPE='CHAR'></REQUTEXT></IMPORT><CHANGING></CHANGING><TABLES></TABLES></EPOFMIF_REQUEST><EPOFMIF_RESPONSE><EXPORT><ECHOTEXT LENGTH='255' MAXOCCURS='1' MINOCCURS='1' TYPE='CHAR'></ECHOTEXT><RESPTEXT LENGTH='255' MAXOCCURS='1' MINOCCURS='1' TYPE='CHAR'></RESPTEXT></EXPORT><CHANGING></CHANGING><TABLES></TABLES></EPOFMIF_RESPONSE></STFC_CONNECTIONResponse></soap-env:Body></soap-env:Envelope>"
    Private Const IfJson As String = "{""OPERATION"":""STFC_CONNECTION"",""URI"":""http://127.0.0.1:8787/lorvatro1soa/jsonhandler/EPOFMJSON"",""REQUEST"":{""IMPORT"":{""REQUTEXT"":""CHAR(255)""},""CHANGING"":{},""TABLES"":{}},""RESPONSE"":{""EXPORT"":{""ECHOTEXT"":""CHAR(255)"",""RESPTEXT"":""CHAR(255)""},""CHANGING"":{},""TABLES"":{}}}"

    ''' <summary>Text of the selected tab of tabControlSend or tabControlReceived.</summary>
    Private Shared Function Shown(ByVal f As frmMain, ByVal tabs As String) As String
        Return CType(CType(M(f, tabs), TabControl).SelectedTab.Controls(0), LORVATRO.UI.LORVATROSourceControl).Text
    End Function

    Private Shared Sub OpenResponse(ByVal f As frmMain, ByVal text As String)
        Run(f, "createBlankPage", False, "", text, False, False, "", False)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub An_interface_answer_becomes_a_WSDL_with_its_operation_and_a_JSON_interface_with_its_fields()
        Dim f As frmMain = StartMain()
        Dim wsdl As String = Run(f, "CreateEPOFMIFWSDLNew", IfXml, False, False)
        Dim sd As ServiceDescription = ServiceDescription.Read(New StringReader(wsdl))
        Assert.Equal("STFC_CONNECTION", sd.PortTypes(0).Operations(0).Name)
        Assert.Equal("STFC_CONNECTION", sd.Bindings(0).Operations(0).Extensions.OfType(Of SoapOperationBinding)().Single().SoapAction)
        Assert.Equal(Uri, sd.Services(0).Ports(0).Extensions.OfType(Of SoapAddressBinding)().Single().Location)
        Assert.Contains("<REQUTEXT", Shown(f, "tabControlSend"))
        Assert.Equal(Uri, CType(M(f, "txtURL"), Control).Text)

        ' Actions›LORVATRO Connector›JSON›"(response tab ifjson)" on the answer in the response tab.
        OpenResponse(f, IfJson)
        Run(f, "CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Contains("""REQUTEXT""", Shown(f, "tabControlSend"))
        Assert.Contains("""RESPTEXT""", Shown(f, "tabControlReceived"))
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
                                              asked = Encoding.ASCII.GetString(buf, 0, s.Read(buf, 0, buf.Length)).Split(ChrW(13))(0)
                                              Dim body() As Byte = Encoding.UTF8.GetBytes(IfXml)
                                              Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/xml" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                              s.Write(head, 0, head.Length)
                                              s.Write(body, 0, body.Length)
                                          End Using
                                      End Sub)
        t.IsBackground = True
        t.Start()
        Dim f As frmMain = StartMain()
        Dim received As TabControl = M(f, "tabControlReceived")
        CType(M(f, "txtURL"), Control).Text = "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/lorvatro1soa/xmlhandler/EPOFM?ifwsdl&operation=STFC_CONNECTION"

        ' WSDL›"(response tab)": from the interface in the response tab, nothing is fetched.
        OpenResponse(f, IfXml)
        Run(f, "EPOXMLConnectorEXCToolStripMenuItem_Click", Nothing, EventArgs.Empty)   ' opening Actions›LORVATRO Connector
        CType(M(f, "CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Assert.Equal("STFC_CONNECTION.wsdl", received.SelectedTab.Text)
        Assert.Null(asked)

        ' Custom WSDL Creation›TalvoZo›"Create BRAVIBEX WSDL (GET)": fetches the interface, opens the T_Mobile WSDL.
        CType(M(f, "txtURL"), Control).Text = "http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/lorvatro1soa/xmlhandler/EPOFM?ifwsdl&operation=STFC_CONNECTION"
        CType(M(f, "CreateTMIWSDLGETToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Assert.Contains("?ifwsdl&operation=STFC_CONNECTION", asked)
        Assert.Equal("STFC_CONNECTION.wsdl", received.SelectedTab.Text)
        Assert.Contains("tmobile", Shown(f, "tabControlReceived"))
        f.Close()
        listener.Stop()
    End Sub

    <Fact>
    Public Sub Preferences_are_saved_after_a_text_field_was_left()
        NewHome()
        Dim o As New LORVATRO.config.frmOptionXMLTransmitter(True)
        o.Show()
        ' Leaving a field validates it (EPOtextbox clears its ErrorProvider then).
        Run(M(o, "savetxtfireHost"), "TextBox_Validated", Nothing, EventArgs.Empty)
        M(o, "savenumTimeOut").Value = "25"
        Run(o, "btnSave_Click", Nothing, EventArgs.Empty)
        Assert.Equal("25", LORVATRO.config.options.returnValue("savenumTimeOut", Var.SharedVariables.WorkingDirectory))
    End Sub

End Class
