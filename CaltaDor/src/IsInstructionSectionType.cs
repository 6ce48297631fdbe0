/*
 * Wraps an XML node holding a SchemaBoolean as its text, plus an optional "description" attribute
 * read and written as a SchemaString. GetValue and setValue work on the inherited domNode, while
 * each description method hands an empty namespace and the name "description" to the inherited
 * Node helpers.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova;
	using Altova.Xml;
	using Altova.Types;
	
	public class IsInstructionSectionType : Node
	{
		#region Constructors
		
		public IsInstructionSectionType() : base()
		{
		}
		
		public IsInstructionSectionType(XmlDocument doc) : base(doc)
		{
		}
		
		public IsInstructionSectionType(XmlNode node) : base(node)
		{
		}

		public IsInstructionSectionType(Node node) : base(node)
		{
		}
		#endregion // Constructors
		
		
		#region Value methods
		
		public Altova.Types.SchemaBoolean GetValue()
		{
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
			
			// Counts the description attributes first, then visits each by index and passes it to
			// InternalAdjustPrefix with false, the flag these attribute-only classes use where
			// IssuedToType passes true for elements.
			nCount = DomChildCount(NodeType.Attribute, "", "description");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "description", i);
				InternalAdjustPrefix(domNode, false);
			}
			
		}
		
		/// <summary>
		/// Min 0 and max 1 mark the attribute as optional and single; these are constants that
		/// nothing in this class checks.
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
			// Finds the attribute at index and wraps its string value in a SchemaString;
			// Getdescription is this call with index 0.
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
			// Always removing index 0 keeps the index within range on every pass; the loop ends
			// once Hasdescription reports false.
			while (Hasdescription())
				RemovedescriptionAt(0);
		}
		
		public void Adddescription(Altova.Types.SchemaString newValue)
		{
			// Stores newValue.ToString() as the attribute text, the same form that
			// GetdescriptionAt reads back.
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
