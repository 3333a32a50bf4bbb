using System;
using System.Xml;
using System.Collections;
using System.Diagnostics;
using System.IO;

namespace WELRETRO
{
	/// <summary>
	/// Helpers that walk a loaded XML description and rewrite element names or values, either in
	/// place or through string replacement on the serialized text.
	/// </summary>
	public class EPOXML
	{
        /// <summary>
        /// Blanks leaf values and returns the inner XML; IsIn selects one level deeper under the
        /// last top-level node. Any failure, including a missing child, is returned as the
        /// exception message instead of XML.
        /// </summary>
        public String REPARSEXMLTOWSDLPATTERN(String Input1, Boolean IsIn)
        {
            try
            {
                XmlDocument myObj1 = new XmlDocument();

                myObj1.LoadXml(Input1);

                XmlNode myNode2 = null;

                if (IsIn == true)
                {
                    myNode2 = myObj1.LastChild.FirstChild.FirstChild;
                }
                else
                {
                    myNode2 = myObj1.LastChild.FirstChild;
                }

                this.CLEARVALUES(myNode2);

                return (myNode2.InnerXml);
            }
            catch (Exception ex)
            {
                return (ex.Message);
            }
        }

        /// <summary>
        /// Collects unprefixed element names under the root and adds "xsd:" to every start and end
        /// tag with those names. If no such names are found, the input comes back unchanged.
        /// </summary>
        public String NAMESPACEINTOELEMENTS(String Input)
        {
            String Input2 = Input;
            XmlDocument myObj1 = new XmlDocument();
            XmlNode myNode2 = null;
            ArrayList arr1 = new ArrayList();

            myObj1.LoadXml(Input);

            // With an XML declaration first, the root element is the last child; otherwise it is
            // the first.
            if (myObj1.FirstChild.NodeType == XmlNodeType.XmlDeclaration)
            {
                myNode2 = myObj1.LastChild;
            }
            else
            {
                myNode2 = myObj1.FirstChild;
            }

            this.NAMESPACEINTOELEMENTS(myNode2, arr1);
            
            if (arr1.Count > 0)
            {
                // Both checks are plain substring tests on the raw text, not namespace lookups.
                if (Input2.IndexOf("xmlns:xsd") > -1 && Input2.IndexOf("<schema") > -1)
                {
                    // The root itself is never visited by the walk, so "schema" is added here to
                    // make sure its tags are prefixed as well.
                    if (arr1.IndexOf("schema") == -1)
                    {
                        arr1.Add("schema");
                    }
                    for (int i = 0; i <= arr1.Count - 1; i++)
                    {
                        // Replacement is by text prefix, so "<element" also matches "<elementFoo",
                        // and a name can be prefixed twice if it is also the start of another
                        // collected name.
                        Input2 = Input2.Replace("<" + arr1[i].ToString(), "<xsd:" + arr1[i].ToString());
                        Input2 = Input2.Replace("</" + arr1[i].ToString(), "</xsd:" + arr1[i].ToString());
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
        /// Gathers the distinct local names of unprefixed nodes into h. Names starting with "#"
        /// (text, comments) are skipped, and it only descends into nodes whose first child is not
        /// text.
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
        /// Writes each element's own name over the content of the nodes under the first child of
        /// the last top-level node, and returns the whole document.
        /// </summary>
        public String NAMEINTOVALUES(String Input)
        {
            XmlDocument myObj1 = new XmlDocument();
            XmlNode myNode2 = null;

            myObj1.LoadXml(Input);

            myNode2 = myObj1.LastChild.FirstChild;

            this.NAMEINTOVALUES(myNode2);

            return (myObj1.InnerXml);
        }

        /// <summary>
        /// A node whose first child is an element has all its content replaced by its local name.
        /// Only nodes with a text first child are recursed into, and those have no element children
        /// to change.
        /// </summary>
        public XmlNode NAMEINTOVALUES(XmlNode input)
        {
            int Count1;
            String d;
            d = "";
            try
            {
                Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name != "#text")
                        {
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
        /// Inlines every imported schema file into the WSDL and overwrites the WSDL file in place.
        /// Returns true, or throws with the original message.
        /// </summary>
        public bool GENERATEXSDFROMIMPORTELEMENT(String InputWSDLFile)
        {
            try
            {
                //Read the WSDL file
                StreamReader sr = new StreamReader(InputWSDLFile);
                String s1 = sr.ReadToEnd();
                sr.Close();

                Hashtable h1 = new Hashtable();
                XmlDocument myObj1 = new XmlDocument();
                myObj1.LoadXml(s1);
                // Fills h1 with imported file name to schema text, starting under the first child
                // of the last top-level node.
                this.LoopElements(myObj1.LastChild.FirstChild, InputWSDLFile, h1);
                String s2, s3;
                bool bool2 = true;
                int i = 0, sub = 0, FLength = 0;

                bool bool1;
                foreach (string strKey in h1.Keys)
                {
                    s2 = strKey;
                    s3 = h1[strKey].ToString();
                    bool2 = true;
                    i = 0;
                    while (bool2)
                    {
                        // Each pass searches the whole text for the file name and replaces the
                        // enclosing import element, until no further match is found.
                        if (s1.IndexOf(s2, i) > -1)
                        {
                            i = s1.IndexOf(s2, i + 1);
                            FLength = s1.IndexOf("/>", i + 1);

                            bool1 = false;
                            // Scans backwards from the match for the letters of "import" and sets
                            // sub to the index just before "rt". Scanning stops at index 10, which
                            // leaves sub unchanged.
                            for (int j = i; bool1 == false; )
                            {
                                if (j > 10)
                                {
                                    j = j - 1;
                                    if (s1.Substring(j, 1) == "t" && s1.Substring(j - 1, 1) == "r")
                                    {
                                        if (s1.Substring(j - 2, 1) == "o" && s1.Substring(j - 3, 1) == "p" && s1.Substring(j - 4, 1) == "m" && s1.Substring(j - 5, 1) == "i")
                                        {
                                            bool1 = true;
                                            sub = j - 1;
                                        }
                                    }
                                }
                                else
                                {
                                    bool1 = true;
                                }
                            }

                            if (i > -1 && i < (s1.Length - 1))
                            {
                                s3 = this.NAMESPACEINTOELEMENTS(s3);
                                bool2 = true;

                                // Drops everything up to and including "?>", so the XML
                                // declaration is not pasted into the middle of the WSDL.
                                int FirstLine = s3.IndexOf("?>");
                                if (FirstLine > -1)
                                {
                                    s3 = s3.Substring(FirstLine + 2);
                                }

                                // Cuts from the "<" of the import tag through the closing "/>"
                                // (sub - 5 reaches back over "<impo"), then inserts the schema at
                                // sub. The cut text is re-indexed after Remove.
                                s1 = s1.Remove(sub - 5, FLength - sub + 7);
                                s1 = s1.Insert(sub, s3);
                            }
                            else
                            {
                                bool2 = false;
                            }
                        }
                        else
                        {
                            bool2 = false;
                        }
                    }
                }

                StreamWriter sw = new StreamWriter(InputWSDLFile);
                sw.Write(s1);
                sw.Close();

                return (true);

            }
            catch (Exception ex)
            {
                throw (new Exception(ex.Message));
            }
        }

        /// <summary>
        /// Records the contents of each import's schemaLocation file, keyed by file name. Files are
        /// resolved against the WSDL's folder and must lie inside it.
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
                        // Takes nodes that are leaves, have a text first child, or are named
                        // import. Any such node without a schemaLocation attribute throws, and the
                        // exception is only traced.
                        if (!(input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name != "#text" && input.ChildNodes[i].LocalName != "import"))
                        {
                            s1 = input.ChildNodes[i].Attributes["schemaLocation"].InnerText;
                            String baseDir = System.IO.Path.GetDirectoryName(InputWSDLFile) + @"\";
                            s1 = baseDir + s1;

                            String fullBase = System.IO.Path.GetFullPath(baseDir);
                            String fullPath = System.IO.Path.GetFullPath(s1);
                            // Full paths are compared so that ".." segments cannot point outside
                            // the WSDL folder.
                            if (!fullPath.StartsWith(fullBase, StringComparison.OrdinalIgnoreCase))
                            {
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

                            // Hashtable.Add throws on a duplicate file name, so a schema imported
                            // twice ends the walk at that point.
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

        public String CLEARVALUESTRING(String Input)
        {
            XmlDocument myObj1 = new XmlDocument();
            XmlNode myNode2 = null;
            myObj1.LoadXml(Input);

            myNode2 = myObj1.LastChild.FirstChild;

            CLEARVALUES(myNode2);

            return (myObj1.InnerXml);
        }

        /// <summary>
        /// Empties the text of any node whose first child is text (a leaf value). Nodes with an
        /// element first child are recursed into, so the structure stays.
        /// </summary>
        public XmlNode CLEARVALUES(XmlNode input)
        {
            int Count1;
            String d;
            d = "";
            try
            {
                Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name == "#text")
                        {
                            input.ChildNodes[i].InnerText = d;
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
            String d;
            d = "";
            try
            {
                Count1 = input.ChildNodes.Count;

                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].HasChildNodes == true && input.ChildNodes[i].ChildNodes[0].Name != "#text")
                        {
                            input.ChildNodes[i].InnerText = d;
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
        /// Prefixes every element in Namespace with Prefix and writes the result to a new temp
        /// file, whose path is returned. The caller owns that file.
        /// </summary>
        public String ADDPREFIX(String Prefix, String Namespace, String FileName)
        {
            XmlDocument myObj1 = new XmlDocument();
            // Maps each qualified name, including the root's, to "Prefix:LocalName".
            Hashtable h = new Hashtable();
            myObj1.Load(FileName);

            if (myObj1.LastChild.NamespaceURI == Namespace)
            {
                if (h.ContainsKey(myObj1.LastChild.Name) == false)
                {
                    h.Add(myObj1.LastChild.Name, Prefix + ":" + myObj1.LastChild.LocalName);
                }
            }

            this.AddPrefixIntoElements(myObj1.LastChild, Namespace, Prefix, h);

            String s = myObj1.InnerXml;

            foreach (String p in h.Keys)
            {
                // Plain text replacement, so a key also matches inside attribute values and inside
                // longer names.
                s = s.Replace(p, h[p].ToString());
            }

            // When the prefix is not declared, the schema tag gets an xmlns declaration for the
            // XML Schema namespace. The second Replace matches the output of the first, so the
            // declaration can appear twice.
            if (myObj1.LastChild.GetNamespaceOfPrefix(Prefix) != Namespace)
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
        /// Recursively adds every node in Namespace to h, using the first qualified name seen for
        /// each name.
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
            XmlDocument myObj1 = new XmlDocument();
            XmlNode myNode2 = null;

            myObj1.Load(FileName);
            myNode2 = myObj1.LastChild.FirstChild;

            this.REMOVEELEMENT(myNode2, ElementLocalName, myObj1);

            return (myObj1.InnerXml);

        }

        /// <summary>
        /// For each child named ElementLocalName, copies its namespace attribute onto the parent
        /// and removes the child. Removal shifts later indices, while the loop still runs to the
        /// original count.
        /// </summary>
        public XmlNode REMOVEELEMENT(XmlNode input, String ElementLocalName, XmlDocument xmlDoc)
        {
            try
            {
                if (input.LocalName == ElementLocalName)
                {
                    input.RemoveChild(input);
                }

                int Count1 = input.ChildNodes.Count;
                for (int i = 0; i <= Count1 - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        if (input.ChildNodes[i].LocalName == ElementLocalName)
                        {

                            String s1 = input.ChildNodes[i].Attributes["namespace"].Value.ToString();
                            String s2 = input.ChildNodes[i].GetPrefixOfNamespace(s1);

                            XmlNode xa4 = xmlDoc.CreateNode(XmlNodeType.Attribute, s2, s1);
                            xa4.Value = s1;

                            input.Attributes.SetNamedItem(xa4);

                            input.RemoveChild(input.ChildNodes[i]);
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
        /// Inserts XSDContent right after the first start tag named as InputParameters. Only exact
        /// "&lt;Name&gt;" tags match; tags with attributes do not.
        /// </summary>
        public void INSERTELEMENT(ref String wsdlFileContent, String xsdFileName, XmlNode InputParameters, String XSDContent)
        {
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(xsdFileName);

            XmlNode xmlNode = xmlDoc.LastChild.FirstChild;

            // ToString returns the type name here, so this comparison does not test NodeType.
            if (xmlDoc.FirstChild.ToString() == "XmlDeclaration")
            {
                xmlDoc.RemoveChild(xmlDoc.FirstChild);
            }

            try
            {
                wsdlFileContent = wsdlFileContent.Replace("<" + InputParameters.Name + ">", "<" + InputParameters.Name + ">" + XSDContent);
            }
            catch
            {
            }
        }

    }

}
