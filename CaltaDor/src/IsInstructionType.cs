/*
 * Gives typed access to an XML node whose text is a SchemaBoolean and which may have a single
 * optional "description" attribute kept as a SchemaString. Each description method passes an empty
 * namespace and the name "description" to the inherited Node helpers, and GetValue and setValue
 * use the inherited domNode field.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova;
	using Altova.Xml;
	using Altova.Types;
	
	public class IsInstructionType : Node
	{
		#region Constructors
		
		public IsInstructionType() : base()
		{
		}
		
		public IsInstructionType(XmlDocument doc) : base(doc)
		{
		}
		
		public IsInstructionType(XmlNode node) : base(node)
		{
		}

		public IsInstructionType(Node node) : base(node)
		{
		}
		#endregion // Constructors
		
		
		#region Value methods
		
		public Altova.Types.SchemaBoolean GetValue()
		{
			// Parses the node's own text into a SchemaBoolean, independent of any description
			// attribute.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(domNode));
		}
		
		public void setValue(Altova.Types.SchemaBoolean newValue)
		{
			// Writes the string form of newValue as the node's text.
			SetDomNodeValue(domNode, newValue.ToString());
		}
		
		#endregion // Value methods
		
		public override void AdjustPrefix()
		{
			int nCount;
			
			nCount = DomChildCount(NodeType.Attribute, "", "description");
			for (int i = 0; i < nCount; ++i)
			{
				// A local that hides the inherited domNode field; only the attribute is passed on,
				// with false as the flag used for attributes.
				XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "description", i);
				InternalAdjustPrefix(domNode, false);
			}
			
		}
		
		/// <summary>
		/// Returns the constant lower bound 0, so a node without the attribute is still valid by
		/// these counts; the upper bound below is 1.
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
			// Reads index 0, the only slot the maximum of 1 allows.
			return GetdescriptionAt(0);
		}
		
		public void RemovedescriptionAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "description", index);
		}
		
		public void Removedescription()
		{
			// Removes at index 0 until Hasdescription is false, so an absent attribute leads to no
			// removal call.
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
