/*
 * Turns a named global element or type of a WSDL's schemas into a tree of TreeNodes whose NodeData
 * tags hold what a sample message needs. Translate clears the path of types being expanded and
 * tries an element before a type. ElementNode settles each element's name, namespace and type.
 * AddComplexContent adds base content, then attributes, then the particle, which AddParticle walks
 * into nested groups. The _path list is the only state shared across these calls, and BindingUse
 * must be set before Translate to take effect. SchemaHelper.IsSimple is the test CreateWSDL uses
 * to decide whether a sample leaf's value names a type.
 */
using System;
using System.Collections;
using System.Web.Services.Description;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace TelreDor
{
    /// <summary>
    /// Translates schema elements and types of a WSDL into tree nodes. Each node carries a
    /// NodeData tag, which XMLGenerator reads to write a sample message.
    /// </summary>
    public class SchemaParser
    {
        /// <summary>
        /// What a tree node stands for: the schema object, the type name written as sample value
        /// (or attribute value) and the namespace of the element.
        /// </summary>
        public class NodeData
        {
            public XmlSchemaObject baseObj;
            /// <summary>
            /// Empty for an element with an anonymous complex type unless simple content sets it;
            /// for leaves and attributes a local type name such as "int".
            /// </summary>
            public string Type;
            public string Namespace;

            public NodeData(XmlSchemaObject obj, string type, string ns)
            {
                baseObj = obj;
                Type = type;
                Namespace = ns;
            }
        }

        private XmlSchemas _schemas;
        /// <summary>
        /// Only Encoded changes anything: it stops ElementNode from taking elementFormDefault into
        /// account.
        /// </summary>
        private SoapBindingUse _use = SoapBindingUse.Literal;
        // Names of the types being expanded on the current path, so a recursive type stops.
        private ArrayList _path = new ArrayList();

        public SchemaParser(XmlSchemas schemas)
        {
            _schemas = schemas;
        }

        /// <summary>
        /// Encoded messages have unqualified accessors, so with Encoded local elements get no
        /// namespace.
        /// </summary>
        public SoapBindingUse BindingUse
        {
            get { return _use; }
            set { _use = value; }
        }

        /// <summary>
        /// Returns a node holding one child: the element or type of that name with its content.
        /// </summary>
        public TreeNode Translate(XmlQualifiedName name)
        {
            TreeNode root = new TreeNode(name.Name);
            // Each call starts with no type on the path, so a type left over from an earlier call
            // that failed midway cannot block expansion.
            _path.Clear();

            // A name that is both a global element and a global type is always translated as the
            // element.
            XmlSchemaElement element = (XmlSchemaElement)_schemas.Find(name, typeof(XmlSchemaElement));
            if (element != null)
            {
                root.Nodes.Add(ElementNode(element, name.Namespace, true));
                return root;
            }

            XmlSchemaType type = (XmlSchemaType)_schemas.Find(name, typeof(XmlSchemaType));
            // A type that cannot be found becomes a leaf with an empty simple type and the name
            // itself as its Type.
            TreeNode node = new TreeNode(name.Name);
            if (type is XmlSchemaComplexType)
            {
                node.Tag = new NodeData(type, name.Name, "");
                AddComplexContent(node, (XmlSchemaComplexType)type, name, name.Namespace);
            }
            else if (type is XmlSchemaSimpleType)
                node.Tag = new NodeData(type, SimpleTypeName((XmlSchemaSimpleType)type, name.Name), "");
            else
                node.Tag = new NodeData(new XmlSchemaSimpleType(), name.Name, "");
            root.Nodes.Add(node);
            return root;
        }

        private TreeNode ElementNode(XmlSchemaElement element, string targetNamespace, bool topLevel)
        {
            // Name and namespace come from the reference, but type information is read from decl,
            // the referenced declaration.
            XmlSchemaElement decl = element;
            string name = element.Name;
            string ns;
            // Namespace rules in order: a reference takes its target's namespace; a top-level or
            // explicitly qualified element takes targetNamespace; an element with no form takes it
            // only for literal use with a qualified elementFormDefault; anything else is
            // unqualified ("").
            if (!element.RefName.IsEmpty)
            {
                // A reference takes the referenced global element, which is always qualified.
                name = element.RefName.Name;
                ns = element.RefName.Namespace;
                targetNamespace = ns;
                decl = (XmlSchemaElement)_schemas.Find(element.RefName, typeof(XmlSchemaElement));
                // When the referenced element is missing, the reference's own empty type makes the
                // node a "string" leaf.
                if (decl == null) decl = element;
            }
            else if (topLevel || element.Form == XmlSchemaForm.Qualified)
                ns = targetNamespace;
            else if (element.Form == XmlSchemaForm.None && _use != SoapBindingUse.Encoded && _schemas[targetNamespace] != null && _schemas[targetNamespace].ElementFormDefault == XmlSchemaForm.Qualified)
                ns = targetNamespace;
            else
                ns = "";

            TreeNode node = new TreeNode(name);
            node.ImageIndex = 13;
            node.SelectedImageIndex = 13;

            // An anonymous complex type is passed with no name, so it is not put on _path; only
            // named types stop recursion.
            if (decl.SchemaType is XmlSchemaComplexType)
            {
                node.Tag = new NodeData(decl, "", ns);
                AddComplexContent(node, (XmlSchemaComplexType)decl.SchemaType, null, targetNamespace);
            }
            else if (decl.SchemaType is XmlSchemaSimpleType)
                node.Tag = new NodeData(decl, SimpleTypeName((XmlSchemaSimpleType)decl.SchemaType, "string"), ns);
            else if (decl.SchemaTypeName.IsEmpty || decl.SchemaTypeName.Namespace == XmlSchema.Namespace)
                node.Tag = new NodeData(decl, decl.SchemaTypeName.IsEmpty ? "string" : decl.SchemaTypeName.Name, ns);
            else
            {
                // Example: type tns:Node containing an element of type tns:Node gives the inner
                // node a tag but no children, because "tns:Node" is already on _path.
                XmlSchemaType type = (XmlSchemaType)_schemas.Find(decl.SchemaTypeName, typeof(XmlSchemaType));
                if (type is XmlSchemaComplexType)
                {
                    node.Tag = new NodeData(decl, decl.SchemaTypeName.Name, ns);
                    AddComplexContent(node, (XmlSchemaComplexType)type, decl.SchemaTypeName, decl.SchemaTypeName.Namespace);
                }
                else if (type is XmlSchemaSimpleType)
                    node.Tag = new NodeData(decl, SimpleTypeName((XmlSchemaSimpleType)type, decl.SchemaTypeName.Name), ns);
                else
                    node.Tag = new NodeData(decl, decl.SchemaTypeName.Name, ns);
            }
            return node;
        }

        /// <summary>
        /// Adds the attributes and child elements of a complex type, base type content first.
        /// </summary>
        private void AddComplexContent(TreeNode node, XmlSchemaComplexType type, XmlQualifiedName typeName, string targetNamespace)
        {
            // The qualified name as text is the key, so equal local names in different namespaces
            // are tracked apart.
            string key = typeName == null ? null : typeName.ToString();
            if (key != null)
            {
                if (_path.Contains(key)) return;
                _path.Add(key);
            }

            XmlSchemaParticle particle = type.Particle;
            XmlSchemaObjectCollection attributes = type.Attributes;

            if (type.ContentModel != null)
            {
                XmlSchemaContent content = type.ContentModel.Content;
                XmlQualifiedName baseName = XmlQualifiedName.Empty;
                // For an extension the base type's content is added first by the recursive call
                // below, so base attributes and elements come before the derived ones.
                if (content is XmlSchemaComplexContentExtension)
                {
                    XmlSchemaComplexContentExtension ext = (XmlSchemaComplexContentExtension)content;
                    baseName = ext.BaseTypeName; particle = ext.Particle; attributes = ext.Attributes;
                }
                else if (content is XmlSchemaComplexContentRestriction)
                {
                    // A restriction repeats its full content model, so only its own particle and
                    // attributes are used and the base is not visited.
                    XmlSchemaComplexContentRestriction res = (XmlSchemaComplexContentRestriction)content;
                    particle = res.Particle; attributes = res.Attributes;
                }
                else if (content is XmlSchemaSimpleContentExtension)
                {
                    // Simple content makes the node a leaf written as the base type's local name,
                    // e.g. an extension of xs:decimal gives "decimal"; the node's Tag must already
                    // be set, which both callers do first.
                    XmlSchemaSimpleContentExtension ext = (XmlSchemaSimpleContentExtension)content;
                    ((NodeData)node.Tag).Type = ext.BaseTypeName.Name;
                    attributes = ext.Attributes;
                }
                else if (content is XmlSchemaSimpleContentRestriction)
                {
                    XmlSchemaSimpleContentRestriction res = (XmlSchemaSimpleContentRestriction)content;
                    ((NodeData)node.Tag).Type = res.BaseTypeName.Name;
                    attributes = res.Attributes;
                }

                // Built-in bases such as xs:anyType add nothing and are skipped.
                if (!baseName.IsEmpty && baseName.Namespace != XmlSchema.Namespace)
                {
                    XmlSchemaComplexType baseType = _schemas.Find(baseName, typeof(XmlSchemaType)) as XmlSchemaComplexType;
                    if (baseType != null) AddComplexContent(node, baseType, baseName, baseName.Namespace);
                }
            }

            foreach (XmlSchemaObject o in attributes)
            {
                XmlSchemaAttribute attribute = o as XmlSchemaAttribute;
                // Attribute groups and anyAttribute are not XmlSchemaAttribute and add no nodes.
                if (attribute == null) continue;
                string attributeName = attribute.RefName.IsEmpty ? attribute.Name : attribute.RefName.Name;
                // An attribute with an inline simple type or a reference has no SchemaTypeName and
                // is written as "string".
                string attributeType = attribute.SchemaTypeName.IsEmpty ? "string" : attribute.SchemaTypeName.Name;
                TreeNode attributeNode = new TreeNode(attributeName);
                attributeNode.Tag = new NodeData(attribute, attributeType, "");
                node.Nodes.Add(attributeNode);
            }

            // Called after the attributes so attribute nodes precede element nodes among the
            // children; a null particle adds nothing.
            AddParticle(node, particle, targetNamespace);

            // Taking the key off again lets a sibling of the same type be expanded in full.
            if (key != null) _path.Remove(key);
        }

        private void AddParticle(TreeNode node, XmlSchemaParticle particle, string targetNamespace)
        {
            if (particle is XmlSchemaElement)
                node.Nodes.Add(ElementNode((XmlSchemaElement)particle, targetNamespace, false));
            else if (particle is XmlSchemaGroupBase)
            {
                // Sequence, choice and all are each flattened into the same node, so every branch
                // of a choice appears.
                foreach (XmlSchemaObject item in ((XmlSchemaGroupBase)particle).Items)
                {
                    if (item is XmlSchemaParticle) AddParticle(node, (XmlSchemaParticle)item, targetNamespace);
                }
            }
        }

        // A simple type is written as the built-in type it restricts, e.g. a restriction of
        // string gives "string".
        private string SimpleTypeName(XmlSchemaSimpleType type, string fallback)
        {
            // A list or union gives the fallback; a restriction of a user-defined type gives that
            // type's local name without resolving it further.
            XmlSchemaSimpleTypeRestriction res = type.Content as XmlSchemaSimpleTypeRestriction;
            if (res != null && !res.BaseTypeName.IsEmpty) return res.BaseTypeName.Name;
            return fallback;
        }
    }

    public class SchemaHelper
    {
        /// <summary>
        /// True for the name of a built-in XML Schema simple type, with or without a prefix
        /// ("string", "s:int").
        /// </summary>
        public static bool IsSimple(string typeName)
        {
            // Null and empty names are never simple types.
            if (typeName == null || typeName.Length == 0) return false;
            // Only the text after the first colon is checked, so "xs:int" is tested as "int".
            if (typeName.IndexOf(":") != -1) typeName = typeName.Substring(typeName.IndexOf(":") + 1);
            try
            {
                // The name is always looked up in the XML Schema namespace, whatever prefix it
                // had; any exception during the lookup yields false.
                return XmlSchemaType.GetBuiltInSimpleType(new XmlQualifiedName(typeName, XmlSchema.Namespace)) != null;
            }
            catch
            {
                return false;
            }
        }
    }
}
