/*
 * Finds the schema files that a WSDL document references and loads each one into memory.
 * LoopSchemaLocationElements walks an XML node tree depth first. For each candidate element with a
 * schemaLocation attribute, it resolves the location to a local file: as given, relative to the
 * WSDL's folder, by asking the user, or by downloading it to a temp file. It then loads that file
 * and appends a cImportObject holding the text, the referencing node and the path to the caller's
 * list, with Scanned set to false.
 */
using System;
using System.IO;
using System.Xml;
using LORVATRO.UI;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using System.Collections;
using ZensaLin;

namespace TelreDor
{
    /// <summary>
    /// Carries one loaded schema: its text with comments stripped, the element that referenced it,
    /// the resolved file path and a Scanned flag.
    /// </summary>
    public class cImportObject
    {
        private bool bScanned;
        public bool Scanned
        {
            get
            {
                return bScanned;
            }
            set
            {
                bScanned = value;
            }
        }
        private string pContent;

        public string Content
        {
            get
            {
                return pContent;
            }
            set
            {
                pContent = value;
                // The match is non-greedy, so two comments on one line are removed separately and
                // the text between them is kept; because . does not match a newline here, a
                // comment spanning several lines stays in place.
                pContent = Regex.Replace(pContent, "<!--.*?-->", "");
            }
        }
        private string pSchemaLocation;

        public string SchemaLocation
        {
            get
            {
                return pSchemaLocation;
            }
            set
            {
                pSchemaLocation = value;
            }
        }
        private XmlNode pXMLNode;

        public XmlNode XMLNode
        {
            get
            {
                return pXMLNode;
            }
            set
            {
                pXMLNode = value;
            }
        }
    }
    class WSDLUpdate
    {
        /// <summary>
        /// Returns the same node it was given; the real output is the entries appended to h, which
        /// builds up across recursive calls. InputWSDLFileName is only read, to resolve relative
        /// schema paths.
        /// </summary>
        public XmlNode LoopSchemaLocationElements(XmlNode input, ref string InputWSDLFileName, ref ArrayList h)
        {
            try
            {
                int iMax = input.ChildNodes.Count;
                for (int i = 0; i <= iMax - 1; i++)
                {
                    if (input.ChildNodes[i].NodeType.ToString() != "XmlDeclaration")
                    {
                        // Leaf nodes, elements whose first child is text, and import elements are
                        // checked for schemaLocation; only other nodes are descended into, so
                        // children of these are never searched. Text nodes also land here, and
                        // because their Attributes is null the lookup throws and the empty catch
                        // below skips them.
                        if (input.ChildNodes[i].HasChildNodes == false || input.ChildNodes[i].ChildNodes[0].Name == "#text" || input.ChildNodes[i].LocalName == "import")
                        {
                            try
                            {
                                if (input.ChildNodes[i].Attributes["schemaLocation"] != null)
                                {
                                    string FullPath;
                                    FullPath = input.ChildNodes[i].Attributes["schemaLocation"].InnerText;
                                    // Any location not starting with http is treated as a file
                                    // path.
                                    if (FullPath.StartsWith("http") == false)
                                    { 
                                        if (System.IO.File.Exists(FullPath) == false)
                                        {
                                            // Example: for a WSDL at C:\svc\a.wsdl with
                                            // schemaLocation types.xsd that is missing from the
                                            // working directory, the next try is C:\svc\types.xsd.
                                            string strTempFilename = Path.GetDirectoryName(InputWSDLFileName) + "\\" + FullPath;
                                            if (System.IO.File.Exists(strTempFilename))
                                                FullPath = strTempFilename;
                                            else
                                            {
                                                // As a last resort the user picks the file in a
                                                // dialog filtered to .xsd; on cancel FullPath keeps
                                                // its unresolved value and the existence check below
                                                // reports it.
                                                frmFindFile ff = new frmFindFile("*.xsd");
                                                ff.lblInfoText.Text = "Please find location for file:" + FullPath;
                                                DialogResult dr = ff.ShowDialog();
                                                if (dr == DialogResult.OK)
                                                {
                                                    FullPath = ff.LorvatroFind1.FileName;
                                                }
                                                ff.Dispose();
                                            }
                                        }
                                    }
                                    else
                                    {
                                        //Document is located on an external site, so we need to copy it before we can scan it!
                                        try
                                        {
                                            bool bSuccess = true;
                                            ZensaLin.HTTP o;
                                            string strData;
                                            o = new HTTP();
                                            strData = o.GetData(FullPath, "", "", 10, null, "GET", null, bSuccess, null, false, "", "", "");
                                            if (bSuccess == true)
                                            {
                                                // The downloaded text is written to a temporary file
                                                // so remote and local schemas go through the same
                                                // load steps below.
                                                System.IO.StreamWriter myf;
                                                string strTempFilename = Path.GetTempFileName();
                                                myf = new System.IO.StreamWriter(strTempFilename);
                                                myf.Write(strData);
                                                myf.Close();
                                                FullPath = strTempFilename;
                                            }
                                            else
                                            {
                                                System.Windows.Forms.MessageBox.Show("Please save :" + FullPath + " as a local file and update reference in the element schemaLocation of the wsdl file", "Update reference XSD");
                                            }

                                        }
                                        catch { }
                                    }
                                    // A missing file is only reported; Load then throws and the
                                    // empty catch skips this element, so no entry is added for it.
                                    if (System.IO.File.Exists(FullPath) == false)
                                    {
                                        System.Windows.Forms.MessageBox.Show(FullPath + " not found!");
                                    }
                                    XmlDocument xmlDoc;
                                    string strContent;
                                    xmlDoc  = new XmlDocument();
                                    xmlDoc.Load(FullPath);
                                    // XmlNode does not override ToString, so a declaration yields
                                    // System.Xml.XmlDeclaration; removing it makes the stored
                                    // content start at the schema's root element.
                                    if (xmlDoc.FirstChild.ToString()=="XmlDeclaration" || xmlDoc.FirstChild.ToString() == "System.Xml.XmlDeclaration")
                                        xmlDoc.RemoveChild(xmlDoc.FirstChild);

                                    strContent = xmlDoc.InnerXml;
                                    cImportObject oo = new cImportObject();
                                    oo.Content = strContent;
                                    oo.XMLNode = input.ChildNodes[i];
                                    oo.SchemaLocation = FullPath;
                                    oo.Scanned = false;
                                    // Entries are only ever appended, so a schema referenced twice
                                    // is loaded and listed twice.
                                    h.Add(oo);
                                }
                            }
                            catch(Exception ex)
                            {
                            }
                        }
                        else
                        {
                            if (input.ChildNodes[i].ChildNodes.Count >= 1)
                            {
                                // The recursive call shares the same h, so entries arrive in
                                // document order, depth first.
                                LoopSchemaLocationElements(input.ChildNodes[i], ref InputWSDLFileName, ref h);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // An error outside the per-element try ends the walk at this level after the
                // message; when it happens inside a recursive call, the parent continues with its
                // next sibling.
                System.Windows.Forms.MessageBox.Show(ex.Message);
            }
            return input;
        }
    }
}
