/*
 * Turns one WSDL ServiceDescription into a Windows Forms tree for display. The constructor names
 * the root node, records the description's schemas and target namespace, then calls Parse. Parse
 * walks each service and port, resolves the port's binding and port type, works out the protocol
 * and address, and pairs binding operations with port-type operations by name. Each pair goes to
 * TranslateOperation, which uses GetOperationFormat to read SOAP style and use and to turn input,
 * output, header and fault messages into nodes through MessageToTreeNode and the schema parser. A
 * static helper also builds a SOAP envelope string.
 */
using System;
using System.Web;
using System.Web.Services.Description;
using System.Xml;
using System.Xml.Schema;
using System.Windows.Forms;
using LORVATRO.UI;
using System.Xml.Xsl;
using System.Xml.Serialization;
using Binding = System.Web.Services.Description.Binding;
using Message = System.Web.Services.Description.Message;


namespace TelreDor
{
    /// <summary>
    /// WSDLParser reads in a ServiceDescription and builds a tree of its
    /// services, ports, operations and messages for display.
    /// </summary>
    public class WSDLParser
    {
        #region Tree node to hold wsdl namespace

        /// <summary>
        /// Root of the tree; its Tag holds the description's documentation, and Parse adds one
        /// child per service under it.
        /// </summary>
        public TreeNode ServiceNode;

        #endregion

        #region Members and Constructors

        /// <summary>
        /// Holds only the description passed to the constructor, so every index-0 lookup and every
        /// GetMessage, GetBinding and GetPortType call resolves against that one description.
        /// </summary>
        private ServiceDescriptionCollection _services = new ServiceDescriptionCollection();
        /// <summary>
        /// Schemas from the description's types section; each MessageToTreeNode call hands them to
        /// a new SchemaParser.
        /// </summary>
        private XmlSchemas _schemas;

        public WSDLParser(ServiceDescription service)
        {
            _services.Add(service);
            _schemas = service.Types.Schemas;
            // Fallback chain for the root label: an empty name takes the retrieval URL, and if
            // that is empty too, the target namespace. The chosen name is written back onto the
            // description object itself.
            if(string.IsNullOrEmpty(service.Name))service.Name = service.RetrievalUrl;
            if(string.IsNullOrEmpty(service.Name))service.Name = service.TargetNamespace;
            // Sets a static field, so the value is shared by all parser instances and the one
            // constructed last wins.
            pTargetNamespace=service.TargetNamespace;
				
            ServiceNode = new TreeNode(service.Name );

            ServiceNode.Tag = service.Documentation;
            ServiceNode.ImageIndex = 6;
            ServiceNode.SelectedImageIndex = 6;

            // Parse needs ServiceNode, _services and _schemas already set, so it must come after
            // the lines above.
            Parse();
            ServiceNode.Expand();
        }
        #endregion
        #region Private Utility Methods
        /// <summary>
        /// Protocol of the port Parse visited most recently; it is overwritten for each port.
        /// </summary>
        private string pProtocol;


        // Identifies the protocol (HTTP-GET, HTTP-POST, SOAP)
        // by examining the binding extensions
        private string GetProtocol(Binding binding)
        {
            // inspect the binding extensions for soap:SoapBinding
            if (binding.Extensions.Find(typeof(SoapBinding))!=null)       return "Soap";

            HttpBinding http = (HttpBinding)binding.Extensions.Find(typeof(HttpBinding));
            // With neither a SOAP nor an HTTP binding the result is an empty string, which falls
            // to the default case in Parse and adds no location.
            if (http == null)                              return "";
            // The verb comparison is exact and case-sensitive, so "post" falls through to the
            // empty result.
            if (http.Verb == "POST")                       return "HttpPost";
            if (http.Verb == "GET")                        return "HttpGet";
            else                                           return "";
        }

        /// <summary>
        /// Address of the last SOAP port seen by Parse; HTTP ports leave it unchanged.
        /// </summary>
        private string pLocation;

