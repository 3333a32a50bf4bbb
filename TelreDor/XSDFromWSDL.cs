/*
 * Splits the inline schemas out of a WSDL document's types section. SeparateXSD parses the WSDL
 * text twice, reads each schema from one copy into an XSDschema record holding standalone schema
 * text, and edits the other copy. Nodes listed in each record's aStayNodes are matched by name
 * attribute and removed from the output schemas. Each schema then gets an import or include
 * pointing at operationName.xsd. The records come back through arrayXSD and the edited WSDL as the
 * return value, or an error message string on failure.
 */
using System;
using System.Xml;
using System.Collections;
using System.Windows.Forms;
using System.Resources;
using Var;
using static WELRETRO.EPOXML;
using LORVATRO.XMLProtocolModule;
using ZensaLin;
using LORVATRO.UI;

namespace TelreDor
{
	/// <summary>
	/// Contains functions for exporting schema from wsdl
	/// </summary>
	public class XSDFromWSDL
	{
		#region SeparateXSD: separate XSD from SOAP-WSDL

		/// <summary>
		/// Extract XSD From SOAP-WSDL 
		/// </summary>
		/// <param name="InputWSDL">Input WSDL</param>
		/// <param name="operationName">operation to be updated</param>
		/// <param name="operationNamespace">operation namespace</param>
		/// <param name="arrayXSD">array of referencing xsd</param>
		/// <returns>the WSDL with its schemas importing the separated xsd</returns>
		
		public static string SeparateXSD(string InputWSDL,string operationName,string operationNamespace,ref ArrayList arrayXSD)
		{
			string OutputWSDL = "";
			ArrayList al = new ArrayList();
			XSDschema myXSD;
			XmlDocument xOutputWSDL = new XmlDocument();
			XmlDocument xInputWSDL = new XmlDocument();
			XmlNode NodeFound;
			ArrayList NodesToRemove=new ArrayList();
			int iTypes=0;
			ArrayList aLocations = new ArrayList();


			OutputWSDL = InputWSDL;
			try
			{
				// Empty input or the literal "error" is returned unchanged, and arrayXSD is left
				// as passed in.
				if (InputWSDL.Length>0 && InputWSDL!="error")
				{
					
					xInputWSDL.LoadXml (InputWSDL);
					// Two copies are kept: the input copy is only read, so nodes found in it stay
					// valid while the output copy is edited.
					xOutputWSDL.LoadXml (OutputWSDL);
					
					// LastChild is taken as the definitions root; iTypes ends as the index of the
					// last types child, and aLocations records each schema's index within it.
					for (int i=0;i<=xInputWSDL.LastChild.ChildNodes.Count-1;i++)
					{
						if(xInputWSDL.LastChild.ChildNodes[i].LocalName=="types")
						{
							iTypes=i;
							for (int j=0;j<=xInputWSDL.LastChild.ChildNodes[i].ChildNodes.Count-1;j++)
							{
								if(xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j].LocalName=="schema")
								{
									aLocations.Add(j);
									
									myXSD = new XSDschema();
									
									myXSD.OperationName = operationName;
									myXSD.OperationNamespace = operationNamespace;
									myXSD.XSDNamespace = xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j].NamespaceURI;
									// The standalone schema text re-declares the schema namespace
									// with the node's own prefix and binds tns to the escaped
									// operation namespace; for prefix xs it opens with <xs:schema
									// xmlns:xs=...
									myXSD.XSDContext = 
										"<" + xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j].Name + (xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j].Prefix.Length > 0 ? " xmlns:" + 
										xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j].Prefix : " xmlns") + 
										"=\"http://www.w3.org/2001/XMLSchema\" xmlns:tns=\"" + System.Security.SecurityElement.Escape(operationNamespace) + "\">" + 
										xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j].InnerXml + 
										"</" +
										xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j].Name + ">";
									myXSD.Node = xInputWSDL.LastChild.ChildNodes[i].ChildNodes[j];
									myXSD.FileNameXSD = "";
									
