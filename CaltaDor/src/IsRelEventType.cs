/*
 * Typed wrapper over an XML node whose own text is a SchemaBoolean and which may hold one
 * "description" attribute as a SchemaString. The description methods send an empty namespace and
 * the literal name "description" to the inherited Node helpers, while the value methods use the
 * inherited domNode field.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova;
	using Altova.Xml;
	using Altova.Types;
	
	public class IsRelEventType : Node
	{
		#region Constructors
		
		public IsRelEventType() : base()
		{
		}
		
		public IsRelEventType(XmlDocument doc) : base(doc)
		{
		}
		
		public IsRelEventType(XmlNode node) : base(node)
		{
		}

		public IsRelEventType(Node node) : base(node)
		{
		}
		#endregion // Constructors
		
		
		#region Value methods
		
		public Altova.Types.SchemaBoolean GetValue()
		{
			// Parses only the node's own text; the description attribute plays no part in this
			// value.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(domNode));
		}
		
		public void setValue(Altova.Types.SchemaBoolean newValue)
		{
			// Replaces the node's text with the string form of newValue.
			SetDomNodeValue(domNode, newValue.ToString());
		}
		
		#endregion // Value methods
		
		public override void AdjustPrefix()
		{
			int nCount;
			
			nCount = DomChildCount(NodeType.Attribute, "", "description");
			for (int i = 0; i < nCount; ++i)
			{
				// Hides the inherited domNode field inside the loop; each attribute is passed to
				// InternalAdjustPrefix with false, the flag used for attributes.
				XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "description", i);
				InternalAdjustPrefix(domNode, false);
			}
			
		}
		
		/// <summary>
		/// The attribute is optional (0) and single (1) by these constants, which no method here
		/// checks.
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
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "description", index)));
		}
		
		public Altova.Types.SchemaString Getdescription()
		{
			// Index 0 is the only slot the maximum of 1 permits.
			return GetdescriptionAt(0);
		}
		
		public void RemovedescriptionAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "description", index);
		}
		
		public void Removedescription()
		{
			// Deletes index 0 until Hasdescription is false; on a node without the attribute
			// nothing is removed.
			while (Hasdescription())
				RemovedescriptionAt(0);
		}
		
		public void Adddescription(Altova.Types.SchemaString newValue)
		{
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
