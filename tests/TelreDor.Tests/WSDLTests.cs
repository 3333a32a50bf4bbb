using System.Collections;
using System.IO;
using System.Web.Services.Description;
using System.Windows.Forms;
using TelreDor;
using Xunit;

public class WSDLTests
{
    const string TwoOperations = @"<?xml version=""1.0"" encoding=""utf-8""?>
<wsdl:definitions xmlns:soap=""http://schemas.xmlsoap.org/wsdl/soap/"" xmlns:s=""http://www.w3.org/2001/XMLSchema"" xmlns:tns=""http://example.test/stock"" xmlns:wsdl=""http://schemas.xmlsoap.org/wsdl/"" targetNamespace=""http://example.test/stock"">
  <wsdl:types><s:schema elementFormDefault=""qualified"" targetNamespace=""http://example.test/stock"">
    <s:element name=""GetQuote""><s:complexType><s:sequence><s:element name=""symbol"" type=""s:string""/></s:sequence></s:complexType></s:element>
    <s:element name=""GetQuoteResponse""><s:complexType><s:sequence><s:element name=""price"" type=""s:decimal""/></s:sequence></s:complexType></s:element>
    <s:element name=""PlaceOrder""><s:complexType><s:sequence><s:element name=""customer"" type=""tns:Customer""/><s:element name=""quantity"" type=""s:int""/></s:sequence></s:complexType></s:element>
    <s:element name=""PlaceOrderResponse""><s:complexType><s:sequence><s:element name=""orderId"" type=""s:string""/></s:sequence></s:complexType></s:element>
    <s:complexType name=""Customer""><s:sequence><s:element name=""name"" type=""s:string""/></s:sequence><s:attribute name=""id"" type=""s:int""/></s:complexType>
  </s:schema></wsdl:types>
  <wsdl:message name=""GetQuoteIn""><wsdl:part name=""parameters"" element=""tns:GetQuote""/></wsdl:message>
  <wsdl:message name=""GetQuoteOut""><wsdl:part name=""parameters"" element=""tns:GetQuoteResponse""/></wsdl:message>
  <wsdl:message name=""PlaceOrderIn""><wsdl:part name=""parameters"" element=""tns:PlaceOrder""/></wsdl:message>
  <wsdl:message name=""PlaceOrderOut""><wsdl:part name=""parameters"" element=""tns:PlaceOrderResponse""/></wsdl:message>
  <wsdl:portType name=""StockSoap"">
    <wsdl:operation name=""GetQuote""><wsdl:input message=""tns:GetQuoteIn""/><wsdl:output message=""tns:GetQuoteOut""/></wsdl:operation>
    <wsdl:operation name=""PlaceOrder""><wsdl:input message=""tns:PlaceOrderIn""/><wsdl:output message=""tns:PlaceOrderOut""/></wsdl:operation>
  </wsdl:portType>
  <wsdl:binding name=""StockSoap"" type=""tns:StockSoap""><soap:binding transport=""http://schemas.xmlsoap.org/soap/http""/>
    <wsdl:operation name=""GetQuote""><soap:operation soapAction=""urn:GetQuote"" style=""document""/><wsdl:input><soap:body use=""literal""/></wsdl:input><wsdl:output><soap:body use=""literal""/></wsdl:output></wsdl:operation>
    <wsdl:operation name=""PlaceOrder""><soap:operation soapAction=""urn:PlaceOrder"" style=""document""/><wsdl:input><soap:body use=""literal""/></wsdl:input><wsdl:output><soap:body use=""literal""/></wsdl:output></wsdl:operation>
  </wsdl:binding>
  <wsdl:service name=""StockService""><wsdl:port name=""StockSoap"" binding=""tns:StockSoap""><soap:address location=""http://127.0.0.1:8099/stock""/></wsdl:port></wsdl:service>
</wsdl:definitions>";

