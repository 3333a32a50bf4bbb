/*
 * Builds an indented XML sample from a schema tree view, using the SchemaParser.NodeData stored in
 * each node's Tag. GetXmlSample sets up a string-backed writer and resets the shared prefix
 * counter, then WriteNode walks the tree recursively. Each schema element or type node becomes an
 * XML element. Its attribute children become attributes, and its other children become nested
 * elements. A node with no element children gets its type name as text. The counter is a static
 * field, so concurrent calls would share it.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace TelreDor 
{
	/// <summary>
	/// Summary description for XMLGenerator.
	/// </summary>
	public class XMLGenerator
	{
		#region private static variable
		static int prefIndex =0;
		#endregion
		#region constructor
		public XMLGenerator()
		{
		
		}
		#endregion
		#region public static methods
		/// <summary>
		/// Generate Xml in string format.
		/// </summary>
		/// <param name="node">treeview node</param>
		/// <returns>Xml format</returns>
		public static string GetXmlSample(TreeNode node)
		{
			StringWriter sw = new StringWriter();
			XmlTextWriter writer = new XmlTextWriter (sw);
			writer.Formatting = Formatting.Indented;
			writer.WriteStartDocument();
			// Reset so the first namespaced element in this call raises the counter to 0.
			prefIndex = -1;
			WriteNode(writer,node);
			// Closing the writer before reading the StringWriter ensures all pending output is in
			// the buffer.
			writer.Close();
			return sw.ToString();
		}
		#endregion
		#region private static methods
		/// <summary>
		///	用选定的Element节点产生一个SOAP-XML
		/// </summary>
		/// <param name="writer"></param>
		/// <param name="node"></param>
		private static void WriteNode(XmlTextWriter writer,TreeNode node)
		{
			// Nodes with no NodeData, or whose schema object is not an element, complex type or
			// simple type, are skipped together with their whole subtree.
			SchemaParser.NodeData clientData=null ;
			if(node.Tag != null) 
				clientData = node.Tag as SchemaParser.NodeData ;
			if(clientData==null)
				return;
			//首先XMLSchema树中所有节点都是与XMLSchema对象相关的
			//Element节点,ComplexType节点,SimpleType节点才可用于构造SOAP-XML
			if(clientData.baseObj is XmlSchemaElement || 
				clientData.baseObj is XmlSchemaComplexType || 
				clientData.baseObj is XmlSchemaSimpleType)
			{
				//得到当前节点名字
				string name = node.Text ;
				
				// 如果该Element是Schema中Import过来，
				// 那么应该截取掉":"号之前的 string
				if(name.LastIndexOf(":") != -1) 
					name = name.Substring(name.LastIndexOf(":")+1,name.Length-name.LastIndexOf(":")-1);

				//当前节点是Element并且该element节点含有命名空间(如果该element继承complextype再包含一些element节点的话,那么这里必须是td ns0)
				if(clientData.Namespace!=string.Empty)
				{
					//使用 添加前缀和命名空间
					prefIndex ++;
					// The counter is raised once for each namespaced element written, whatever
					// prefix ends up being used.
					string pre = writer.LookupPrefix(clientData.Namespace); 
					if(pre == null)
						pre="m"+prefIndex;
					pre="";
					writer.WriteStartElement(pre,name,clientData.Namespace);
				}
				else
					//否则,直接添加
					writer.WriteStartElement(name);
				//
				// and adding the element value

				bool hasChildElement=false ;
				//首先检查节点的属性(XmlSchemaAttribute)，以决定生成本节点
				//记住所有生成的节点必须都是闭合的
				if(node.Nodes.Count > 0)  //Element节点下有子节点
				{
					//添加Element节点下的属性节点(XmlSchemaAttribute)到XMLDocument
					foreach(TreeNode treenode in node.Nodes)
					{
						// Attributes must be written in this first pass, before any child element,
						// because the writer cannot add attributes once element content has
						// started.
						if(treenode.Tag is SchemaParser.NodeData)
						{
							SchemaParser.NodeData childData = treenode.Tag as SchemaParser.NodeData ;
						
							//表示针对该节点下的属性子节点
							if(childData.baseObj is XmlSchemaAttribute)
							{
								writer.WriteAttributeString(treenode.Text,childData.Type);
							}
						
						}	
					}
					//添加子节点到XmlDocument
					foreach(TreeNode treenode in node.Nodes)
					{
						if(treenode.Tag is SchemaParser.NodeData)
						{
							SchemaParser.NodeData childData = treenode.Tag as SchemaParser.NodeData ;
						
							//属性子节点已在上面处理
							if(!(childData.baseObj is XmlSchemaAttribute))
							{
								// Only non-attribute children count. A node whose children are all
								// attributes still gets the type-name text below.
								hasChildElement=true ;
								// Recursion depth follows the tree depth, and a child that
								// WriteNode skips still marks this node as having child elements.
								WriteNode(writer, treenode);
							}
						
						}
					}
				}
				//No sub-node
				if(!hasChildElement)
					writer.WriteString(clientData.Type);
				//关闭本节点
				writer.WriteEndElement();
			}
		}

		#endregion
	}
}
