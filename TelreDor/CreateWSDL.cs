using System;
using System.Collections;
using System.Security;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;
using WELRETRO;

namespace TelreDor
{
    /// <summary>
    /// Builds a document/literal SOAP WSDL from a request and a response sample, and reads the
    /// parts of a LORVATRO Connector IF file (EPOFMIF_*) that such a WSDL is made from.
    /// </summary>
    public class CreateWSDL
    {
        private string pOperationName;
        private string pOperationNamespace = "";
        private string pRequestHeader = "";
        private string pResponseHeader = "";

        public CreateWSDL()
        {
        }

        /// <summary>
        /// Name of the operation; a request pattern is wrapped in an element of this name.
        /// </summary>
        public string OperationName
        {
            get { return pOperationName; }
            set { pOperationName = value; }
        }

        /// <summary>Namespace of the operation, set by Create.</summary>
        public string OperationNamespace
        {
            get { return pOperationNamespace; }
            set { pOperationNamespace = value; }
        }

        /// <summary>Request SOAP header found by FindSubQueryEPOFMNew ("" when none).</summary>
        public string RequestHeader
        {
            get { return pRequestHeader; }
            set { pRequestHeader = value; }
        }

        /// <summary>Response SOAP header found by FindSubQueryEPOFMNew ("" when none).</summary>
        public string ResponseHeader
        {
            get { return pResponseHeader; }
            set { pResponseHeader = value; }
        }

        #region WSDL

        public string Create(Uri TargetUri, string Request, string Response, string SoapAction, bool IsPattern)
        {
            return Create(TargetUri, Request, Response, "", "", SoapAction, IsPattern);
        }

