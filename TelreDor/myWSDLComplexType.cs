/*
 * Holds one generated XSD complex type: the name used for lookups, the name other types refer to
 * it by, optional occurrence bounds and its definition markup as a string. Two builders fill these
 * fields from an XmlNode, each emitting an s:complexType whose s:sequence holds one s:element per
 * child. A child that is not plain text is written by referring to the entry in list a whose Name
 * matches it, using that entry's ClassName and bounds. Entries for nested nodes must therefore be
 * added to a before their parent is built. The two builders differ in how they handle children
 * with no match.
 */
using System;
using System.Xml;
using System.Collections;
namespace TelreDor
{
	/// <summary>
	/// Summary description for myWSDLComplexType.
	/// </summary>
	public class myWSDLComplexType
	{
		/// <summary>
		/// Name and ClassName both start as the node's local name; lookups compare against Name,
		/// while references from parent types write ClassName.
		/// </summary>
		private string pName;
		private string pClassName;
		private string pBody;
		private bool pCreated=false;
		private string ComplexName;
		/// <summary>
		/// An empty string means the attribute was absent, which is why the builders test Length
		/// rather than null when choosing which bounds to write.
		/// </summary>
		private string pminOccurs="";
		private string pmaxOccurs="";

		public myWSDLComplexType()
		{
		}

        /// <summary>
        /// Returns the lookup result for the last element child that has no text first child: true
        /// if it matched an entry in a, false if not, and true when no child needs a lookup. An
        /// unmatched child adds nothing to the body, and because the search does not stop at the
        /// first hit, a name that appears twice in a is written twice.
        /// </summary>
        public bool CreateComplexTypeBasic(XmlNode ComplexNode, ref ArrayList a)
        {
               
            myWSDLComplexType tempComplex;
            bool found=false;
        
            this.ComplexName=ComplexNode.LocalName;       
            this.pName=ComplexNode.LocalName;
            this.pClassName=ComplexName;
            //Check if attributes Max or minOccurs exist
            if (ComplexNode.Attributes["MINOCCURS"] != null)
            {
                // Attribute names are matched case-sensitively, so only upper-case MINOCCURS and
                // MAXOCCURS are read; values are kept as text, so a * is stored unchanged.
                pminOccurs = ComplexNode.Attributes["MINOCCURS"].Value;
            }

            if (ComplexNode.Attributes["MAXOCCURS"] != null)
            {
                pmaxOccurs = ComplexNode.Attributes["MAXOCCURS"].Value;
            }
             #region "Write Body Complex Definition"

					this.pBody="<s:complexType name=\""+ComplexName+"\">";
					this.pBody+=" <s:sequence>";
					found=true;
					for (int i=0; i<=ComplexNode.ChildNodes.Count-1; i++)    //Child Elements
					{
						// Children that are not elements are skipped; an empty child element has
						// no text and is looked up in list a like any other non-text child.
						if (ComplexNode.ChildNodes[i].NodeType!=XmlNodeType.Element)
							continue;
						if (ComplexNode.ChildNodes[i].FirstChild!=null && ComplexNode.ChildNodes[i].FirstChild.LocalName=="#text")
						{
                            // A text-valued child's text is used as the built-in type name, so
                            // <NAME>string</NAME> becomes element NAME of type s:string, always
                            // with bounds 0 and 1 whatever attributes the child has.
                            this.pBody=this.pBody+"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\""+ComplexNode.ChildNodes[i].LocalName+"\" type=\"s:"+ComplexNode.ChildNodes[i].InnerText+"\"/>";
                        }
						else
						{
							found=false;
							for (int j=0; j<= a.Count-1 ; j++)
							{
								tempComplex=(myWSDLComplexType)a[j];
								if (tempComplex.Name==ComplexNode.ChildNodes[i].LocalName)
								{
									// Bounds come from the matched entry, not from the child. If
									// both are set, both are written; if only one is set, XSD's
									// default of 1 applies to the other; if neither is set, 0 and
									// 1 are written.
									if (tempComplex.maxOccurs.Length>0 & tempComplex.minOccurs.Length>0)
									{
										this.pBody=this.pBody+"  <s:element minOccurs=\""+tempComplex.minOccurs+"\" maxOccurs=\""+tempComplex.maxOccurs+"\" name=\""+ComplexNode.ChildNodes[i].LocalName+"\" type=\"tns:"+tempComplex.ClassName+"\"/>"; 
									}
									else if (tempComplex.maxOccurs.Length>0 & tempComplex.minOccurs.Length==0)
									{
										this.pBody=this.pBody+"  <s:element maxOccurs=\""+tempComplex.maxOccurs+"\" name=\""+ComplexNode.ChildNodes[i].LocalName+"\" type=\"tns:"+tempComplex.ClassName+"\"/>"; 
									}
									else if (tempComplex.maxOccurs.Length==0 & tempComplex.minOccurs.Length>0)
									{
										this.pBody=this.pBody+"  <s:element minOccurs=\""+tempComplex.minOccurs+"\"  name=\""+ComplexNode.ChildNodes[i].LocalName+"\" type=\"tns:"+tempComplex.ClassName+"\"/>"; 
									}
									else
									{
										this.pBody=this.pBody+"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\""+ComplexNode.ChildNodes[i].LocalName+"\" type=\"tns:"+tempComplex.ClassName+"\"/>";
									}	
									found=true;
								}
								
							}
						}
					}
					//Close tags
					this.pBody=this.pBody+"  </s:sequence>";
					this.pBody=this.pBody+" </s:complexType>";
            return found;
             #endregion

        }