        // Reads the binding for various parameters of the web method
        private void GetOperationFormat(OperationBinding obin, Operation oper, 
            out SoapBindingStyle style, 
            out SoapBindingUse  inputUse, out SoapBindingUse outputUse,out SoapBindingUse  inputUseHeader, out SoapBindingUse outputUseHeader, 
            out string requestMessage,  out string responseMessage,   out string requestMessageHeader,  out string responseMessageHeader, 
            out TreeNode requestNode,   out TreeNode responseNode,    out TreeNode requestNodeHeader,    out TreeNode responseNodeHeader)
        {


            // Every out parameter gets a value first because C# requires all outs to be assigned;
            // Document style and Literal use are what a binding without SOAP extensions keeps.
            style = SoapBindingStyle.Document;
            outputUse = SoapBindingUse.Literal;
            inputUse = SoapBindingUse.Literal;

            outputUseHeader = SoapBindingUse.Literal;
            inputUseHeader = SoapBindingUse.Literal;

            requestMessage = string.Empty;
            responseMessage = string.Empty;

            requestMessageHeader = string.Empty;
            responseMessageHeader = string.Empty;

            requestNode = null;
            responseNode = null;

            requestNodeHeader = null;
            responseNodeHeader = null;

            // The six-output overload replaces the style and use defaults with values from the
            // SOAP operation binding when one is present.
            GetOperationFormat(obin, out style, out inputUse, out outputUse, out inputUseHeader, out outputUseHeader);


            XmlQualifiedName name;
            SoapHeaderBinding hbBin;
            SoapHeaderBinding hbBout;

            if (oper.Messages.Input != null)
            {
                name = oper.Messages.Input.Message;

                // The body node is built with the body's use; the header node below uses the
                // header's use, which can differ.
                requestNode = MessageToTreeNode(name, inputUse);

                // Find returns only the first soap:header extension on the input, so a binding
                // with several headers yields a node for just one of them.
                hbBin = (SoapHeaderBinding)obin.Input.Extensions.Find(typeof(SoapHeaderBinding));
                if (hbBin != null)
                {
                    name = hbBin.Message;
                    requestNodeHeader = MessageToTreeNode(name, inputUseHeader);


                }
            }
            if (oper.Messages.Output != null)
            {
                name = oper.Messages.Output.Message;

                responseNode = MessageToTreeNode(name, outputUse);
                // The output binding is null-checked before its extensions are searched; without
                // one, no output header node is built.
                hbBout = obin.Output != null ? (SoapHeaderBinding)obin.Output.Extensions.Find(typeof(SoapHeaderBinding)) : null;
                if (hbBout != null)
                {
                    name = hbBout.Message;
                    responseNodeHeader = MessageToTreeNode(name, outputUseHeader);


                }
            }
        }


        // Reads in a SOAP operation binding to determine usage of input, output messages.
        private void GetOperationFormat(OperationBinding obin, out SoapBindingStyle style,
            out SoapBindingUse inputUse, out SoapBindingUse outputUse,
            out SoapBindingUse inputUseHeader, out SoapBindingUse outputUseHeader
            )
        {


            // These defaults hold whenever the operation binding has no SOAP operation extension,
            // as with HTTP GET or POST bindings, because nothing below changes them then.
            style = SoapBindingStyle.Document;
            inputUse = SoapBindingUse.Literal;
            outputUse = SoapBindingUse.Literal;

            inputUseHeader = SoapBindingUse.Literal;
            outputUseHeader = SoapBindingUse.Literal;


            if (obin.Extensions != null)
            {
                // Style and use are read only inside this branch, so a soap:body without a
                // soap:operation element leaves the use at Literal.
                SoapOperationBinding opbin = obin.Extensions.Find(typeof(SoapOperationBinding)) as SoapOperationBinding;
                if (opbin != null)
                {
                    style = opbin.Style;
                    if (obin.Input != null)
                    {
                        // The as cast yields null when no SoapBodyBinding is present, which keeps
                        // the Literal default.
                        SoapBodyBinding bin = obin.Input.Extensions.Find(typeof(SoapBodyBinding)) as SoapBodyBinding;
                        if (bin != null) inputUse = bin.Use;

                        SoapHeaderBinding binheader = obin.Input.Extensions.Find(typeof(SoapHeaderBinding)) as SoapHeaderBinding;
                        if (binheader != null) inputUseHeader = binheader.Use;
                    }
                    if (obin.Output != null)
                    {
                        SoapBodyBinding bout = obin.Output.Extensions.Find(typeof(SoapBodyBinding)) as SoapBodyBinding;
                        if (bout != null) outputUse = bout.Use;
                        SoapHeaderBinding boutheader = obin.Output.Extensions.Find(typeof(SoapHeaderBinding)) as SoapHeaderBinding;
                        if (boutheader != null) outputUseHeader = boutheader.Use;


                    }
                }
            }
        }
        #endregion
        #region Gets particular add-ins from the Services class
        // Gets the Message matching the specified name
        private Message GetMessage(XmlQualifiedName msgName)
        {
            // Searches every description in the collection, which here holds only the
            // constructor's one.
            return _services.GetMessage(msgName);
        }
        #endregion