        /// <summary>
        /// Returns the WSDL text. With IsPattern the request and response come from
        /// ReparseXMLtoWSDLPattern: the request holds the operation's children (the operation is
        /// OperationName, or else SoapAction) and the response its response element, and leaf
        /// values name their XSD types. Without it they are whole messages (SOAP envelopes or
        /// plain XML): the operation is the request's body element, its SOAP headers become
        /// header parts, and every leaf is a string.
        /// </summary>
        public string Create(Uri TargetUri, string Request, string Response, string RequestHeaderXML, string ResponseHeaderXML, string SoapAction, bool IsPattern)
        {
            XmlElement responseRoot;
            if (IsPattern)
            {
                if (pOperationName == null || pOperationName.Length == 0) pOperationName = SoapAction;
                responseRoot = FirstElement(LoadFragment(Response));
                XmlElement firstParameter = FirstElement(LoadFragment(Request));
                pOperationNamespace = firstParameter != null ? firstParameter.NamespaceURI : (responseRoot != null ? responseRoot.NamespaceURI : "");
            }
            else
            {
                XmlElement requestBody = MessageBody(Request, ref RequestHeaderXML);
                responseRoot = MessageBody(Response, ref ResponseHeaderXML);
                pOperationName = requestBody.LocalName;
                pOperationNamespace = requestBody.NamespaceURI;
                Request = requestBody.InnerXml;
            }
            if (responseRoot == null) throw new Exception("No response element");

            string op = pOperationName;
            string ns = pOperationNamespace;
            ArrayList members = new ArrayList();
            ArrayList ignore = new ArrayList();
            bool stringTypes = !IsPattern;

            string schema = CreateElements(Request, true, ref members, ignore, false, stringTypes);
            schema = schema + CreateElements(responseRoot.OuterXml, false, ref members, ignore, false, stringTypes);
            ArrayList requestHeaders = HeaderElements(RequestHeaderXML);
            ArrayList responseHeaders = HeaderElements(ResponseHeaderXML);
            foreach (XmlElement h in requestHeaders) schema = schema + CreateElements(h.OuterXml, false, ref members, ignore, false, stringTypes);
            foreach (XmlElement h in responseHeaders) schema = schema + CreateElements(h.OuterXml, false, ref members, ignore, false, stringTypes);

            string Result = "<?xml version=\"1.0\" encoding=\"utf-8\"?>";
            Result = Result + "<wsdl:definitions xmlns:soap=\"http://schemas.xmlsoap.org/wsdl/soap/\" xmlns:s=\"http://www.w3.org/2001/XMLSchema\" xmlns:tns=\"" + Escape(ns) + "\" xmlns:wsdl=\"http://schemas.xmlsoap.org/wsdl/\" targetNamespace=\"" + Escape(ns) + "\">";
            Result = Result + "<wsdl:types>";
            Result = Result + "<s:schema elementFormDefault=\"qualified\" targetNamespace=\"" + Escape(ns) + "\">";
            Result = Result + schema;
            Result = Result + "</s:schema>";
            Result = Result + "</wsdl:types>";
            Result = Result + "<wsdl:message name=\"" + op + "SoapIn\"><wsdl:part name=\"parameters\" element=\"tns:" + op + "\" /></wsdl:message>";
            Result = Result + "<wsdl:message name=\"" + op + "SoapOut\"><wsdl:part name=\"parameters\" element=\"tns:" + responseRoot.LocalName + "\" /></wsdl:message>";
            Result = Result + HeaderMessage(op + "SoapInHeader", requestHeaders);
            Result = Result + HeaderMessage(op + "SoapOutHeader", responseHeaders);
            Result = Result + "<wsdl:portType name=\"" + op + "Soap\">";
            Result = Result + "<wsdl:operation name=\"" + op + "\">";
            Result = Result + "<wsdl:input message=\"tns:" + op + "SoapIn\" />";
            Result = Result + "<wsdl:output message=\"tns:" + op + "SoapOut\" />";
            Result = Result + "</wsdl:operation>";
            Result = Result + "</wsdl:portType>";
            Result = Result + "<wsdl:binding name=\"" + op + "Soap\" type=\"tns:" + op + "Soap\">";
            Result = Result + "<soap:binding transport=\"http://schemas.xmlsoap.org/soap/http\" style=\"document\" />";
            Result = Result + "<wsdl:operation name=\"" + op + "\">";
            Result = Result + "<soap:operation soapAction=\"" + Escape(SoapAction) + "\" style=\"document\" />";
            Result = Result + "<wsdl:input>" + HeaderBinding(op + "SoapInHeader", requestHeaders) + "<soap:body use=\"literal\" /></wsdl:input>";
            Result = Result + "<wsdl:output>" + HeaderBinding(op + "SoapOutHeader", responseHeaders) + "<soap:body use=\"literal\" /></wsdl:output>";
            Result = Result + "</wsdl:operation>";
            Result = Result + "</wsdl:binding>";
            Result = Result + "<wsdl:service name=\"" + op + "Service\">";
            Result = Result + "<wsdl:port name=\"" + op + "Soap\" binding=\"tns:" + op + "Soap\">";
            Result = Result + "<soap:address location=\"" + Escape(TargetUri == null ? "" : TargetUri.ToString()) + "\" />";
            Result = Result + "</wsdl:port>";
            Result = Result + "</wsdl:service>";
            Result = Result + "</wsdl:definitions>";

            Result = Result.Replace("maxOccurs=\"*\"", "maxOccurs=\"unbounded\"");
            return Result;
        }

        /// <summary>
        /// The request or response pattern of a message: see WELRETRO.EPOXML.REPARSEXMLTOWSDLPATTERN.
        /// </summary>
        public string ReparseXMLtoWSDLPattern(string Input, bool IsIn)
        {
            EPOXML objEPOXML = new EPOXML();
            return objEPOXML.REPARSEXMLTOWSDLPATTERN(Input, IsIn);
        }