		public string maxOccurs
		{
			get { return pmaxOccurs; }
			set { pmaxOccurs=value; }
		}

		public string minOccurs
		{
			get { return pminOccurs; }
			set { pminOccurs=value; }
		}

		/// <summary>
		/// Unlike CreateComplexTypeBasic, this builder stops at the first matching entry in a and
		/// writes an unmatched child as a simple element instead of dropping it.
		/// </summary>
		public void CreateComplexType(XmlNode ComplexNode, ref ArrayList a)
		{
			try
			{
				this.ComplexName=ComplexNode.LocalName;
				this.pName=ComplexNode.LocalName;
				this.pClassName=ComplexName;
				myWSDLComplexType tempComplex;
				bool found;
				//Check if attributes Max or minOccurs exist
				if (ComplexNode.Attributes["MINOCCURS"] != null)
				{
					pminOccurs = ComplexNode.Attributes["MINOCCURS"].Value;
				}
				if (ComplexNode.Attributes["MAXOCCURS"] != null)
				{
					pmaxOccurs = ComplexNode.Attributes["MAXOCCURS"].Value;
				}

				this.pBody="<s:complexType name=\""+ComplexName+"\">";
				this.pBody+="     <s:sequence>";
				// This branch runs when the first child is not text, that is, when the node groups
				// child elements.
				if (ComplexNode.HasChildNodes && ComplexNode.ChildNodes[0].Name!="#text")
				{
					for (int i=0; i<=ComplexNode.ChildNodes.Count-1; i++)    //Child Elements
					{
						XmlNode child=ComplexNode.ChildNodes[i];
						if (child.NodeType!=XmlNodeType.Element)
							continue;
						tempComplex=null;
						found=false;
						for (int j=0; j<=a.Count-1; j++)
						{
							tempComplex=(myWSDLComplexType)a[j];
							if (tempComplex.Name==child.Name)
							{
								found=true;
								break;
							}
						}

						if (child!=null && found)
						{
							// A matched child is written only if it has children of its own, so an
							// empty matched element adds nothing to the body.
							if (child.HasChildNodes && child.LocalName!="#text")
							{
								if (tempComplex.maxOccurs.Length>0 & tempComplex.minOccurs.Length>0)
								{
									this.pBody=this.pBody+"  <s:element minOccurs=\""+tempComplex.minOccurs+"\" maxOccurs=\""+tempComplex.maxOccurs+"\" name=\""+tempComplex.Name+"\" type=\"tns:"+tempComplex.ClassName+"\"/>";
								}
								else if (tempComplex.maxOccurs.Length>0 & tempComplex.minOccurs.Length==0)
								{
									this.pBody=this.pBody+"  <s:element maxOccurs=\""+tempComplex.maxOccurs+"\" name=\""+tempComplex.Name+"\" type=\"tns:"+tempComplex.ClassName+"\"/>";
								}
								else if (tempComplex.maxOccurs.Length==0 & tempComplex.minOccurs.Length>0)
								{
									this.pBody=this.pBody+"  <s:element minOccurs=\""+tempComplex.minOccurs+"\"  name=\""+tempComplex.Name+"\" type=\"tns:"+tempComplex.ClassName+"\"/>";
								}
								else
								{
									this.pBody=this.pBody+"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\""+tempComplex.Name+"\" type=\"tns:"+tempComplex.ClassName+"\"/>";
								}
							}
						}
						else
						{
							// An unmatched child becomes a simple element typed s: plus its
							// InnerText, with bounds from its own attributes. For a nested child
							// missing from a, that InnerText is the joined text of all its
							// descendants.
							if (child.Attributes["MAXOCCURS"]!=null & child.Attributes["MINOCCURS"]!=null)
							{
								this.pBody=this.pBody+"  <s:element minOccurs=\""+child.Attributes["MINOCCURS"].Value+"\" maxOccurs=\""+child.Attributes["MAXOCCURS"].Value+"\" name=\""+child.LocalName+"\" type=\"s:"+child.InnerText+"\" />";
							}
							else if (child.Attributes["MAXOCCURS"]!=null & child.Attributes["MINOCCURS"]==null)
							{
								this.pBody=this.pBody+"  <s:element maxOccurs=\""+child.Attributes["MAXOCCURS"].Value+"\" name=\""+child.LocalName+"\" type=\"s:"+child.InnerText+"\" />";
							}
							else if (child.Attributes["MINOCCURS"]!=null & child.Attributes["MAXOCCURS"]==null)
							{
								this.pBody=this.pBody+"  <s:element minOccurs=\""+child.Attributes["MINOCCURS"].Value+"\" name=\""+child.LocalName+"\" type=\"s:"+child.InnerText+"\" />";
							}
							else
							{
								this.pBody=this.pBody+"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\""+child.LocalName+"\" type=\"s:"+child.InnerText+"\" />";
							}
						}
					}
				}
				else
				{
					// The node is a leaf or is empty. One element named after the node itself, of
					// type s:string, is added per child node, so <ZIP>x</ZIP> gives type ZIP
					// holding element ZIP, and an empty node gives an empty sequence.
					for (int i=0; i<=ComplexNode.ChildNodes.Count-1; i++)
					{
						if (ComplexNode.Attributes["MINOCCURS"]!=null & ComplexNode.Attributes["MAXOCCURS"]!=null)
						{
							this.pBody=this.pBody+"  <s:element minOccurs=\""+ComplexNode.Attributes["MINOCCURS"].Value+"\" maxOccurs=\""+ComplexNode.Attributes["MAXOCCURS"].Value+"\" name=\""+ComplexNode.LocalName+"\" type=\"s:string\"/>";
						}
						else if (ComplexNode.Attributes["MINOCCURS"]!=null & ComplexNode.Attributes["MAXOCCURS"]==null)
						{
							this.pBody=this.pBody+"  <s:element minOccurs=\""+ComplexNode.Attributes["MINOCCURS"].Value+"\" name=\""+ComplexNode.LocalName+"\" type=\"s:string\"/>";
						}
						else if (ComplexNode.Attributes["MINOCCURS"]==null & ComplexNode.Attributes["MAXOCCURS"]!=null)
						{
							this.pBody=this.pBody+"  <s:element maxOccurs=\""+ComplexNode.Attributes["MAXOCCURS"].Value+"\" name=\""+ComplexNode.LocalName+"\" type=\"s:string\"/>";
						}
						else
						{
							this.pBody=this.pBody+"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\""+ComplexNode.LocalName+"\" type=\"s:string\"/>";
						}
					}
				}
				//Close tags
				this.pBody+="  </s:sequence>";
				this.pBody+=" </s:complexType>";
			}
			catch (System.Exception ex)
			{
				// The failure is rethrown as a base System.Exception, so callers lose the original
				// exception type and stack trace.
				throw new System.Exception(ex.Message);
			}
		}

		public bool Created
		{
			get { return pCreated; }
			set { pCreated=value; }
		}

		public string Name
		{
			get { return pName; }
			set { pName=value; }
		}

		public string ClassName
		{
			// Parents write this value after tns:, so changing it after building alters how later
			// parents refer to this type but not this type's own Body, which keeps the old name.
			get { return pClassName; }
			set { pClassName=value; }
		}

		public string Body
		{
			// Each builder call replaces Body with a freshly started complexType string rather
			// than appending to it.
			get { return pBody; }
			set { pBody=value; }
		}
	}

}