        #region XmlObject Code Writer Methods
        /// <summary>
        /// Converts the message to a tree node.  Each part of the message becomes a child node;
        /// simple types keep their type name in the tag, other types and elements are
        /// translated through the schema parser
        /// </summary>
        /// <param name="msgName">Name of the message.</param>
        /// <param name="use">Binding use of the message.</param>
        /// <returns>The node holding the message parts</returns>
        private TreeNode MessageToTreeNode(XmlQualifiedName msgName, SoapBindingUse use)
        {
            // The returned node gets no text here; callers label it themselves.
            Message msg = GetMessage(msgName);

            TreeNode tn = new TreeNode();

            /* Message can have different kinds of parts */
            SchemaParser parser = new SchemaParser(_schemas);
            // Set before any Translate call, so every part of this message is translated with the
            // same binding use.
            parser.BindingUse = use;

            foreach (MessagePart part in msg.Parts)
            {
                TreeNode node= new TreeNode();

                // A part names either a type or an element; an empty element name means the type
                // form.
                if (part.Element == XmlQualifiedName.Empty)
                {
                    // Simple types, judged by SchemaHelper.IsSimple on the local name, get no
                    // children; the type name goes into Tag for display.
                    if(SchemaHelper.IsSimple(part.Type.Name)) node.Tag=part.Type.Name;
                    else
                    {
                          node=parser.Translate(part.Type);
                       // When the parser returned any children, the first child of the translated
                       // type is relabelled with the part name.
                       if(node.Nodes.Count>0)   node.Nodes[0].Text=part.Name;
						

                    }
                   
                }
                else
                {
                    node =
                        parser.Translate(part.Element);
                     
                }

                node.ImageIndex=13;
                node.SelectedImageIndex = 13;
                // Text and image are set last, so every part node ends up labelled with the part
                // name and shown with image 13, whichever branch built it.
                node.Text=part.Name;
                tn.Nodes.Add(node);
            }
            return tn;
        }



