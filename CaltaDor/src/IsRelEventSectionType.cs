/*
 * Wraps an XML node carrying a SchemaBoolean as its text and an optional "description" attribute
 * as a SchemaString. GetValue and setValue use the inherited domNode, and every description method
 * passes an empty namespace and the name "description" to the inherited Node helpers, so they all
 * address one attribute set.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova;
	using Altova.Xml;
	using Altova.Types;
	
	public class IsRelEventSectionType : Node
	{
		#region Constructors
		
		public IsRelEventSectionType() : base()
		{
		}
		
		public IsRelEventSectionType(XmlDocument doc) : base(doc)
		{
		}
		
		public IsRelEventSectionType(XmlNode node) : base(node)
		{
		}

		public IsRelEventSectionType(Node node) : base(node)
		{
		}
		#endregion // Constructors
		
		
		#region Value methods
		
		public Altova.Types.SchemaBoolean GetValue()
		{
			// The boolean comes from the node's own text, not from the description attribute.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(domNode));
		}
		
		public void setValue(Altova.Types.SchemaBoolean newValue)
		{
			SetDomNodeValue(domNode, newValue.ToString());
		}
		
		#endregion // Value methods
		
		public override void AdjustPrefix()
		{
			int nCount;
			
			// Takes the count once before the loop, then adjusts each description attribute by
			// index with the attribute flag false.
			nCount = DomChildCount(NodeType.Attribute, "", "description");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "description", i);
				InternalAdjustPrefix(domNode, false);
			}
			
		}
		
		/// <summary>
		/// Lower bound 0 and upper bound 1 are fixed constants; nothing in this class reads them
		/// before editing.
		/// </summary>
		public int GetdescriptionMinCount()
		{
			return 0;
		}
		
		public int GetdescriptionMaxCount()
		{
			return 1;
		}
		
		public int GetdescriptionCount()
		{
			return DomChildCount(NodeType.Attribute, "", "description");
		}
		
		public bool Hasdescription()
		{
			return HasDomChild(NodeType.Attribute, "", "description");
		}
		
		public Altova.Types.SchemaString GetdescriptionAt(int index)
		{
			// Resolves the attribute at index and wraps its value in a SchemaString;
			// Getdescription uses index 0.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "description", index)));
		}
		
		public Altova.Types.SchemaString Getdescription()
		{
			return GetdescriptionAt(0);
		}
		
		public void RemovedescriptionAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "description", index);
		}
		
		public void Removedescription()
		{
			// Removing at index 0 on each pass keeps the index within range until Hasdescription
			// turns false.
			while (Hasdescription())
				RemovedescriptionAt(0);
		}
		
		public void Adddescription(Altova.Types.SchemaString newValue)
		{
			// The attribute text is newValue.ToString(), which is the form GetdescriptionAt reads
			// back.
			AppendDomChild(NodeType.Attribute, "", "description", newValue.ToString());
		}
		
		public void InsertdescriptionAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "description", index, newValue.ToString());
		}
		
		public void ReplacedescriptionAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "description", index, newValue.ToString());
		}
		
	}
}
