/*
 * Wraps one XML node whose own text is a SchemaBoolean and which may carry one optional
 * FileLocation attribute handled as a SchemaString. The value methods act on the inherited domNode
 * directly, while every FileLocation method passes an empty namespace and the literal name
 * "FileLocation" to the inherited Node helpers, so counting, reading and editing all address the
 * same attribute set.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova;
	using Altova.Xml;
	using Altova.Types;
	
	public class IsCustomLogoType : Node
	{
		#region Constructors
		
		public IsCustomLogoType() : base()
		{
		}
		
		public IsCustomLogoType(XmlDocument doc) : base(doc)
		{
		}
		
		public IsCustomLogoType(XmlNode node) : base(node)
		{
		}

		public IsCustomLogoType(Node node) : base(node)
		{
		}
		#endregion // Constructors
		
		
		#region Value methods
		
		public Altova.Types.SchemaBoolean GetValue()
		{
			// Reads the text of the wrapped node itself, not of the attribute, and wraps it in a
			// SchemaBoolean.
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
			
			nCount = DomChildCount(NodeType.Attribute, "", "FileLocation");
			for (int i = 0; i < nCount; ++i)
			{
				// This local domNode hides the inherited field of the same name, so the loop
				// leaves the node used by GetValue and setValue unchanged.
				XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "FileLocation", i);
				InternalAdjustPrefix(domNode, false);
			}
			
		}
		
		/// <summary>
		/// Constant bounds: the attribute is optional (0) and single (1); no method in this class
		/// reads them.
		/// </summary>
		public int GetFileLocationMinCount()
		{
			return 0;
		}
		
		public int GetFileLocationMaxCount()
		{
			return 1;
		}
		
		public int GetFileLocationCount()
		{
			return DomChildCount(NodeType.Attribute, "", "FileLocation");
		}
		
		public bool HasFileLocation()
		{
			return HasDomChild(NodeType.Attribute, "", "FileLocation");
		}
		
		public Altova.Types.SchemaString GetFileLocationAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "FileLocation", index)));
		}
		
		public Altova.Types.SchemaString GetFileLocation()
		{
			return GetFileLocationAt(0);
		}
		
		public void RemoveFileLocationAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "FileLocation", index);
		}
		
		public void RemoveFileLocation()
		{
			// Deleting index 0 until HasFileLocation is false clears every match; with no
			// attribute present the loop body never runs.
			while (HasFileLocation())
				RemoveFileLocationAt(0);
		}
		
		public void AddFileLocation(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "FileLocation", newValue.ToString());
		}
		
		public void InsertFileLocationAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "FileLocation", index, newValue.ToString());
		}
		
		public void ReplaceFileLocationAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "FileLocation", index, newValue.ToString());
		}
		
	}
}