        /// <summary>
        /// Builds the tree node of an operation with its input, output,
        /// their headers and its faults
        /// </summary>
        public TreeNode TranslateOperation(Port port, OperationBinding obin, Operation oper, string protocol)
        {
            TreeNode TRoper = new TreeNode(oper.Name ,8,8);

            SoapBindingStyle style;
            SoapBindingUse inputUse;
            SoapBindingUse outputUse;
            
            SoapBindingUse inputHeaderUse;
            SoapBindingUse outputHeaderUse;

            string inputMessage;
            string outputMessage;

            string inputMessageHeader;
            string outputMessageHeader;

            TreeNode requestNode;
            TreeNode responseNode;
            TreeNode requestNodeHeader;
            TreeNode responseNodeHeader;
            
           // Collects fault message nodes; it joins the operation node only if it receives
           // children.
           TreeNode faultNodes = new TreeNode("Faults");

            GetOperationFormat(obin, oper, out style, out inputUse, out outputUse, out inputHeaderUse,out outputHeaderUse,
               out inputMessage, out outputMessage, out inputMessageHeader, out outputMessageHeader,
               out requestNode, out responseNode, out requestNodeHeader, out responseNodeHeader);
            string doc = string.Empty;
            // The Tag text is the operation documentation followed by the style, for example
            // "Returns a quote\nStyle: Document\n"; Parse later replaces this Tag.
            doc += oper.Documentation + "\n";


            doc += "Style: " + style.ToString() + "\n";
            TRoper.Tag = doc;

            // Messages are looked up by local name in the first description only. When a name is
            // absent, the lookup gives null and the input or output node is skipped.
            MessageCollection msgs = _services[0].Messages;


            if (oper.Messages.Input != null)
            {
                Message request = msgs[oper.Messages.Input.Message.Name];
                if (request != null)
                {
                    // Creates a blank node when GetOperationFormat produced none, so the label and
                    // images below always have a target.
                    if (requestNode == null) requestNode = new TreeNode();

                    requestNode.Tag = inputMessage;
                    requestNode.ImageIndex = 10;
                    requestNode.SelectedImageIndex = 10;



                    // The operation input's own name takes precedence over the message name: with
                    // an empty input name and message GetQuoteIn, the label is "Input:
                    // GetQuoteIn".
                    if (oper.Messages.Input.Name != null && oper.Messages.Input.Name != string.Empty)
                    {
                        requestNode.Text = "Input: " + oper.Messages.Input.Name;
                    }
                    else
                        requestNode.Text = "Input: " + oper.Messages.Input.Message.Name;

                    if (requestNodeHeader != null)
                    {
                        requestNodeHeader.Tag = inputMessageHeader;
                        requestNodeHeader.ImageIndex = 10;
                        requestNodeHeader.Text = "Header";
                        requestNodeHeader.SelectedImageIndex = 10;
                        // The header node hangs under the input node, not under the operation
                        // node.
                        requestNode.Nodes.Add(requestNodeHeader);

                    }
                    if (requestNode != null) TRoper.Nodes.Add(requestNode);   

                }
            }


            if (oper.Messages.Output != null)
            {
                Message response = msgs[oper.Messages.Output.Message.Name];
                if (response != null)
                {
                    if (responseNode == null) responseNode = new TreeNode();

                    responseNode.Tag = outputMessage;
                    responseNode.ImageIndex = 10;
                    responseNode.SelectedImageIndex = 10;

                    // Same naming rule as the input: the output's Name if it is set, otherwise the
                    // message's local name.
                    if (oper.Messages.Output.Name != null && oper.Messages.Output.Name != string.Empty)
                    {
                        responseNode.Text = "Output: " + oper.Messages.Output.Name;
                    }
                    else
                        responseNode.Text = "Output: " + oper.Messages.Output.Message.Name;

                    if (responseNodeHeader != null)
                    {
                        responseNodeHeader.Tag = outputMessageHeader;
                        responseNodeHeader.ImageIndex = 10;
                        responseNodeHeader.Text = "Header";
                        responseNodeHeader.SelectedImageIndex = 10;
                        responseNode.Nodes.Add(responseNodeHeader);
                    }

                    if (responseNode != null) TRoper.Nodes.Add(responseNode);
                }
            }

            // Faults
            foreach (OperationFault fault in oper.Faults)
            {
                XmlQualifiedName faultName = fault.Message;
                // Faults without a message name are skipped.
                if (!faultName.IsEmpty)
                {
                    // Faults are translated with Default use rather than a use read from the
                    // binding.
                    TreeNode thisFaultNode = MessageToTreeNode(faultName,SoapBindingUse.Default);
                    faultNodes.ImageIndex = 14;
                    faultNodes.SelectedImageIndex = 14;
                    if(thisFaultNode!=null)faultNodes.Nodes.Add(thisFaultNode);
                }
            }

            // An operation with no named faults gets no Faults node.
            if (faultNodes.Nodes.Count > 0)
                TRoper.Nodes.Add(faultNodes);

            return TRoper;
        }
        #region Translate Service

        /// <summary>
        /// Protocol of the last port Parse visited; Parse writes the backing field directly and
        /// reads it back through this property.
        /// </summary>
        public string protocol
        {
            get { return pProtocol; }
            set {  pProtocol=value ;}
        }
         

        /// <summary>
        /// Address of the last SOAP port Parse visited; it stays null until a SOAP port is seen or
        /// it is set from outside.
        /// </summary>
        public string Location
        {
            get { return pLocation; }
            set { pLocation=value ;}
        }

         