									al.Add (myXSD);
								}
								
							}
							
						}
					}
					
					ArrayList aStayNodes;


					for (int i=0;i<=al.Count-1;i++)
					{
						myXSD = (XSDschema)al[i];
						aStayNodes = myXSD.aStayNodes;
						for (int k=0;k<=aStayNodes.Count-1;k++)
						{

							for (int j=0;j<=xOutputWSDL.LastChild.ChildNodes.Count-1;j++)
							{
								if(xOutputWSDL.LastChild.ChildNodes[j].LocalName=="types")
								{
									for (int l=0;l<=xOutputWSDL.LastChild.ChildNodes[j].ChildNodes.Count-1;l++)
									{
										if(xOutputWSDL.LastChild.ChildNodes[j].ChildNodes[l].LocalName=="schema")
											{
											
												for (int m=0;m<=xOutputWSDL.LastChild.ChildNodes[j].ChildNodes[l].ChildNodes.Count-1;m++)
												{
													
													NodeFound = (XmlNode)aStayNodes[k];
													
													// Matching uses only an equal name attribute, so
													// children without a name attribute never match.
													if (xOutputWSDL.LastChild.ChildNodes[j].ChildNodes[l].ChildNodes[m].Attributes != null && xOutputWSDL.LastChild.ChildNodes[j].ChildNodes[l].ChildNodes[m].Attributes["name"] != null && NodeFound.Attributes != null && NodeFound.Attributes["name"] != null && xOutputWSDL.LastChild.ChildNodes[j].ChildNodes[l].ChildNodes[m].Attributes["name"].Value == NodeFound.Attributes["name"].Value)
													{
														NodesToRemove.Add (xOutputWSDL.LastChild.ChildNodes[j].ChildNodes[l].ChildNodes[m]);
													}
												
												}
											}
									}
								}
							}
						}
					}
					

					for (int j=0;j<=NodesToRemove.Count-1;j++)
					{
						for (int k=0;k<=aLocations.Count-1;k++)
						{
							try
							{
								// Each queued node is tried against every schema; RemoveChild
								// throws where the node is not a child, and the empty catch moves
								// on to the next.
								xOutputWSDL.LastChild.ChildNodes[iTypes].ChildNodes[(int)aLocations[k]].RemoveChild((XmlNode)NodesToRemove[j]);
							}
							catch
							{}
						}
						
					}

					//Add import sentence
					for (int k=0;k<=aLocations.Count-1;k++)
					{
						try
						{
							// al[k] lines up with aLocations[k] because both were added in the
							// same step.
							myXSD = (XSDschema)al[k];

							// A schema of the XSD's own namespace takes it in by include (XSD allows no
							// import of the importing schema's own namespace).
							XmlAttribute tnsAttr = myXSD.Node.Attributes["targetNamespace"];
							bool sameNamespace = tnsAttr != null && tnsAttr.Value == myXSD.OperationNamespace;
							XmlElement impElem = xOutputWSDL.CreateElement (myXSD.Node.Prefix, sameNamespace ? "include" : "import", myXSD.Node.NamespaceURI);
							XmlAttribute locationAttr = xOutputWSDL.CreateAttribute ("","schemaLocation","");
							
							// For example, operationName GetQuote gives schemaLocation
							// "GetQuote.xsd" in every schema.
							locationAttr.Value = myXSD.OperationName + ".xsd";

							XmlAttribute nsAttr = xOutputWSDL.CreateAttribute ("","namespace","");

							nsAttr.Value = myXSD.OperationNamespace;
							if (!sameNamespace) impElem.Attributes.Append (nsAttr);
						
							impElem.Attributes.Append (locationAttr);


							// Inserted before the first child, so the import or include comes
							// ahead of the schema's other content.
							xOutputWSDL.LastChild.ChildNodes[iTypes].ChildNodes[(int)aLocations[k]].InsertBefore (impElem,xOutputWSDL.LastChild.ChildNodes[iTypes].ChildNodes[(int)aLocations[k]].ChildNodes[0]);
						}
						catch
						{}
					}

					arrayXSD = al;
					OutputWSDL = xOutputWSDL.InnerXml;
				}
			}
			catch(Exception e)
			{
				OutputWSDL = "Error in function SeparateXSD :" + e.Message;
				
				
			}
			
			return OutputWSDL;
		}
		#endregion


	}
}
