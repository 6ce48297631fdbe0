// Stand-in for the Altova XML binding runtime (class Altova.Node), which can't be had here: the
// generated CaltaDor classes wrap System.Xml nodes through these members only.
using System;
using System.Xml;

namespace Altova.Xml
{
	// The generated files name this namespace in a using directive; nothing of it is called.
	internal static class NamespaceAnchor { }
}

namespace Altova
{
	/// <summary>Base of every generated element wrapper: holds the wrapped DOM node.</summary>
	public abstract class Node
	{
		public enum NodeType { Attribute, Element }

		protected XmlNode domNode;

		/// <summary>A new, unattached element in a document of its own; it gets its name when appended.</summary>
		protected Node()
		{
			XmlDocument doc = new XmlDocument();
			domNode = doc.CreateElement("Dummy");
			doc.AppendChild(domNode);
		}

		/// <summary>Wraps the document's root element, the node the callers load to get a copy of.</summary>
		protected Node(XmlDocument doc) { domNode = (XmlNode)doc.DocumentElement ?? doc; }
		protected Node(XmlNode node) { domNode = node; }
		protected Node(Node node) { domNode = node.domNode; }

		public XmlNode getDOMNode() { return domNode; }

		public virtual void AdjustPrefix() { }

		XmlDocument OwnerDoc
		{
			get { return domNode as XmlDocument ?? domNode.OwnerDocument; }
		}

		static bool Matches(XmlNode n, string nsURI, string name)
		{
			return n.LocalName == name && n.NamespaceURI == (nsURI ?? "");
		}

		/// <summary>Gives a qualified node the prefix declared for its namespace, an unqualified one none.</summary>
		public static void InternalAdjustPrefix(XmlNode node, bool qualified)
		{
			if (node == null || string.IsNullOrEmpty(node.NamespaceURI))
				return;
			if (!qualified) { node.Prefix = ""; return; }
			XmlNode scope = node is XmlAttribute ? ((XmlAttribute)node).OwnerElement : node.ParentNode;
			string prefix = scope == null ? null : scope.GetPrefixOfNamespace(node.NamespaceURI);
			if (prefix != null)
				node.Prefix = prefix;
		}

		public static string GetDomNodeValue(XmlNode node)
		{
			if (node == null) return null;
			return node is XmlAttribute ? node.Value : node.InnerText;
		}

		public static void SetDomNodeValue(XmlNode node, string value)
		{
			if (node is XmlAttribute) node.Value = value;
			else node.InnerText = value;
		}

		XmlElement Element { get { return domNode as XmlElement; } }

		public int DomChildCount(NodeType type, string nsURI, string name)
		{
			if (type == NodeType.Attribute)
				return Element != null && Element.HasAttribute(name, nsURI ?? "") ? 1 : 0;
			int count = 0;
			foreach (XmlNode n in domNode.ChildNodes)
				if (n.NodeType == XmlNodeType.Element && Matches(n, nsURI, name))
					count++;
			return count;
		}

		public bool HasDomChild(NodeType type, string nsURI, string name)
		{
			return DomChildCount(type, nsURI, name) > 0;
		}

		/// <summary>The index-th matching child; an index past the last one throws.</summary>
		public XmlNode GetDomChildAt(NodeType type, string nsURI, string name, int index)
		{
			XmlNode found = FindChild(type, nsURI, name, index);
			if (found == null)
				throw new IndexOutOfRangeException("No " + name + " at index " + index);
			return found;
		}

		XmlNode FindChild(NodeType type, string nsURI, string name, int index)
		{
			if (type == NodeType.Attribute)
				return index == 0 && Element != null ? Element.GetAttributeNode(name, nsURI ?? "") : null;
			int i = 0;
			foreach (XmlNode n in domNode.ChildNodes)
				if (n.NodeType == XmlNodeType.Element && Matches(n, nsURI, name) && i++ == index)
					return n;
			return null;
		}

		public void RemoveDomChildAt(NodeType type, string nsURI, string name, int index)
		{
			XmlNode n = GetDomChildAt(type, nsURI, name, index);
			if (type == NodeType.Attribute) Element.RemoveAttributeNode((XmlAttribute)n);
			else domNode.RemoveChild(n);
		}

		XmlElement NewElement(string nsURI, string name)
		{
			return OwnerDoc.CreateElement(name, nsURI ?? "");
		}

		public XmlNode AppendDomChild(NodeType type, string nsURI, string name, string value)
		{
			if (type == NodeType.Attribute)
			{
				XmlAttribute a = OwnerDoc.CreateAttribute(name, nsURI ?? "");
				a.Value = value;
				Element.SetAttributeNode(a);
				return a;
			}
			XmlElement e = NewElement(nsURI, name);
			if (value != null) e.InnerText = value;
			return domNode.AppendChild(e);
		}

		public XmlNode InsertDomChildAt(NodeType type, string nsURI, string name, int index, string value)
		{
			XmlNode at = type == NodeType.Element ? FindChild(type, nsURI, name, index) : null;
			if (at == null)
				return AppendDomChild(type, nsURI, name, value);
			XmlElement e = NewElement(nsURI, name);
			if (value != null) e.InnerText = value;
			return domNode.InsertBefore(e, at);
		}

		public XmlNode ReplaceDomChildAt(NodeType type, string nsURI, string name, int index, string value)
		{
			XmlNode old = GetDomChildAt(type, nsURI, name, index);
			if (type == NodeType.Attribute)
			{
				old.Value = value;
				return old;
			}
			XmlElement e = NewElement(nsURI, name);
			if (value != null) e.InnerText = value;
			return domNode.ReplaceChild(e, old);
		}

		/// <summary>
		/// Builds, in this node's document, an element named name holding a copy of the child's
		/// attributes and content, and re-points the child wrapper at it.
		/// </summary>
		XmlElement Adopt(string nsURI, string name, Node child)
		{
			XmlElement e = NewElement(nsURI, name);
			XmlNode src = child.domNode;
			if (src.Attributes != null)
				foreach (XmlAttribute a in src.Attributes)
					e.Attributes.Append((XmlAttribute)OwnerDoc.ImportNode(a, true));
			foreach (XmlNode n in src.ChildNodes)
				e.AppendChild(OwnerDoc.ImportNode(n, true));
			child.domNode = e;
			return e;
		}

		public XmlNode AppendDomElement(string nsURI, string name, Node child)
		{
			return domNode.AppendChild(Adopt(nsURI, name, child));
		}

		public XmlNode InsertDomElementAt(string nsURI, string name, int index, Node child)
		{
			XmlNode at = FindChild(NodeType.Element, nsURI, name, index);
			if (at == null)
				return AppendDomElement(nsURI, name, child);
			return domNode.InsertBefore(Adopt(nsURI, name, child), at);
		}

		public XmlNode ReplaceDomElementAt(string nsURI, string name, int index, Node child)
		{
			XmlNode old = GetDomChildAt(NodeType.Element, nsURI, name, index);
			XmlElement e = Adopt(nsURI, name, child);
			domNode.ReplaceChild(e, old);
			return e;
		}
	}

	/// <summary>Base of the generated document class; declares the schema's namespaces on a root node.</summary>
	public abstract class Document
	{
		protected Document() { }

		protected virtual void DeclareNamespaces(Node node) { }
	}
}
