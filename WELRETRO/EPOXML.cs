/*
 * Rewrites WSDL and XSD text through XmlDocument trees and plain string edits. The recursive
 * walkers step through child nodes by index, skip declarations and tell a leaf (first child named
 * "#text") from a container. A leaf can have its value emptied or set to its own name, a container
 * can be emptied, and names or prefix renames can be collected. Each walker traces and swallows
 * its own exceptions and returns the node it was given. GENERATEXSDFROMIMPORTELEMENT first lets
 * LoopElements read each imported schema file into a table keyed by file name. It then prefixes
 * the schema's tags, splices the text in place of its import tag and writes the result back over
 * the WSDL file.
 */
using System;
using System.Xml;
using System.Collections;
using System.Diagnostics;
using System.IO;

namespace WELRETRO
{
	public class EPOXML
	{
        /// <summary>
        /// Parses Input1, empties every leaf value below a chosen node and returns only that node's
        /// inner XML. Any failure, from parsing to a missing node, returns the exception message as
        /// the result string instead of XML.
        /// </summary>
        public String REPARSEXMLTOWSDLPATTERN(String Input1, Boolean IsIn)
        {
            try
            {
                XmlDocument xmlDoc = new XmlDocument();

                xmlDoc.LoadXml(Input1);

                XmlNode node = null;

                // LastChild is the root element when nothing follows it. IsIn goes one level
                // deeper, to the first child of the root's first child.
                if (IsIn == true)
                {
                    node = xmlDoc.LastChild.FirstChild.FirstChild;
                }
                else
                {
                    node = xmlDoc.LastChild.FirstChild;
                }

                this.CLEARVALUES(node);

                return (node.InnerXml);
            }
            catch (Exception ex)
            {
                return (ex.Message);
            }
        }

        /// <summary>
        /// Collects every unprefixed element name below the root and prefixes those tags with
        /// "xsd:" in the raw text. Example: names ["element","complexType"] turn "&lt;element
        /// name=" into "&lt;xsd:element name=" and "&lt;/complexType" into "&lt;/xsd:complexType".
        /// If no unprefixed names are found, the input comes back unchanged. If there are some but
        /// the text lacks both "xmlns:xsd" and "&lt;schema", it throws.
        /// </summary>
        public String NAMESPACEINTOELEMENTS(String Input)
        {
            String Input2 = Input;
            XmlDocument xmlDoc = new XmlDocument();
            XmlNode node = null;
            ArrayList names = new ArrayList();

            xmlDoc.LoadXml(Input);

            // Skips a leading XML declaration so node is the root element in either case.
            if (xmlDoc.FirstChild.NodeType == XmlNodeType.XmlDeclaration)
            {
                node = xmlDoc.LastChild;
            }
            else
            {
                node = xmlDoc.FirstChild;
            }

            // The recursive overload only looks at the root's children, so the root's own name is
            // never collected. That is why "schema" is added below by hand.
            this.NAMESPACEINTOELEMENTS(node, names);
            
            if (names.Count > 0)
            {
                if (Input2.IndexOf("xmlns:xsd") > -1 && Input2.IndexOf("<schema") > -1)
                {
                    if (names.IndexOf("schema") == -1)
                    {
                        names.Add("schema");
                    }
                    // These are plain text replacements, so every occurrence of "<name" in the
                    // document changes, not only nodes found in the tree.
                    for (int i = 0; i <= names.Count - 1; i++)
                    {
                        Input2 = Input2.Replace("<" + names[i].ToString(), "<xsd:" + names[i].ToString());
                        Input2 = Input2.Replace("</" + names[i].ToString(), "</xsd:" + names[i].ToString());
                    }
                }
                else
                {
                    throw (new Exception("XSD Schema doesn't contain xsd:namespace"));
                }
            }

            return (Input2);
        }

        /// <summary>
        /// Adds the LocalName of each unprefixed child to h once, in document order. Names starting
        /// with "#", such as "#text" or "#comment", are left out. It descends only into children
        /// whose first child is not text, so elements after text in mixed content are not visited.
        /// An exception stops the scan of the current level but not of its callers.
        /// </summary>
        public XmlNode NAMESPACEINTOELEMENTS(XmlNode input, ArrayList h)
        {
            try
            {
                int Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].Prefix == "")
                    {
                        if (h.IndexOf(input.ChildNodes[i].LocalName) == -1 && !input.ChildNodes[i].LocalName.StartsWith("#"))
                        {
                            h.Add(input.ChildNodes[i].LocalName);
                        }
                    }

