/*
 * Wraps an XML element whose own text is the main value, with two optional attributes, EmailTYPE
 * and OTHERTYPE, beside it. GetValue and setValue read and write that text on the wrapped node
 * through the static Node helpers. The attribute accessors read text into EmailTYPEType or
 * SchemaString and write back each value's ToString. AdjustPrefix visits only the two attributes.
 */
using System;
using System.Xml;
using Altova;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class EMAILType : Node
	{
		public EMAILType() : base()
		{
		}

		public EMAILType(XmlDocument doc) : base(doc)
		{
		}

		public EMAILType(XmlNode node) : base(node)
		{
		}

		public EMAILType(Node node) : base(node)
		{
		}

		public SchemaString GetValue()
		{
			// Reads the text of the wrapped node itself (domNode, held by the Node base), not of
			// any child, and returns it as a new SchemaString.
			return new SchemaString(Node.GetDomNodeValue(domNode));
		}

		public void setValue(SchemaString newValue)
		{
			// Replaces the node's text with newValue.ToString(), so a null newValue throws before
			// anything changes.
			Node.SetDomNodeValue(domNode, newValue.ToString());
		}

		public override void AdjustPrefix()
		{
			int nCount;

			// Both attributes go to InternalAdjustPrefix with false, and the element's own text
			// needs no visit here.
			nCount = DomChildCount(NodeType.Attribute, "", "EmailTYPE");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "EmailTYPE", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "OTHERTYPE");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "OTHERTYPE", i), false);
		}

		// EmailTYPE accessor methods
		public int GetEmailTYPEMinCount()
		{
			// Minimum 0 and maximum 1 mean EmailTYPE is optional and single.
			return 0;
		}

		public int GetEmailTYPEMaxCount()
		{
			return 1;
		}

		public int GetEmailTYPECount()
		{
			return DomChildCount(NodeType.Attribute, "", "EmailTYPE");
		}

		public bool HasEmailTYPE()
		{
			return HasDomChild(NodeType.Attribute, "", "EmailTYPE");
		}

		public EmailTYPEType GetEmailTYPEAt(int index)
		{
			// Builds an EmailTYPEType from the attribute text, so its constructor's Validate runs
			// on every read.
			return new EmailTYPEType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "EmailTYPE", index)));
		}

		public EmailTYPEType GetEmailTYPE()
		{
			return GetEmailTYPEAt(0);
		}

		public void RemoveEmailTYPEAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "EmailTYPE", index);
		}

		public void RemoveEmailTYPE()
		{
			// Clears the attribute by removing index 0 until HasEmailTYPE is false.
			while (HasEmailTYPE())
				RemoveEmailTYPEAt(0);
		}

		public void AddEmailTYPE(EmailTYPEType newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "EmailTYPE", newValue.ToString());
		}

		public void InsertEmailTYPEAt(EmailTYPEType newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "EmailTYPE", index, newValue.ToString());
		}

		public void ReplaceEmailTYPEAt(EmailTYPEType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "EmailTYPE", index, newValue.ToString());
		}

		// OTHERTYPE accessor methods
		public int GetOTHERTYPEMinCount()
		{
			return 0;
		}

		public int GetOTHERTYPEMaxCount()
		{
			return 1;
		}

		public int GetOTHERTYPECount()
		{
			return DomChildCount(NodeType.Attribute, "", "OTHERTYPE");
		}

		public bool HasOTHERTYPE()
		{
			return HasDomChild(NodeType.Attribute, "", "OTHERTYPE");
		}

		public SchemaString GetOTHERTYPEAt(int index)
		{
			// OTHERTYPE is read as a plain SchemaString with no extra validation step.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "OTHERTYPE", index)));
		}

		public SchemaString GetOTHERTYPE()
		{
			return GetOTHERTYPEAt(0);
		}

		public void RemoveOTHERTYPEAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "OTHERTYPE", index);
		}

		public void RemoveOTHERTYPE()
		{
			while (HasOTHERTYPE())
				RemoveOTHERTYPEAt(0);
		}

		public void AddOTHERTYPE(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "OTHERTYPE", newValue.ToString());
		}

		public void InsertOTHERTYPEAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "OTHERTYPE", index, newValue.ToString());
		}

		public void ReplaceOTHERTYPEAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "OTHERTYPE", index, newValue.ToString());
		}
	}
}
