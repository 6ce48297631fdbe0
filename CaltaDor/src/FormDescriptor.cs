/*
 * Wraps an XML node as a FormDescriptor and gives typed access to its four attributes: FormCode,
 * FormRef and FormTitle as SchemaString, and HowMany as SchemaLong. Each attribute has the same
 * accessor set: schema bounds, count, presence test, indexed read, remove, append, insert and
 * replace. Every accessor hands off to an inherited Node helper, keyed by the attribute node type
 * and the attribute's name. Reads wrap the node's text value in the schema type. Writes pass the
 * value's ToString text. AdjustPrefix walks all four names in turn.
 */
using System;
using Altova;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class FormDescriptor : Node
	{
		#region Constructors
        /// <summary>
        /// Each constructor passes its argument to the matching base constructor, so the wrapper
        /// can start from nothing, a whole XmlDocument, an XmlNode or another Altova.Node.
        /// </summary>
        public FormDescriptor() : base() {}
		public FormDescriptor(System.Xml.XmlDocument doc) : base(doc) {}
		public FormDescriptor(System.Xml.XmlNode node) : base(node) {}
		public FormDescriptor(Altova.Node node) : base(node) {}
		#endregion // Constructors

		#region Child node accessors
		/// <summary>
		/// Runs one loop per attribute name, in the order FormCode, FormRef, FormTitle, HowMany,
		/// and passes every matching node to InternalAdjustPrefix with false. A name with a count
		/// of zero skips its loop.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;
			
			// The count is read again for each name, because each loop's bound belongs only to its
			// own attribute.
			nCount = DomChildCount(NodeType.Attribute, "", "FormCode");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Attribute, "", "FormCode", i);
				InternalAdjustPrefix(node, false);
			}
			
			nCount = DomChildCount(NodeType.Attribute, "", "FormRef");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Attribute, "", "FormRef", i);
				InternalAdjustPrefix(node, false);
			}
			
			nCount = DomChildCount(NodeType.Attribute, "", "FormTitle");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Attribute, "", "FormTitle", i);
				InternalAdjustPrefix(node, false);
			}
			
			nCount = DomChildCount(NodeType.Attribute, "", "HowMany");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Attribute, "", "HowMany", i);
				InternalAdjustPrefix(node, false);
			}
		}
		
		// Schema definition of /FormDescriptor/FormCode is an attribute
		public int GetFormCodeMinCount()
		{
			// The bounds are fixed constants, 0 and 1. The accessors below never consult them, so
			// a caller that needs the schema limit must compare GetFormCodeCount with
			// GetFormCodeMaxCount itself.
			return 0;
		}
		
		public int GetFormCodeMaxCount()
		{
			return 1;
		}
		
		public int GetFormCodeCount()
		{
			return DomChildCount(NodeType.Attribute, "", "FormCode");
		}
		
		public bool HasFormCode()
		{
			return HasDomChild(NodeType.Attribute, "", "FormCode");
		}
		
		public SchemaString GetFormCodeAt(int index)
		{
			// Fetches the attribute node at the given index, reads its text and wraps that text in
			// a SchemaString.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "FormCode", index)));
		}
		
		public SchemaString GetFormCode()
		{
			// Reads only the first occurrence, at index 0.
			return GetFormCodeAt(0);
		}
		
		public void RemoveFormCodeAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "FormCode", index);
		}
		
		public void RemoveFormCode()
		{
			// Deletes index 0 on each pass until HasFormCode reports none. The loop ends with no
			// FormCode left whatever the starting count, and does nothing when none is present.
			while (HasFormCode())
				RemoveFormCodeAt(0);
		}
		
		public void AddFormCode(SchemaString newValue)
		{
			// Only the string form of the value is stored, so reading it back gives a SchemaString
			// built from that text.
			AppendDomChild(NodeType.Attribute, "", "FormCode", newValue.ToString());
		}
		
		public void InsertFormCodeAt(SchemaString newValue, int index)
		{
			// The index says where among the existing FormCode attributes the new one goes, while
			// Replace overwrites the one already at that index.
			InsertDomChildAt(NodeType.Attribute, "", "FormCode", index, newValue.ToString());
		}
		
		public void ReplaceFormCodeAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "FormCode", index, newValue.ToString());
		}
		
		// Schema definition of /FormDescriptor/FormRef is an attribute
		public int GetFormRefMinCount()
		{
			return 0;
		}
		
		public int GetFormRefMaxCount()
		{
			return 1;
		}
		
		public int GetFormRefCount()
		{
			return DomChildCount(NodeType.Attribute, "", "FormRef");
		}
		
		public bool HasFormRef()
		{
			return HasDomChild(NodeType.Attribute, "", "FormRef");
		}
		
		public SchemaString GetFormRefAt(int index)
		{
			// Follows the same read path as FormCode: the node at the index is read as text and
			// then wrapped.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "FormRef", index)));
		}
		
		public SchemaString GetFormRef()
		{
			return GetFormRefAt(0);
		}
		
		public void RemoveFormRefAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "FormRef", index);
		}
		
		public void RemoveFormRef()
		{
			// Uses the same index-0 removal loop, so FormRef ends absent.
			while (HasFormRef())
				RemoveFormRefAt(0);
		}
		
		public void AddFormRef(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "FormRef", newValue.ToString());
		}
		
		public void InsertFormRefAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "FormRef", index, newValue.ToString());
		}
		
		public void ReplaceFormRefAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "FormRef", index, newValue.ToString());
		}
		
		// Schema definition of /FormDescriptor/FormTitle is an attribute
		public int GetFormTitleMinCount()
		{
			return 0;
		}
		
		public int GetFormTitleMaxCount()
		{
			return 1;
		}
		
		public int GetFormTitleCount()
		{
			return DomChildCount(NodeType.Attribute, "", "FormTitle");
		}
		
		public bool HasFormTitle()
		{
			return HasDomChild(NodeType.Attribute, "", "FormTitle");
		}
		
		public SchemaString GetFormTitleAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "FormTitle", index)));
		}
		
		public SchemaString GetFormTitle()
		{
			return GetFormTitleAt(0);
		}
		
		public void RemoveFormTitleAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "FormTitle", index);
		}
		
		public void RemoveFormTitle()
		{
			// Uses the same loop, clearing every FormTitle.
			while (HasFormTitle())
				RemoveFormTitleAt(0);
		}
		
		public void AddFormTitle(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "FormTitle", newValue.ToString());
		}
		
		public void InsertFormTitleAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "FormTitle", index, newValue.ToString());
		}
		
		public void ReplaceFormTitleAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "FormTitle", index, newValue.ToString());
		}
		
		// Schema definition of /FormDescriptor/HowMany is an attribute
		public int GetHowManyMinCount()
		{
			return 0;
		}
		
		public int GetHowManyMaxCount()
		{
			return 1;
		}
		
		public int GetHowManyCount()
		{
			return DomChildCount(NodeType.Attribute, "", "HowMany");
		}
		
		public bool HasHowMany()
		{
			return HasDomChild(NodeType.Attribute, "", "HowMany");
		}
		
		public SchemaLong GetHowManyAt(int index)
		{
			// Unlike the three string attributes, HowMany's text is handed to the SchemaLong
			// constructor, so the conversion to a number happens inside SchemaLong.
			return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "HowMany", index)));
		}
		
		public SchemaLong GetHowMany()
		{
			return GetHowManyAt(0);
		}
		
		public void RemoveHowManyAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "HowMany", index);
		}
		
		public void RemoveHowMany()
		{
			// Uses the same index-0 loop, removing every HowMany.
			while (HasHowMany())
				RemoveHowManyAt(0);
		}
		
		public void AddHowMany(SchemaLong newValue)
		{
			// The number is written as the text returned by SchemaLong.ToString, and GetHowMany
			// later turns that text back into a number.
			AppendDomChild(NodeType.Attribute, "", "HowMany", newValue.ToString());
		}
		
		public void InsertHowManyAt(SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "HowMany", index, newValue.ToString());
		}
		
		public void ReplaceHowManyAt(SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "HowMany", index, newValue.ToString());
		}
		#endregion // Child node accessors
	}
}