        /// <summary>
        /// Schema text ("s:" prefix, "tns:" type references) for a sample: a top-level element for
        /// its root and a named complex type for every inner element with children whose structure
        /// ComplexMembers does not hold yet. With IsRequest the sample is the operation's content
        /// and its root is an element named OperationName. Elements named in IgnoreList are left
        /// out. UseBasic builds the types with CreateComplexTypeBasic; StringTypes makes every leaf
        /// a string, otherwise a leaf's value names its type when it is a built-in type.
        /// </summary>
        public string CreateElements(string Sample, bool IsRequest, ref ArrayList ComplexMembers, ArrayList IgnoreList, bool UseBasic, bool StringTypes)
        {
            XmlElement source;
            if (IsRequest)
            {
                XmlDocument wrap = LoadFragment(Sample);
                source = wrap.DocumentElement;
                source = Normalize(source, pOperationName, IgnoreList, StringTypes);
            }
            else
            {
                source = FirstElement(LoadFragment(Sample));
                source = Normalize(source, source.LocalName, IgnoreList, StringTypes);
            }

            StringBuilder types = new StringBuilder();
            myWSDLComplexType rootType = BuildType(source, ref ComplexMembers, UseBasic, types);
            string element = rootType.Body.Replace("<s:complexType name=\"" + source.LocalName + "\">", "<s:complexType>");
            return "<s:element name=\"" + source.LocalName + "\">" + element + "</s:element>" + types.ToString();
        }

        /// <summary>
        /// Removes the top-level schema elements named ElementName from a schema text.
        /// </summary>
        public string DeleteElement(string Schema, string ElementName)
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(Schema);
            XmlNode schema = doc.DocumentElement;
            for (int i = schema.ChildNodes.Count - 1; i >= 0; i--)
            {
                XmlNode child = schema.ChildNodes[i];
                if (child.LocalName == "element" && child.Attributes["name"] != null && child.Attributes["name"].Value == ElementName)
                    schema.RemoveChild(child);
            }
            return doc.OuterXml;
        }

        #endregion

        #region LORVATRO Connector IF file

