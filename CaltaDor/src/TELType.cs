/*
 * Wraps an XML element and gives typed access to its own text and to an optional TelTYPE child,
 * using the DOM helpers of Altova.Node. GetValue and setValue work on the wrapped node itself. The
 * TelTYPE methods find children by element name with an empty namespace and convert between their
 * text and TelTYPEType.
 */
using Altova.Xml;

namespace CaltaDor
{
	public class TELType : Altova.Node
	{
		#region Forward constructors logic
		public TELType()
		{
		}
		
		public TELType( System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		
		public TELType( System.Xml.XmlNode node) : base(node) 
		{
		}
		
		public TELType( Altova.Node node) : base(node)
		{
		}
		
		#endregion // Constructors

		#region ValueOf / NodeValueOf
		public Altova.Types.SchemaString GetValue()
		{
		  // Builds a new SchemaString from the wrapped node's text on every call.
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
				// The count is taken once before the loop, and each TelTYPE child is passed with
				// false.
				int count = DomChildCount(NodeType.Element, "", "TelTYPE");
				for (int i = 0; i < count; ++i)
				{
					System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "TelTYPE", i);
					InternalAdjustPrefix(curNode, false);
				}
			}
		}
		
		#endregion // AdjustPrefix

		#region TelTYPE accessor methods

		public int GetTelTYPEMinCount()
		{
			return 0;
		}
		
		public int GetTelTYPEMaxCount()
		{
			// The 0..1 range is only reported. The add and insert methods below do not read it, so
			// a caller must check GetTelTYPECount to keep at most one.
			return 1;
		}
		
		public int GetTelTYPECount()
		{
			return DomChildCount(NodeType.Element, ""/*No target namespace*/, "TelTYPE");
		}

		public bool HasTelTYPE()
		{
			return HasDomChild(NodeType.Element, ""/*No target namespace*/, "TelTYPE");
		}

		public TelTYPEType GetTelTYPEAt(int index)
		{
			// The index counts only TelTYPE children. The text read is wrapped in TelTYPEType,
			// whose constructor runs Validate.
			return new TelTYPEType(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, ""/*No target namespace*/, "TelTYPE", index)));
		}

		public TelTYPEType GetTelTYPE()
		{
			return GetTelTYPEAt(0);
		}

		public void RemoveTelTYPEAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, ""/*No target namespace*/, "TelTYPE", index);
		}

		public void RemoveTelTYPE()
		{
			// Index 0 is removed until HasTelTYPE is false, so duplicates are cleared as well.
			while (HasTelTYPE())
				RemoveTelTYPEAt(0);
		}

		public void AddTelTYPE(TelTYPEType newValue)
		{
			// Only newValue.ToString() is written, as the text of the new element.
			AppendDomChild(NodeType.Element, ""/*No target namespace*/, "TelTYPE", newValue.ToString());
		}

		public void InsertTelTYPEAt(TelTYPEType newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, ""/*No target namespace*/, "TelTYPE", index, newValue.ToString());
		}

		public void ReplaceTelTYPEAt(TelTYPEType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, ""/*No target namespace*/, "TelTYPE", index, newValue.ToString());
		}

		#endregion // TelTYPE accessor methods
	} // TELType
}
