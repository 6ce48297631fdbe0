/*
 * Wraps an XML node whose text is a SchemaBoolean and which can carry one optional PartRef
 * attribute as a SchemaString. The PartRef methods all send an empty namespace and the name
 * "PartRef" to the inherited Node helpers, and AdjustPrefix visits that same attribute set.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova;
	using Altova.Xml;
	using Altova.Types;
	
	public class IsPartType : Node
	{
		#region Constructors
		
		public IsPartType() : base()
		{
		}
		
		public IsPartType(XmlDocument doc) : base(doc)
		{
		}
		
		public IsPartType(XmlNode node) : base(node)
		{
		}

		public IsPartType(Node node) : base(node)
		{
		}
		#endregion // Constructors
		
		
		#region Value methods
		
		public Altova.Types.SchemaBoolean GetValue()
		{
			// Converts the wrapped node's own text, not the PartRef attribute, to a SchemaBoolean.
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
			
			nCount = DomChildCount(NodeType.Attribute, "", "PartRef");
			for (int i = 0; i < nCount; ++i)
			{
				// Hides the inherited domNode field within the loop body, so the field read by
				// GetValue is not reassigned.
				XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "PartRef", i);
				InternalAdjustPrefix(domNode, false);
			}
			
		}
		
		/// <summary>
		/// Constant bounds 0 and 1: PartRef may be absent or present once; none of the editing
		/// methods consults them.
		/// </summary>
		public int GetPartRefMinCount()
		{
			return 0;
		}
		
		public int GetPartRefMaxCount()
		{
			return 1;
		}
		
		public int GetPartRefCount()
		{
			return DomChildCount(NodeType.Attribute, "", "PartRef");
		}
		
		public bool HasPartRef()
		{
			return HasDomChild(NodeType.Attribute, "", "PartRef");
		}
		
		public Altova.Types.SchemaString GetPartRefAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "PartRef", index)));
		}
		
		public Altova.Types.SchemaString GetPartRef()
		{
			// GetPartRef is GetPartRefAt with index 0.
			return GetPartRefAt(0);
		}
		
		public void RemovePartRefAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "PartRef", index);
		}
		
		public void RemovePartRef()
		{
			// Repeats removal at index 0 while HasPartRef is true, leaving no PartRef attribute;
			// on none it does nothing.
			while (HasPartRef())
				RemovePartRefAt(0);
		}
		
		public void AddPartRef(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "PartRef", newValue.ToString());
		}
		
		public void InsertPartRefAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "PartRef", index, newValue.ToString());
		}
		
		public void ReplacePartRefAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "PartRef", index, newValue.ToString());
		}
		
	}
}