    const string Request = @"<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>
<PlaceOrder xmlns=""http://example.test/shop""><customer><name>Ann</name></customer><quantity>3</quantity></PlaceOrder></soap:Body></soap:Envelope>";
    const string Response = @"<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>
<PlaceOrderResponse xmlns=""http://example.test/shop""><orderId>A-17</orderId></PlaceOrderResponse></soap:Body></soap:Envelope>";

    static TreeNode Input(WSDLParser parser, string operation)
    {
        foreach (TreeNode op in parser.ServiceNode.Nodes[0].Nodes[0].Nodes)
            if (op.Text == operation) return op.Nodes[0];
        return null;
    }

    [Fact]
    public void EachOperationGivesItsSoapRequestTemplate()
    {
        WSDLParser parser = new WSDLParser(ServiceDescription.Read(new StringReader(TwoOperations)));

        string quote = frmWSDLImport.SoapTemplate(Input(parser, "GetQuote"), false, "GetQuote", "");
        string order = frmWSDLImport.SoapTemplate(Input(parser, "PlaceOrder"), false, "PlaceOrder", "");

        Assert.Contains("<soap:Body><GetQuote xmlns=\"http://example.test/stock\">", quote);
        Assert.Contains("<symbol>string</symbol>", quote);
        Assert.Contains("<PlaceOrder xmlns=\"http://example.test/stock\">", order);
        Assert.Contains("<customer id=\"int\">", order);
        Assert.Contains("<name>string</name>", order);
        Assert.Contains("<quantity>int</quantity>", order);
        Assert.Equal("http://127.0.0.1:8099/stock", parser.Location);
    }

    [Fact]
    public void CreateGivesWSDLWithOperationActionAndAddress()
    {
        CreateWSDL create = new CreateWSDL();
        string wsdl = create.Create(new System.Uri("http://127.0.0.1:8099/shop"), Request, Response, "urn:PlaceOrder", false);

        ServiceDescription sd = ServiceDescription.Read(new StringReader(wsdl));
        OperationBinding obin = sd.Bindings[0].Operations[0];
        Assert.Equal("PlaceOrder", obin.Name);
        Assert.Equal("urn:PlaceOrder", ((SoapOperationBinding)obin.Extensions.Find(typeof(SoapOperationBinding))).SoapAction);
        Assert.Equal("http://127.0.0.1:8099/shop", ((SoapAddressBinding)sd.Services[0].Ports[0].Extensions.Find(typeof(SoapAddressBinding))).Location);
        Assert.Equal("http://example.test/shop", create.OperationNamespace);
        // the created WSDL gives back a request template with the sample's structure
        string template = frmWSDLImport.SoapTemplate(Input(new WSDLParser(sd), "PlaceOrder"), false, "PlaceOrder", "");
        Assert.Contains("<customer>", template);
        Assert.Contains("<name>string</name>", template);
    }

    [Fact]
    public void SeparateXSDMovesTypesToXSDAndImportsIt()
    {
        CreateWSDL create = new CreateWSDL();
        string wsdl = create.Create(new System.Uri("http://127.0.0.1:8099/shop"), Request, Response, "urn:PlaceOrder", false);
        ArrayList xsds = new ArrayList();

        string split = XSDFromWSDL.SeparateXSD(wsdl, create.OperationName, create.OperationNamespace, ref xsds);

        string xsd = ((XSDschema)Assert.Single(xsds)).XSDContext;
        Assert.Contains("<s:complexType name=\"customer\"", xsd);
        Assert.DoesNotContain("name=\"PlaceOrder\"", xsd);
        Assert.DoesNotContain("<s:complexType name=\"customer\"", split);
        Assert.Contains("schemaLocation=\"PlaceOrder.xsd\"", split);
        Assert.Contains("<s:element name=\"PlaceOrder\">", split);
        Assert.Equal("PlaceOrder", ServiceDescription.Read(new StringReader(split)).PortTypes[0].Operations[0].Name);
    }
}