        /// <summary>
        /// The first element with this local name anywhere in Content, or null.
        /// </summary>
        public XmlNode FindElement(string Content, string LocalName)
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(Content.Trim());
            return doc.SelectSingleNode("//*[local-name()='" + LocalName + "']");
        }

        /// <summary>
        /// The encoding named in the XML declaration of Content, "utf-8" when it names none.
        /// </summary>
        public string FindEncoding(string Content)
        {
            Match m = Regex.Match(Content.TrimStart(), "^<\\?xml[^>]*encoding=[\"']([^\"']+)[\"']");
            return m.Success ? m.Groups[1].Value : "utf-8";
        }

        /// <summary>
        /// The text of the element ElementName (EPOFMIF_OPERATION, EPOFMIF_URI); isFound tells
        /// whether the element is there.
        /// </summary>
        public string FindOperationNameEPOFM(string Content, ref bool isFound, string ElementName)
        {
            XmlNode node = FindElement(Content, ElementName);
            isFound = node != null;
            return node == null ? "" : node.InnerText.Trim();
        }

        /// <summary>
        /// The namespace of the element holding EPOFMIF_OPERATION.
        /// </summary>
        public string FindOperationNamespaceEPOFM(string Content, ref bool isFound)
        {
            XmlNode node = FindElement(Content, "EPOFMIF_OPERATION");
            isFound = node != null;
            return node == null ? "" : node.ParentNode.NamespaceURI;
        }

        /// <summary>
        /// The SOAP request (EPOFMIF_REQUEST) or response (EPOFMIF_RESPONSE) of Content, as
        /// FindSubQueryEPOFMNew builds it.
        /// </summary>
        public string FindSubQueryEPOFM(string Content, ref bool isFound, string ElementName, string OperationName, string OperationNamespace)
        {
            XmlNode node = FindElement(Content, ElementName);
            if (node == null)
            {
                isFound = false;
                return "";
            }
            return FindSubQueryEPOFMNew(node.InnerXml, ref isFound, OperationName, OperationNamespace, FindEncoding(Content), ElementName == "EPOFMIF_RESPONSE" ? 1 : 0);
        }

        /// <summary>
        /// Makes a SOAP envelope of the content of an EPOFMIF_REQUEST (Type 0) or EPOFMIF_RESPONSE
        /// (Type 1) element. A SOAP envelope in it gives its body and its header (kept in
        /// RequestHeader or ResponseHeader); other content is the body. A body that is not one
        /// element named OperationName (or OperationName + "Response") is wrapped in such an
        /// element in OperationNamespace.
        /// </summary>
        public string FindSubQueryEPOFMNew(string Content, ref bool isFound, string OperationName, string OperationNamespace, string EncodingName, int Type)
        {
            string header = "";
            string body = Content;
            XmlDocument doc = LoadFragment(Content);
            XmlNode envelope = doc.SelectSingleNode("//*[local-name()='Envelope']");
            if (envelope != null)
            {
                XmlNode h = envelope.SelectSingleNode("*[local-name()='Header']");
                XmlNode b = envelope.SelectSingleNode("*[local-name()='Body']");
                header = h == null ? "" : h.InnerXml;
                body = b == null ? "" : b.InnerXml;
            }

            string name = Type == 0 ? OperationName : OperationName + "Response";
            XmlDocument bodyDoc = LoadFragment(body);
            XmlElement first = FirstElement(bodyDoc);
            int count = bodyDoc.DocumentElement.SelectNodes("*").Count;
            if (!(count == 1 && first.LocalName == name))
                body = "<" + name + " xmlns=\"" + Escape(OperationNamespace) + "\">" + body + "</" + name + ">";

            if (Type == 0) pRequestHeader = header;
            else pResponseHeader = header;
            isFound = true;
            return WSDLParser.SoapEnvelopeBody(body, "");
        }

        /// <summary>
        /// Puts an XML declaration with the given encoding in front of XML (in place of its own);
        /// empty text stays empty.
        /// </summary>
        public string AddDocuElement(string XML, string EncodingName)
        {
            if (XML == null || XML.Trim().Length == 0) return XML;
            if (EncodingName == null || EncodingName.Length == 0) EncodingName = "utf-8";
            return "<?xml version=\"1.0\" encoding=\"" + EncodingName + "\"?>" + StripDeclaration(XML);
        }

        #endregion

        #region Private helpers

        private static string Escape(string s)
        {
            return s == null ? "" : SecurityElement.Escape(s);
        }

        private static string StripDeclaration(string xml)
        {
            return Regex.Replace(xml.Trim(), "^<\\?xml[^>]*\\?>", "").Trim();
        }

        // Loads text that may hold several top-level elements under a wrapping root.
        private static XmlDocument LoadFragment(string xml)
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml("<fragment>" + StripDeclaration(xml) + "</fragment>");
            return doc;
        }

        private static XmlElement FirstElement(XmlDocument fragment)
        {
            foreach (XmlNode n in fragment.DocumentElement.ChildNodes)
                if (n is XmlElement) return (XmlElement)n;
            return null;
        }

        private static bool HasElementChildren(XmlNode node)
        {
            foreach (XmlNode n in node.ChildNodes)
                if (n is XmlElement) return true;
            return false;
        }

        // The body element of a SOAP envelope (its header content goes to Header when Header is
        // empty), or the root of plain XML.
        private static XmlElement MessageBody(string message, ref string Header)
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(StripDeclaration(message));
            XmlElement root = doc.DocumentElement;
            if (root.LocalName != "Envelope") return root;
            XmlNode h = root.SelectSingleNode("*[local-name()='Header']");
            if (h != null && (Header == null || Header.Trim().Length == 0)) Header = h.InnerXml;
            XmlNode b = root.SelectSingleNode("*[local-name()='Body']/*");
            if (b == null) throw new Exception("No element in the SOAP body");
            return (XmlElement)b;
        }

        private static ArrayList HeaderElements(string header)
        {
            ArrayList list = new ArrayList();
            if (header == null || header.Trim().Length == 0) return list;
            foreach (XmlNode n in LoadFragment(header).DocumentElement.ChildNodes)
                if (n is XmlElement) list.Add(n);
            return list;
        }

        private static string HeaderMessage(string name, ArrayList headers)
        {
            if (headers.Count == 0) return "";
            string s = "<wsdl:message name=\"" + name + "\">";
            foreach (XmlElement h in headers) s = s + "<wsdl:part name=\"" + h.LocalName + "\" element=\"tns:" + h.LocalName + "\" />";
            return s + "</wsdl:message>";
        }

        private static string HeaderBinding(string message, ArrayList headers)
        {
            string s = "";
            foreach (XmlElement h in headers) s = s + "<soap:header message=\"tns:" + message + "\" part=\"" + h.LocalName + "\" use=\"literal\" />";
            return s;
        }

        /// <summary>
        /// A copy of a sample element without prefixes, namespaces, ignored elements or values:
        /// each leaf holds the name of its type; MINOCCURS and MAXOCCURS stay.
        /// </summary>
        private static XmlElement Normalize(XmlElement source, string name, ArrayList ignoreList, bool stringTypes)
        {
            XmlDocument doc = new XmlDocument();
            XmlElement target = doc.CreateElement(name);
            doc.AppendChild(target);
            // A root without inner elements stays empty: an operation without parameters.
            if (HasElementChildren(source)) CopyNormalized(source, target, ignoreList, stringTypes);
            return target;
        }

        private static void CopyNormalized(XmlElement source, XmlElement target, ArrayList ignoreList, bool stringTypes)
        {
            foreach (string a in new string[] { "MINOCCURS", "MAXOCCURS" })
                if (source.Attributes[a] != null) target.SetAttribute(a, source.Attributes[a].Value);

            if (!HasElementChildren(source))
            {
                string value = source.InnerText.Trim();
                if (value.IndexOf(":") != -1) value = value.Substring(value.IndexOf(":") + 1);
                target.InnerText = (!stringTypes && SchemaHelper.IsSimple(value)) ? value : "string";
                return;
            }
            foreach (XmlNode n in source.ChildNodes)
            {
                if (!(n is XmlElement) || (ignoreList != null && ignoreList.Contains(n.LocalName))) continue;
                // A repeated element is one element that may occur any number of times.
                if (target[n.LocalName] != null)
                {
                    target[n.LocalName].SetAttribute("MAXOCCURS", "unbounded");
                    continue;
                }
                XmlElement child = target.OwnerDocument.CreateElement(n.LocalName);
                target.AppendChild(child);
                CopyNormalized((XmlElement)n, child, ignoreList, stringTypes);
            }
        }

        // The complex type of node (not yet in members), built after the types of its inner
        // elements, which it finds first, ahead of other types of the same name in members.
        private static myWSDLComplexType BuildType(XmlElement node, ref ArrayList members, bool useBasic, StringBuilder types)
        {
            ArrayList found = new ArrayList();
            foreach (XmlNode child in node.ChildNodes)
            {
                if (HasElementChildren(child)) found.Add(CollectTypes((XmlElement)child, ref members, useBasic, types));
            }
            found.AddRange(members);
            myWSDLComplexType t = new myWSDLComplexType();
            if (useBasic) t.CreateComplexTypeBasic(node, ref found);
            else t.CreateComplexType(node, ref found);
            return t;
        }

        // The complex type of node, innermost types first. A type of the same name and structure
        // is reused; one of the same name and another structure is numbered (item, item2, ...).
        private static myWSDLComplexType CollectTypes(XmlElement node, ref ArrayList members, bool useBasic, StringBuilder types)
        {
            myWSDLComplexType t = BuildType(node, ref members, useBasic, types);
            string declaration = "<s:complexType name=\"" + node.LocalName + "\">";
            int sameName = 0;
            foreach (myWSDLComplexType m in members)
            {
                if (m.Name != node.LocalName) continue;
                sameName++;
                if (m.Body.Replace("<s:complexType name=\"" + m.ClassName + "\">", declaration) == t.Body
                    && m.minOccurs == t.minOccurs && m.maxOccurs == t.maxOccurs) return m;
            }
            if (sameName > 0)
            {
                t.ClassName = node.LocalName + (sameName + 1);
                t.Body = t.Body.Replace(declaration, "<s:complexType name=\"" + t.ClassName + "\">");
            }
            members.Add(t);
            types.Append(t.Body);
            t.Created = true;
            return t;
        }

        #endregion
    }
}
