/*
 * Holds the text of an XSD schema and divides the top-level children of the schema's last node
 * into two lists. Children whose name attribute equals OperationName or OperationName + "Response"
 * go into the removed list, and all others go into the kept list. Setting XSDContext does this
 * work, so OperationName and OperationNamespace must be set first. For OperationName "GetPrice",
 * the nodes named "GetPrice" and "GetPriceResponse" are taken out of the document. A
 * targetNamespace attribute with OperationNamespace is then added to the first node.
 */
using System;

using System.Xml;

using System.Xml.Schema;

using System.Collections;

using System.Windows.Forms ;

using System.IO ;



namespace TelreDor
{
	/// <summary>
	/// Clase para la administracion de schemas comprimidos.
	/// </summary>
	public class XSDschema
	{
		//Propiedades locales
		private string pXSDContext ;
		private string pXSDNamespace ;
		private string pImportElement;

		//Propiedades.
		#region Propiedades
		private ArrayList pRemovedNodes = new ArrayList() ;
		/// <summary>
		/// The two lists live on the instance and are never cleared here, so each assignment to
		/// XSDContext adds to what is already in them.
		/// </summary>
		private ArrayList pStayNodes = new ArrayList() ;
		
		// Propiedad para almacenar en un fichero
		private string pFileNameXSD ;

		public string FileNameXSD
		{
			get
			{
				return pFileNameXSD;
			}
			set
			{
				if (value == "")
				{
					pFileNameXSD = Path.GetTempFileName();
				}
				else
				{
					pFileNameXSD = "" ;
				}
			}
		}
		//Manejo de nodos del XSD
		public ArrayList aStayNodes
		{
			get
			{
				return pStayNodes;
			}
			set
			{
				pStayNodes = value;
			}
		}

		public ArrayList aRemovedNodes
		{
			get
			{
				return pRemovedNodes;
			}
			set
			{
				pRemovedNodes = value;
			}
		}

		private XmlNode pNode;

		public System.Xml.XmlNode Node
		{
			get
			{
				return pNode;
			}
			set
			{
				pNode = value;
			}
		}

		private string pOperationNamespace;

		public string OperationNamespace
		{
			get
			{
				return pOperationNamespace;
			}
			set
			{
				pOperationNamespace = value;
			}
		}
		private string pOperationName;

		public string OperationName
		{
			get
			{
				return pOperationName;
			}
			set
			{
				pOperationName = value;
			}
		}
		public string ImportElement
		{
			get
			{
				return pImportElement;
			}
			set
			{
				pImportElement = value;
			}
		}

		public string XSDContext
		{
			get
			{
				return pXSDContext ;
			}
			set
			{
				try 
				{
					XmlDocument xDoc ;
					// An empty value skips all processing and leaves the stored text unchanged. A
					// null value throws, which the catch below handles.
					if (value.Length > 0)
					{
						xDoc  = new XmlDocument() ;
						xDoc.LoadXml(value);

						//Leemos todos los nodos que tenemos y los eliminaos por separado
						for (int i = 0 ; i <= xDoc.LastChild.ChildNodes.Count - 1 ; i++)
						{
							// Child nodes such as comments or text have no attribute collection,
							// so a null check guards the lookup.
							XmlAttribute nameAttr = xDoc.LastChild.ChildNodes[i].Attributes == null ? null : xDoc.LastChild.ChildNodes[i].Attributes["name"];
							if (nameAttr != null && (nameAttr.Value == this.OperationName || nameAttr.Value == this.OperationName + "Response"))
							{
								pRemovedNodes.Add (xDoc.LastChild.ChildNodes[i]);
							}
							else
							{
								pStayNodes.Add (xDoc.LastChild.ChildNodes[i]) ;
							}
						}

						//Borramos el nodo donde esta la definicion del objeto
						for (int i = 0 ; i <= pRemovedNodes.Count - 1 ; i++)
						{
							// Removal happens in a separate loop because removing children while
							// indexing over ChildNodes would shift the remaining indexes.
							xDoc.LastChild.RemoveChild((XmlNode)pRemovedNodes[i]);
						}
						
						//insertamos el atributo del namespace
						string strAttributeName = "targetNamespace";
						string strAttributeValue = this.OperationNamespace ;
						XmlAttribute attr = xDoc.CreateAttribute(strAttributeName);
						attr.Value = strAttributeValue;
						xDoc.FirstChild.Attributes.Append(attr);


						
						if (xDoc.FirstChild.NodeType != XmlNodeType.XmlDeclaration)
						{
							// The declaration is added to the front by hand, because InnerXml
							// contains none when the first node is not a declaration.
							pXSDContext = "<?xml version=\"1.0\" encoding=\"UTF-8\"?>" + xDoc.InnerXml ;
						}
					}

					
				}
				catch (Exception rError)
				{
					// Any failure while parsing or editing is shown to the user, and the stored
					// schema text becomes empty.
					MessageBox.Show(rError.Message);
					pXSDContext = "";
				}
			}
		}
		public string XSDNamespace
		{
			get
			{
				return pXSDNamespace ;
			}
			set
			{
				pXSDNamespace = value ;
			}
		}

		#endregion

	}
}
