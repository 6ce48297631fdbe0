/*
 * Wraps an XML element with its own text plus an optional child that is also named URLType. Both
 * are handled through Altova.Node DOM helpers. GetValue and setValue read and write the wrapped
 * node's text. The accessor methods locate URLType children by name with an empty namespace and
 * exchange their text as plain SchemaString values, with no extra validation.
 */
using Altova.Xml;

namespace CaltaDor
{
	public class URLType : Altova.Node
	{
		#region Forward constructors logic
		public URLType()
		{
		}
		
		public URLType( System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		
		public URLType( System.Xml.XmlNode node) : base(node) 
		{
		}
		
		public URLType( Altova.Node node) : base(node)
		{
		}
		
		#endregion // Constructors

		#region ValueOf / NodeValueOf
		public Altova.Types.SchemaString GetValue()
		{
		  // A new SchemaString is constructed from the node's current text on each call.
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
				// Only children named URLType are visited. They are counted once, then each is
				// adjusted with false.
				int count = DomChildCount(NodeType.Element, "", "URLType");
				for (int i = 0; i < count; ++i)
				{
					System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "URLType", i);
					InternalAdjustPrefix(curNode, false);
				}
			}
		}
		
		#endregion // AdjustPrefix

		#region URLType accessor methods

		public int GetURLTypeMinCount()
		{
			return 0;
		}
		
		public int GetURLTypeMaxCount()
		{
			// At most one child is reported as allowed. AddURLType and InsertURLTypeAt append
			// regardless, so callers check GetURLTypeCount themselves.
			return 1;
		}
		
		public int GetURLTypeCount()
		{
			return DomChildCount(NodeType.Element, ""/*No target namespace*/, "URLType");
		}

		public bool HasURLType()
		{
			return HasDomChild(NodeType.Element, ""/*No target namespace*/, "URLType");
		}

		public Altova.Types.SchemaString GetURLTypeAt(int index)
		{
			// Unlike the TEL and TZ accessors, the text is returned as a plain SchemaString, so no
			// type-specific Validate runs on read.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, ""/*No target namespace*/, "URLType", index)));
		}

		public Altova.Types.SchemaString GetURLType()
		{
			return GetURLTypeAt(0);
		}

		public void RemoveURLTypeAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, ""/*No target namespace*/, "URLType", index);
		}

		public void RemoveURLType()
		{
			// Repeatedly removing index 0 clears all URLType children, including any beyond the
			// one allowed.
			while (HasURLType())
				RemoveURLTypeAt(0);
		}

		public void AddURLType(Altova.Types.SchemaString newValue)
		{
			// The child element stores newValue.ToString() as its text.
			AppendDomChild(NodeType.Element, ""/*No target namespace*/, "URLType", newValue.ToString());
		}

		public void InsertURLTypeAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, ""/*No target namespace*/, "URLType", index, newValue.ToString());
		}

		public void ReplaceURLTypeAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, ""/*No target namespace*/, "URLType", index, newValue.ToString());
		}

		#endregion // URLType accessor methods
	} // URLType
}
