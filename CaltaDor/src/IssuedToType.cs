/*
 * Wraps an XML node that has three child elements: Company as a nested ContactType, HowMany as a
 * SchemaLong and IsSend as a SchemaBoolean. Each child has its own group of count, read, remove,
 * add, insert and replace methods, all passing an empty namespace and the element name to the
 * inherited Node helpers. Company is added and replaced as a node through the DomElement helpers,
 * while HowMany and IsSend are written as text from ToString. AdjustPrefix goes through all three
 * element names in turn and descends into each Company.
 */
namespace CaltaDor
{
	using System.Xml;
	using Altova;
	using Altova.Xml;
	using Altova.Types;
	
	public class IssuedToType : Node
	{
		#region Constructors
		
		public IssuedToType() : base()
		{
		}
		
		public IssuedToType(XmlDocument doc) : base(doc)
		{
		}
		
		public IssuedToType(XmlNode node) : base(node)
		{
		}

		public IssuedToType(Node node) : base(node)
		{
		}
		#endregion // Constructors
		
		
		public override void AdjustPrefix()
		{
			int nCount;
			
			nCount = DomChildCount(NodeType.Element, "", "Company");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Company", i);
				// Elements are passed with true, where the attribute-only classes pass false.
				InternalAdjustPrefix(domNode, true);
				// Company is the only child with its own structure, so after the element itself is
				// adjusted its subtree is handled by wrapping it in a ContactType and calling that
				// class's AdjustPrefix.
				new ContactType(domNode).AdjustPrefix();
			}
			
			nCount = DomChildCount(NodeType.Element, "", "HowMany");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "HowMany", i);
				// HowMany holds only text, so the element alone is adjusted and there is no nested
				// call.
				InternalAdjustPrefix(domNode, true);
			}
			
			nCount = DomChildCount(NodeType.Element, "", "IsSend");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IsSend", i);
				InternalAdjustPrefix(domNode, true);
			}
			
		}
		
		/// <summary>
		/// All three children have min and max 1, so by these constants each is required exactly
		/// once; the add, remove and insert methods do not read these values.
		/// </summary>
		public int GetCompanyMinCount()
		{
			return 1;
		}
		
		public int GetCompanyMaxCount()
		{
			return 1;
		}
		
		public int GetCompanyCount()
		{
			return DomChildCount(NodeType.Element, "", "Company");
		}
		
		public bool HasCompany()
		{
			return HasDomChild(NodeType.Element, "", "Company");
		}
		
		public ContactType GetCompanyAt(int index)
		{
			// Builds a new ContactType wrapper over the found element on each call rather than
			// returning a stored object.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Company", index));
		}
		
		public ContactType GetCompany()
		{
			return GetCompanyAt(0);
		}
		
		public void RemoveCompanyAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Company", index);
		}
		
		public void RemoveCompany()
		{
			// Deletes index 0 until no Company remains, which can leave the node below its minimum
			// count of 1.
			while (HasCompany())
				RemoveCompanyAt(0);
		}
		
		public void AddCompany(ContactType newValue)
		{
			// Passes the ContactType wrapper itself instead of text, unlike AddHowMany and
			// AddIsSend, which pass ToString output to AppendDomChild.
			AppendDomElement("", "Company", newValue);
		}
		
		public void InsertCompanyAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Company", index, newValue);
		}
		
		public void ReplaceCompanyAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Company", index, newValue);
		}
		
		public int GetHowManyMinCount()
		{
			return 1;
		}
		
		public int GetHowManyMaxCount()
		{
			return 1;
		}
		
		public int GetHowManyCount()
		{
			return DomChildCount(NodeType.Element, "", "HowMany");
		}
		
		public bool HasHowMany()
		{
			return HasDomChild(NodeType.Element, "", "HowMany");
		}
		
		public Altova.Types.SchemaLong GetHowManyAt(int index)
		{
			// Takes the element's text and hands it to the SchemaLong constructor; GetHowMany is
			// this with index 0.
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "HowMany", index)));
		}
		
		public Altova.Types.SchemaLong GetHowMany()
		{
			return GetHowManyAt(0);
		}
		
		public void RemoveHowManyAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "HowMany", index);
		}
		
		public void RemoveHowMany()
		{
			// Removes at index 0 while HasHowMany is true, so an absent HowMany leads to no
			// removal call.
			while (HasHowMany())
				RemoveHowManyAt(0);
		}
		
		public void AddHowMany(Altova.Types.SchemaLong newValue)
		{
			// Writes newValue.ToString() as the element text, the form GetHowManyAt parses back.
			AppendDomChild(NodeType.Element, "", "HowMany", newValue.ToString());
		}
		
		public void InsertHowManyAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "HowMany", index, newValue.ToString());
		}
		
		public void ReplaceHowManyAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "HowMany", index, newValue.ToString());
		}
		
		public int GetIsSendMinCount()
		{
			return 1;
		}
		
		public int GetIsSendMaxCount()
		{
			return 1;
		}
		
		public int GetIsSendCount()
		{
			return DomChildCount(NodeType.Element, "", "IsSend");
		}
		
		public bool HasIsSend()
		{
			return HasDomChild(NodeType.Element, "", "IsSend");
		}
		
		public Altova.Types.SchemaBoolean GetIsSendAt(int index)
		{
			// The IsSend element's text is wrapped in a SchemaBoolean the same way the Is*Type
			// classes wrap their own node text.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsSend", index)));
		}
		
		public Altova.Types.SchemaBoolean GetIsSend()
		{
			return GetIsSendAt(0);
		}
		
		public void RemoveIsSendAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsSend", index);
		}
		
		public void RemoveIsSend()
		{
			// Clears every IsSend element by removing index 0 each pass, even though the minimum
			// count is 1.
			while (HasIsSend())
				RemoveIsSendAt(0);
		}
		
		public void AddIsSend(Altova.Types.SchemaBoolean newValue)
		{
			// Appended as element text from ToString; InsertIsSendAt and ReplaceIsSendAt write the
			// same form at a given index.
			AppendDomChild(NodeType.Element, "", "IsSend", newValue.ToString());
		}
		
		public void InsertIsSendAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsSend", index, newValue.ToString());
		}
		
		public void ReplaceIsSendAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsSend", index, newValue.ToString());
		}
		
	}
}