        /// <summary>
        /// Builds the service, port and operation nodes under the service node
        /// </summary>
        public void Parse()
        {
            // Only the first description's services are walked, and each becomes a child of
            // ServiceNode.
            foreach (Service service in _services[0].Services)
            {

                TreeNode serviceNodeLocal = new TreeNode(service.Name);

                serviceNodeLocal.ImageIndex = 12;
                serviceNodeLocal.SelectedImageIndex = 12;


                // get information of the Service
                serviceNodeLocal.Tag = service.ToString();

                foreach (Port port in service.Ports)
                {
                    XmlQualifiedName b = null;
                    Binding binding = null;


                    PortType pt = null;

                    b = port.Binding;
                    // The port names its binding by qualified name, and the binding's Type names
                    // its port type; both are resolved through the collection.
                    binding = _services.GetBinding(b);
                    pt = _services.GetPortType(binding.Type);


                    TreeNode NodePort = new TreeNode(port.Name);

                    NodePort.ImageIndex = 9;
                    NodePort.SelectedImageIndex = 9;
                    // Stored on the instance before the switch, which reads it back through the
                    // protocol property.
                    pProtocol = GetProtocol(binding);

                    // get information of the Port
                    string pt_info = port.ToString() + "\n Protocol: " + protocol + "\n";

                    switch (protocol)
                    {
                        case "Soap":

                            // The soap:address extension gives the endpoint, which is also kept in
                            // pLocation for callers.
                            SoapAddressBinding adrbSoap = (SoapAddressBinding)port.Extensions.Find(typeof(SoapAddressBinding));

                            pLocation = adrbSoap.Location;
                            pt_info += "Location: " + adrbSoap.Location + "\n";

                            break;
                        case "HttpGet":
                            HttpAddressBinding adrbHttpGet =
                                (HttpAddressBinding)port.Extensions.Find(typeof(HttpAddressBinding));
                            pt_info += "Location: " + adrbHttpGet.Location + "\n";

                            break;
                        case "HttpPost":
                            HttpAddressBinding adrbHttpPost =
                                (HttpAddressBinding)port.Extensions.Find(typeof(HttpAddressBinding));

                            pt_info += "Location: " + adrbHttpPost.Location + "\n";
                            break;

                        default:
                            break;
                    }

                    NodePort.Tag = pt_info;


                    foreach (OperationBinding obin in binding.Operations)
                    {
                        // Binding operations are paired with port-type operations by exact name; a
                        // name shared by several port-type operations gives one node per match.
                        foreach (Operation oper in pt.Operations)
                        {
                            if (obin.Name.Equals(oper.Name))
                            {

                                TreeNode TRoper = TranslateOperation(port, obin, oper, protocol);

                                TRoper.ImageIndex = 8;
                                TRoper.SelectedImageIndex = 8;

                                // Overwrites the documentation-and-style Tag from
                                // TranslateOperation with the operation's ToString text.
                                TRoper.Tag = oper.ToString();

                                if (TRoper != null)
                                {

                                    NodePort.Nodes.Add(TRoper);
                                }
                            }

                        }
                    }
                    // Each port is expanded so that its operations show without a click.
                    NodePort.Expand();
                    serviceNodeLocal.Nodes.Add(NodePort);
                }
                ServiceNode.Nodes.Add(serviceNodeLocal);

            }

        }
        #endregion
        #endregion
        #region Old Proxy Code

        // Returns the xml declaration that starts a Soap envelope
        private static string SoapEnvelopeStart()
        {
            // Returns only the XML declaration; SoapEnvelopeBody appends the envelope after it.
            return "<?xml version=\"1.0\" encoding=\"UTF-8\"?>";
        }

        /// <summary>
        /// Static and set by each constructor, so it holds the namespace of the last parsed
        /// description.
        /// </summary>
        public static string TargetNamespace
        {
            get { return pTargetNamespace; }
            set { pTargetNamespace = value; }
        }

        private static string pTargetNamespace;
        // Returns the xml to construct a valid encoded Soap body
        public static string SoapEnvelopeBody(string parameters,string parametersHeader)
        {
            // Builds a SOAP envelope string with the xsi, xsd and soap prefixes declared;
            // parameters and parametersHeader are inserted as raw XML text without escaping.
            string bodyStart = SoapEnvelopeStart();
            bodyStart += "<soap:Envelope xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\">";
            
                
                // The Header element is written only when the header string is not empty. For
                // example, ("<a/>", "") gives the declaration, the Envelope and a Body holding
                // <a/>, with no Header.
                if (parametersHeader != "")
                {
                bodyStart += " <soap:Header>";
                bodyStart += parametersHeader;
                bodyStart += "</soap:Header>";
                }
                
                bodyStart += "  <soap:Body>";

                bodyStart += parameters;
                bodyStart += "   </soap:Body>";
                bodyStart += "</soap:Envelope>";

            return bodyStart;
        }
          
        #endregion
    }
}