                    // Compares the enum's name, which has the same effect as comparing NodeType
                    // with XmlNodeType.XmlDeclaration.
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name != "#text")
                        {
                            this.NAMESPACEINTOELEMENTS(input.ChildNodes[i], h);
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Trace.WriteLine(ex.Message);
            }

            return (input);
        }

        /// <summary>
        /// Starts at the root's first child, so only that subtree changes, and the start node
        /// itself is not renamed. Example: for
        /// "&lt;a&gt;&lt;b&gt;&lt;c&gt;5&lt;/c&gt;&lt;/b&gt;&lt;/a&gt;" it returns
        /// "&lt;a&gt;&lt;b&gt;&lt;c&gt;c&lt;/c&gt;&lt;/b&gt;&lt;/a&gt;".
        /// </summary>
        public String NAMEINTOVALUES(String Input)
        {
            XmlDocument xmlDoc = new XmlDocument();
            XmlNode node = null;

            xmlDoc.LoadXml(Input);

            node = xmlDoc.LastChild.FirstChild;

            this.NAMEINTOVALUES(node);

            return (xmlDoc.InnerXml);
        }

        /// <summary>
        /// A node whose first child is text has that content replaced by its local name. Nodes whose
        /// first child is an element are recursed into, so every leaf value gets its name.
        /// </summary>
        public XmlNode NAMEINTOVALUES(XmlNode input)
        {
            int Count1;
            try
            {
                Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name == "#text")
                        {
                            // Setting InnerText replaces all of the element's children with one
                            // text node, so elements that follow the text are dropped.
                            input.ChildNodes[i].InnerText = input.ChildNodes[i].LocalName;
                        }
                        else
                        {
                            if (input.ChildNodes[i].ChildNodes.Count >= 1)
                            {
                                NAMEINTOVALUES(input.ChildNodes[i]);
                            }
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Trace.WriteLine(ex.Message);
            }

            return (input);
        }

        /// <summary>
        /// Overwrites InputWSDLFile in place. Returns true on success, and any failure is rethrown
        /// as a plain Exception that carries only the message.
        /// </summary>
        public bool GENERATEXSDFROMIMPORTELEMENT(String InputWSDLFile)
        {
            try
            {
                //Read the WSDL file
                StreamReader sr = new StreamReader(InputWSDLFile);
                String wsdl = sr.ReadToEnd();
                sr.Close();

                Hashtable h1 = new Hashtable();
                XmlDocument xmlDoc = new XmlDocument();
                xmlDoc.LoadXml(wsdl);
                // Fills h1 with file name → schema text for each import found below the root's
                // first child. Errors inside LoopElements are only traced, so a missing file
                // simply leaves its key out.
                this.LoopElements(xmlDoc.LastChild.FirstChild, InputWSDLFile, h1);
                String fileName, schema;
                bool searching = true;
                int i = 0, sub = 0, closeIndex = 0;

                bool importFound;
                foreach (string strKey in h1.Keys)
                {
                    fileName = strKey;
                    schema = h1[strKey].ToString();
                    searching = true;
                    i = 0;
                    // Each pass finds the next occurrence of the file name and replaces the import
                    // tag around it. The loop stops when the name is no longer found or lies at
                    // the very end of the text.
                    while (searching)
                    {
                        if (wsdl.IndexOf(fileName, i) > -1)
                        {
                            // The first search starts at 0 only to test for presence. The real
                            // position is taken from i + 1 onward, and closeIndex is the first
                            // "/>" after that name.
                            i = wsdl.IndexOf(fileName, i + 1);
                            closeIndex = wsdl.IndexOf("/>", i + 1);

                            importFound = false;
                            // Scans backward from the file name for the letters of "import".
                            // Example: if "import" fills indices 101..106, then j = 106 and sub =
                            // 105, the index of 'r'. The scan gives up once j falls to 10.
                            for (int j = i; importFound == false; )
                            {
                                if (j > 10)
                                {
                                    j = j - 1;
                                    if (wsdl.Substring(j, 1) == "t" && wsdl.Substring(j - 1, 1) == "r")
                                    {
                                        if (wsdl.Substring(j - 2, 1) == "o" && wsdl.Substring(j - 3, 1) == "p" && wsdl.Substring(j - 4, 1) == "m" && wsdl.Substring(j - 5, 1) == "i")
                                        {
                                            importFound = true;
                                            sub = j - 1;
                                        }
                                    }
                                }
                                else
                                {
                                    importFound = true;
                                }
                            }

                            // In the example, if "/>" sits at 140, the removal below takes 140 -
                            // 105 + 7 = 42 characters, indices 100 through 141.
                            if (i > -1 && i < (wsdl.Length - 1))
                            {
                                // Prefixes the schema's tags with "xsd:" so they stay in the XML
                                // Schema namespace once placed inside the WSDL.
                                schema = this.NAMESPACEINTOELEMENTS(schema);
                                searching = true;

                                // Drops everything up to and including the first "?>", so the XML
                                // declaration is not pasted into the middle of the WSDL.
                                int FirstLine = schema.IndexOf("?>");
                                if (FirstLine > -1)
                                {
                                    schema = schema.Substring(FirstLine + 2);
                                }

                                // Cuts from the "<" of the import tag through the closing "/>"
                                // (sub - 5 reaches back over "<impo"), then inserts the schema
                                // where the tag began.
                                wsdl = wsdl.Remove(sub - 5, closeIndex - sub + 7);
                                wsdl = wsdl.Insert(sub - 5, schema);
                            }
                            else
                            {
                                searching = false;
                            }
                        }
                        else
                        {
                            searching = false;
                        }
                    }
                }

                StreamWriter sw = new StreamWriter(InputWSDLFile);
                sw.Write(wsdl);
                sw.Close();

                return (true);

            }
            catch (Exception ex)
            {
                throw (new Exception(ex.Message));
            }
        }

        /// <summary>
        /// Treats three kinds of child as import carriers: children with no children, children
        /// whose first child is text, and elements named "import". It recurses into every other
        /// element. For each carrier it reads the file named by schemaLocation, relative to the
        /// WSDL's folder, and stores the text under that file's name.
        /// </summary>
        private XmlNode LoopElements(XmlNode input, String InputWSDLFile, Hashtable ReplaceXSD)
        {
            try
            {
                int Count1 = input.ChildNodes.Count;
                String s1, s2;
                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (!(input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name != "#text" && input.ChildNodes[i].LocalName != "import"))
                        {
                            // A carrier without a schemaLocation attribute, or a text node, throws
                            // a NullReferenceException here. The catch below then ends the scan of
                            // the remaining siblings at this level.
                            s1 = input.ChildNodes[i].Attributes["schemaLocation"].InnerText;
                            String baseDir = System.IO.Path.GetDirectoryName(InputWSDLFile) + @"\";
                            s1 = baseDir + s1;

                            // GetFullPath resolves ".." segments, so a location such as "..\x.xsd"
                            // ends outside fullBase and is rejected. The match ignores case,
                            // following Windows paths.
                            String fullBase = System.IO.Path.GetFullPath(baseDir);
                            String fullPath = System.IO.Path.GetFullPath(s1);
                            if (!fullPath.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase))
                            {
                                // This and the "not found" exception below are caught by this
                                // method's own catch and only traced. GENERATEXSDFROMIMPORTELEMENT
                                // never sees them.
                                throw (new Exception(s1 + " is outside the WSDL folder!"));
                            }

                            if (System.IO.File.Exists(s1))
                            {
                            }
                            else
                            {
                                throw (new Exception(s1 + " not found!"));
                            }

                            StreamReader sr1 = new StreamReader(s1);
                            s2 = sr1.ReadToEnd();
                            sr1.Close();

                            // Hashtable.Add throws on a duplicate key, so a second import of the
                            // same file name ends the scan at this level.
                            ReplaceXSD.Add(System.IO.Path.GetFileName(s1), s2);
                        }
                        else
                        {
                            if (input.ChildNodes[i].ChildNodes.Count >= 1)
                            {
                                this.LoopElements(input.ChildNodes[i], InputWSDLFile, ReplaceXSD);
                            }
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Trace.WriteLine(ex.Message);
            }

            return (input);
        }

        /// <summary>
        /// Empties every leaf value below the root's first child and returns the whole document's
        /// XML, including a declaration if there is one.
        /// </summary>
        public String CLEARVALUESTRING(String Input)
        {
            XmlDocument xmlDoc = new XmlDocument();
            XmlNode node = null;
            xmlDoc.LoadXml(Input);

            node = xmlDoc.LastChild.FirstChild;

            CLEARVALUES(node);

            return (xmlDoc.InnerXml);
        }

        /// <summary>
        /// Empties the text of any node whose first child is text (a leaf value). Nodes with an
        /// element first child are recursed into, so the structure stays.
        /// </summary>
        public XmlNode CLEARVALUES(XmlNode input)
        {
            int Count1;
            try
            {
                Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name == "#text")
                        {
                            // Setting InnerText drops any elements that follow the first text
                            // child, too.
                            input.ChildNodes[i].InnerText = "";
                        }
                        else
                        {
                            if (input.ChildNodes[i].ChildNodes.Count >= 1)
                            {
                                CLEARVALUES(input.ChildNodes[i]);
                            }
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Trace.WriteLine(ex.Message);
            }

            return (input);
        }


        /// <summary>
        /// Empties every element below input whose first child is an element, so its structure
        /// goes; leaf values stay.
        /// </summary>
        public XmlNode REMOVECR(XmlNode input)
        {
            int Count1;
            try
            {
                Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        // Has the opposite test to CLEARVALUES: containers are emptied, and only
                        // elements whose first child is text are recursed into.
                        if (input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name != "#text")
                        {
                            input.ChildNodes[i].InnerText = "";
                        }
                        else
                        {
                            if (input.ChildNodes[i].ChildNodes.Count >= 1)
                            {
                                REMOVECR(input.ChildNodes[i]);
                            }
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Trace.WriteLine(ex.Message);
            }

            return (input);
        }


        /// <summary>
        /// Loads FileName and collects, for the root and every descendant in Namespace, a rename
        /// from its qualified Name to Prefix:LocalName. It applies those renames to the serialized
        /// text and writes the result to a new temp file. It returns that file's path, and nothing
        /// here deletes the file.
        /// </summary>
        public String ADDPREFIX(String Prefix, String Namespace, String FileName)
        {
            XmlDocument xmlDoc = new XmlDocument();
            Hashtable h = new Hashtable();
            xmlDoc.Load(FileName);

            if (xmlDoc.LastChild.NamespaceURI == Namespace)
            {
                if (h.ContainsKey(xmlDoc.LastChild.Name) == false)
                {
                    // Example: with Prefix "xs", a root "schema" maps to "xs:schema", and an
                    // element "s:element" maps to "xs:element".
                    h.Add(xmlDoc.LastChild.Name, Prefix + ":" + xmlDoc.LastChild.LocalName);
                }
            }

            this.AddPrefixIntoElements(xmlDoc.LastChild, Namespace, Prefix, h);

            String s = xmlDoc.InnerXml;

            // Example: key "s:element" builds the pattern "(</?)s\:element(?=[\s/>])", which turns
            // "<s:element " into "<xs:element " and "</s:element>" into "</xs:element>".
            foreach (String p in h.Keys)
            {
                // Only start and end tags of that exact name are renamed; attribute names and
                // values, and longer names, stay as they are.
                s = System.Text.RegularExpressions.Regex.Replace(s, "(</?)" + System.Text.RegularExpressions.Regex.Escape(p) + "(?=[\\s/>])", "${1}" + h[p].ToString());
            }

            // When Prefix is not bound to Namespace on the root, a declaration of Prefix is
            // written into the schema start tag. The declared URI is always the XML Schema
            // namespace, whatever Namespace is.
            if (xmlDoc.LastChild.GetNamespaceOfPrefix(Prefix) != Namespace)
            {
                s = s.Replace("<schema", "<" + Prefix + ":" + "schema xmlns:" + Prefix + "=\"" + "http://www.w3.org/2001/XMLSchema\"");
                s = s.Replace("<" + Prefix + ":" + "schema", "<" + Prefix + ":" + "schema xmlns:" + Prefix + "=\"" + "http://www.w3.org/2001/XMLSchema\"");
            }

            String FileName1 = System.IO.Path.GetTempFileName();
            StreamWriter sw = new StreamWriter(FileName1);
            sw.Write(s);
            sw.Close();

            return (FileName1);
        }

        /// <summary>
        /// Walks all descendants, leaves included, because the recursion does not depend on the
        /// first child. Each node in Namespace is recorded once, by its qualified Name. Attributes
        /// are not in ChildNodes, so they are never renamed.
        /// </summary>
        private XmlNode AddPrefixIntoElements(XmlNode input, String Namespace, String Prefix, Hashtable h)
        {
            try
            {
                int Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].NamespaceURI == Namespace)
                        {
                            if (h.ContainsKey(input.ChildNodes[i].Name) == false)
                            {
                                h.Add(input.ChildNodes[i].Name, Prefix + ":" + input.ChildNodes[i].LocalName);
                            }
                        }
                        if (input.ChildNodes[i].ChildNodes.Count >= 1)
                        {
                            AddPrefixIntoElements(input.ChildNodes[i], Namespace, Prefix, h);
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Trace.WriteLine(ex.Message);
            }

            return (input);
        }

        //Replace String Interface
        public String REMOVEXMLELEMENT(String ElementLocalName, String FileName)
        {
            XmlDocument xmlDoc = new XmlDocument();
            XmlNode node = null;

            xmlDoc.Load(FileName);
            node = xmlDoc.LastChild.FirstChild;

            this.REMOVEELEMENT(node, ElementLocalName, xmlDoc);

            return (xmlDoc.InnerXml);

        }

        /// <summary>
        /// For each child named ElementLocalName, copies its namespace attribute onto the parent
        /// and removes the child. The index and count step back after a removal, so the next
        /// sibling is not skipped. A start node with that name is removed from its parent.
        /// </summary>
        public XmlNode REMOVEELEMENT(XmlNode input, String ElementLocalName, XmlDocument xmlDoc)
        {
            try
            {
                if (input.LocalName == ElementLocalName)
                {
                    // The detached node's children are still walked below, but those edits no
                    // longer reach the document.
                    input.ParentNode.RemoveChild(input);
                }

                int Count1 = input.ChildNodes.Count;
                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].LocalName == ElementLocalName)
                        {

                            // Throws, and ends this level's scan, if the matching child has no
                            // "namespace" attribute.
                            String ns = input.ChildNodes[i].Attributes["namespace"].Value;
                            String prefix = input.ChildNodes[i].GetPrefixOfNamespace(ns);

                            // The new attribute is named after the prefix bound to ns and holds ns
                            // as its value. SetNamedItem replaces any attribute on the parent that
                            // has the same name.
                            XmlNode nsAttribute = xmlDoc.CreateNode(XmlNodeType.Attribute, prefix, ns);
                            nsAttribute.Value = ns;

                            input.Attributes.SetNamedItem(nsAttribute);

                            input.RemoveChild(input.ChildNodes[i]);
                            i--; Count1--;
                        }
                        else
                        {
                            if (input.ChildNodes[i].ChildNodes.Count >= 1)
                            {
                                this.REMOVEELEMENT(input.ChildNodes[i], ElementLocalName, xmlDoc);
                            }
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Trace.WriteLine(ex.Message);
            }

            return (input);
        }

        /// <summary>
        /// Puts XSDContent right after every bare "&lt;Name&gt;" start tag of InputParameters in
        /// wsdlFileContent and hands the text back through the ref parameter. Start tags that carry
        /// attributes are not matched.
        /// </summary>
        public void INSERTELEMENT(ref String wsdlFileContent, String xsdFileName, XmlNode InputParameters, String XSDContent)
        {
            XmlDocument xmlDoc = new XmlDocument();
            // The schema file is parsed, but its tree takes no further part in the result.
            xmlDoc.Load(xsdFileName);

            if (xmlDoc.FirstChild.ToString() == "XmlDeclaration")
            {
                xmlDoc.RemoveChild(xmlDoc.FirstChild);
            }

            try
            {
                // Any exception, such as a null wsdlFileContent or InputParameters, is swallowed,
                // and wsdlFileContent keeps its value.
                wsdlFileContent = wsdlFileContent.Replace("<" + InputParameters.Name + ">", "<" + InputParameters.Name + ">" + XSDContent);
            }
            catch
            {
            }
        }

    }

}
