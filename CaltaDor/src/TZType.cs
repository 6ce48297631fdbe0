/*
 * Wraps an XML element whose own text and optional TzTYPE child are reached through the
 * Altova.Node DOM helpers. GetValue and setValue use the wrapped node's text. The TzTYPE methods
 * match children by element name with an empty namespace and turn their text into TzTYPEType
 * values, or those values back into text.
 */
using Altova.Xml;

namespace CaltaDor
{
	public class TZType : Altova.Node
	{
		#region Forward constructors logic
		public TZType()
		{
		}
		
		public TZType( System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		
		public TZType( System.Xml.XmlNode node) : base(node) 
		{
		}
		
		public TZType( Altova.Node node) : base(node)
		{
		}
		
		#endregion // Constructors

		#region ValueOf / NodeValueOf
		public Altova.Types.SchemaString GetValue()
		{
		  // A fresh SchemaString is made from the node's text each time this is called.
		  return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(domNode));
		}
		
		public void setValue(Altova.Types.SchemaString newValue)
		{
		  Altova.Node.SetDomNodeValue(domNode, newValue.ToString());
		}
		
		#endregion // ValueOf / NodeValueOf

		#region AdjustPrefix
		public override void AdjustPrefix()
		{
			{
				// The TzTYPE children are counted before the loop and each one is adjusted with
				// false.
				int count = DomChildCount(NodeType.Element, "", "TzTYPE");
				for (int i = 0; i < count; ++i)
				{
					System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "TzTYPE", i);
					InternalAdjustPrefix(curNode, false);
				}
			}
		}
		
		#endregion // AdjustPrefix

		#region TzTYPE accessor methods

		public int GetTzTYPEMinCount()
		{
			return 0;
		}
		
		public int GetTzTYPEMaxCount()
		{
			// The limits are reported but never enforced here. AddTzTYPE appends even when one
			// TzTYPE already exists.
			return 1;
		}
		
		public int GetTzTYPECount()
		{
			return DomChildCount(NodeType.Element, ""/*No target namespace*/, "TzTYPE");
		}

		public bool HasTzTYPE()
		{
			return HasDomChild(NodeType.Element, ""/*No target namespace*/, "TzTYPE");
		}

		public TzTYPEType GetTzTYPEAt(int index)
		{
			// The index is among TzTYPE children only. The resulting text goes through the
			// TzTYPEType constructor, which calls Validate.
			return new TzTYPEType(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, ""/*No target namespace*/, "TzTYPE", index)));
		}

		public TzTYPEType GetTzTYPE()
		{
			return GetTzTYPEAt(0);
		}

		public void RemoveTzTYPEAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, ""/*No target namespace*/, "TzTYPE", index);
		}

		public void RemoveTzTYPE()
		{
			// Removing at 0 repeatedly clears every TzTYPE child, duplicates included.
			while (HasTzTYPE())
				RemoveTzTYPEAt(0);
		}

		public void AddTzTYPE(TzTYPEType newValue)
		{
			// The value is stored as its ToString() text in a new TzTYPE element.
			AppendDomChild(NodeType.Element, ""/*No target namespace*/, "TzTYPE", newValue.ToString());
		}

		public void InsertTzTYPEAt(TzTYPEType newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, ""/*No target namespace*/, "TzTYPE", index, newValue.ToString());
		}

		public void ReplaceTzTYPEAt(TzTYPEType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, ""/*No target namespace*/, "TzTYPE", index, newValue.ToString());
		}

		#endregion // TzTYPE accessor methods
	} // TZType
}
