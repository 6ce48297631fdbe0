/*
 * Wraps an XML element and gives typed access to four child elements with no namespace:
 * InterimCertNo, NSCID, BalDue and IsInterim. For each child there are methods to count it, test
 * for it, read it by index, and remove, append, insert or replace it, all built on the Altova.Node
 * DOM helpers. InterimCertNo and NSCID are read as text into SchemaString, and IsInterim into
 * SchemaBoolean. BalDue is handled as a MonetaryValueType built from the child node itself.
 * AdjustPrefix visits every occurrence of each child and also hands each BalDue to
 * MonetaryValueType.AdjustPrefix, so prefixes are set inside it as well.
 */
namespace CaltaDor {
	using System.Xml;
	using Altova.Types;
	
	
	/// <summary>
	/// Every accessor passes an empty namespace URI, so a child element only matches if it has no
	/// namespace.
	/// </summary>
	public class NSCPaymentType : Altova.Node
	{
		#region Constructors
		// ==========================================
		// Altova.Node base class user constructors
		
		public NSCPaymentType() : base() {} 
		
		/// <summary>
		/// Each constructor passes its argument straight to Altova.Node; which node gets wrapped is
		/// decided there.
		/// </summary>
		public NSCPaymentType(System.Xml.XmlDocument doc) : base(doc) {} 
		
		public NSCPaymentType(System.Xml.XmlNode node) : base(node) {} 
		
		public NSCPaymentType(Altova.Node node) : base(node) {} 
		
		#endregion // Constructors


		#region Auto load/save
		public override void AdjustPrefix() 
		{
			// The loop bound calls DomChildCount again on each pass and goes over every
			// occurrence, not just the first. If a document holds two InterimCertNo elements, both
			// get their prefix adjusted.
			for (int InterimCertNoIndex = 0; InterimCertNoIndex < this.DomChildCount(NodeType.Element, "", "InterimCertNo"); InterimCertNoIndex++)
				InternalAdjustPrefix(this.GetDomChildAt(NodeType.Element, "", "InterimCertNo", InterimCertNoIndex), true);

			for (int NSCIDIndex = 0; NSCIDIndex < this.DomChildCount(NodeType.Element, "", "NSCID"); NSCIDIndex++)
				InternalAdjustPrefix(this.GetDomChildAt(NodeType.Element, "", "NSCID", NSCIDIndex), true);

			for (int BalDueIndex = 0; BalDueIndex < this.DomChildCount(NodeType.Element, "", "BalDue"); BalDueIndex++)
			{
				System.Xml.XmlNode curNode = this.GetDomChildAt(NodeType.Element, "", "BalDue", BalDueIndex);
				InternalAdjustPrefix(curNode, true);
	 			// BalDue has its own structure, so a MonetaryValueType wrapper handles its
	 			// children. This runs after the BalDue element's own prefix has been set.
	 			new MonetaryValueType(curNode).AdjustPrefix();
			}

			for (int IsInterimIndex = 0; IsInterimIndex < this.DomChildCount(NodeType.Element, "", "IsInterim"); IsInterimIndex++)
				InternalAdjustPrefix(this.GetDomChildAt(NodeType.Element, "", "IsInterim", IsInterimIndex), true);
		}
		#endregion // Auto load/save



		#region Methods for "InterimCertNo" child element(s)
		// -------------------------------------------------------
		// Element "InterimCertNo" getter method(s)
		public int GetInterimCertNoMinCount()
		{
			// The minimum and maximum counts are fixed values and nothing here enforces them.
			// After two AddInterimCertNo calls, GetInterimCertNoCount returns 2 while the maximum
			// still reads 1.
			return 1;
		}
		
		
		public int GetInterimCertNoMaxCount()
		{
			return 1;
		}
		
		
		public int GetInterimCertNoCount()
		{
			return this.DomChildCount(NodeType.Element, "", "InterimCertNo");
		}
		
		
		public bool HasInterimCertNo()
		{
			return this.HasDomChild(NodeType.Element, "", "InterimCertNo");
		}
		
		
		public SchemaString GetInterimCertNoAt(int index)
		{
			// The index is zero-based and counts only InterimCertNo siblings. The element's text
			// is wrapped in a SchemaString.
			return new SchemaString(GetDomNodeValue(this.GetDomChildAt(NodeType.Element, "", "InterimCertNo", index)));
		}
		
		
		public SchemaString GetInterimCertNo()
		{
			// Reads the occurrence at index 0, which is the only one the schema counts allow.
			return GetInterimCertNoAt(0);
		}
		
		
		// Element "InterimCertNo" remove method(s)
		public void RemoveInterimCertNoAt(int index)
		{
			this.RemoveDomChildAt(NodeType.Element, "", "InterimCertNo", index);
		}
		
		
		public void RemoveInterimCertNo()
		{
			// Always removes index 0, because each removal moves the later siblings down one
			// place. When there is no such child, the loop does nothing.
			while (this.HasInterimCertNo())
				this.RemoveInterimCertNoAt(0);
		}
		
		
		// Element "InterimCertNo" add method(s)
		public void AddInterimCertNo(SchemaString newValue)
		{
			// The value is turned into a string and appended after any existing InterimCertNo
			// children. The maximum count is not checked.
			this.AppendDomChild(NodeType.Element, "", "InterimCertNo", newValue.ToString());
		}
		
		
		// Element "InterimCertNo" insert method(s)
		public void InsertInterimCertNoAt(SchemaString newValue, int index)
		{
			// The index counts InterimCertNo siblings only, so the new element goes in front of
			// the InterimCertNo currently at that index.
			this.InsertDomChildAt(NodeType.Element, "", "InterimCertNo", index, newValue.ToString());
		}
		
		
		// Element "InterimCertNo" replace method(s)
		public void ReplaceInterimCertNoAt(SchemaString newValue, int index)
		{
			this.ReplaceDomChildAt(NodeType.Element, "", "InterimCertNo", index, newValue.ToString());
		}
		
		#endregion // Methods for "InterimCertNo" child element(s)



		#region Methods for "NSCID" child element(s)
		// -------------------------------------------------------
		// Element "NSCID" getter method(s)
		public int GetNSCIDMinCount()
		{
			return 1;
		}
		
		
		public int GetNSCIDMaxCount()
		{
			return 1;
		}
		
		
		public int GetNSCIDCount()
		{
			return this.DomChildCount(NodeType.Element, "", "NSCID");
		}
		
		
		public bool HasNSCID()
		{
			return this.HasDomChild(NodeType.Element, "", "NSCID");
		}
		
		
		public SchemaString GetNSCIDAt(int index)
		{
			// NSCID is read the same way as InterimCertNo: text wrapped in a SchemaString.
			return new SchemaString(GetDomNodeValue(this.GetDomChildAt(NodeType.Element, "", "NSCID", index)));
		}
		
		
		public SchemaString GetNSCID()
		{
			return GetNSCIDAt(0);
		}
		
		
		// Element "NSCID" remove method(s)
		public void RemoveNSCIDAt(int index)
		{
			this.RemoveDomChildAt(NodeType.Element, "", "NSCID", index);
		}
		
		
		public void RemoveNSCID()
		{
			// Removes from the front until HasNSCID is false, for the same index-shifting reason
			// as RemoveInterimCertNo.
			while (this.HasNSCID())
				this.RemoveNSCIDAt(0);
		}
		
		
		// Element "NSCID" add method(s)
		public void AddNSCID(SchemaString newValue)
		{
			this.AppendDomChild(NodeType.Element, "", "NSCID", newValue.ToString());
		}
		
		
		// Element "NSCID" insert method(s)
		public void InsertNSCIDAt(SchemaString newValue, int index)
		{
			this.InsertDomChildAt(NodeType.Element, "", "NSCID", index, newValue.ToString());
		}
		
		
		// Element "NSCID" replace method(s)
		public void ReplaceNSCIDAt(SchemaString newValue, int index)
		{
			this.ReplaceDomChildAt(NodeType.Element, "", "NSCID", index, newValue.ToString());
		}
		
		#endregion // Methods for "NSCID" child element(s)



		#region Methods for "BalDue" child element(s)
		// -------------------------------------------------------
		// Element "BalDue" getter method(s)
		public int GetBalDueMinCount()
		{
			return 1;
		}
		
		
		public int GetBalDueMaxCount()
		{
			return 1;
		}
		
		
		public int GetBalDueCount()
		{
			return this.DomChildCount(NodeType.Element, "", "BalDue");
		}
		
		
		public bool HasBalDue()
		{
			return this.HasDomChild(NodeType.Element, "", "BalDue");
		}
		
		
		public MonetaryValueType GetBalDueAt(int index)
		{
			// Unlike the text children, BalDue is built from the child node itself, not from its
			// text value.
			return new MonetaryValueType(this.GetDomChildAt(NodeType.Element, "", "BalDue", index));
		}
		
		
		public MonetaryValueType GetBalDue()
		{
			return GetBalDueAt(0);
		}
		
		
		// Element "BalDue" remove method(s)
		public void RemoveBalDueAt(int index)
		{
			this.RemoveDomChildAt(NodeType.Element, "", "BalDue", index);
		}
		
		
		public void RemoveBalDue()
		{
			while (this.HasBalDue())
				this.RemoveBalDueAt(0);
		}
		
		
		// Element "BalDue" add method(s)
		public void AddBalDue(MonetaryValueType newValue)
		{
			// BalDue is added as an element from the MonetaryValueType argument rather than from a
			// string, so its nested structure comes along.
			this.AppendDomElement("", "BalDue", newValue);
		}
		
		
		// Element "BalDue" insert method(s)
		public void InsertBalDueAt(MonetaryValueType newValue, int index)
		{
			this.InsertDomElementAt("", "BalDue", index, newValue);
		}
		
		
		// Element "BalDue" replace method(s)
		public void ReplaceBalDueAt(MonetaryValueType newValue, int index)
		{
			// Swaps the BalDue at the given index, counted among BalDue siblings only, for the
			// element from newValue.
			this.ReplaceDomElementAt("", "BalDue", index, newValue);
		}
		
		#endregion // Methods for "BalDue" child element(s)



		#region Methods for "IsInterim" child element(s)
		// -------------------------------------------------------
		// Element "IsInterim" getter method(s)
		public int GetIsInterimMinCount()
		{
			// A minimum of 0 makes IsInterim optional, so HasIsInterim returning false is a valid
			// state, unlike for the other three children.
			return 0;
		}
		
		
		public int GetIsInterimMaxCount()
		{
			return 1;
		}
		
		
		public int GetIsInterimCount()
		{
			return this.DomChildCount(NodeType.Element, "", "IsInterim");
		}
		
		
		public bool HasIsInterim()
		{
			return this.HasDomChild(NodeType.Element, "", "IsInterim");
		}
		
		
		public SchemaBoolean GetIsInterimAt(int index)
		{
			// The element's text is handed to the SchemaBoolean constructor, which turns it into a
			// boolean value.
			return new SchemaBoolean(GetDomNodeValue(this.GetDomChildAt(NodeType.Element, "", "IsInterim", index)));
		}
		
		
		public SchemaBoolean GetIsInterim()
		{
			return GetIsInterimAt(0);
		}
		
		
		// Element "IsInterim" remove method(s)
		public void RemoveIsInterimAt(int index)
		{
			this.RemoveDomChildAt(NodeType.Element, "", "IsInterim", index);
		}
		
		
		public void RemoveIsInterim()
		{
			// Removes from the front until no IsInterim remains, the same pattern used for the
			// other children.
			while (this.HasIsInterim())
				this.RemoveIsInterimAt(0);
		}
		
		
		// Element "IsInterim" add method(s)
		public void AddIsInterim(SchemaBoolean newValue)
		{
			// SchemaBoolean.ToString supplies the text that is stored. GetIsInterimAt reads it
			// back through the SchemaBoolean constructor.
			this.AppendDomChild(NodeType.Element, "", "IsInterim", newValue.ToString());
		}
		
		
		// Element "IsInterim" insert method(s)
		public void InsertIsInterimAt(SchemaBoolean newValue, int index)
		{
			this.InsertDomChildAt(NodeType.Element, "", "IsInterim", index, newValue.ToString());
		}
		
		
		// Element "IsInterim" replace method(s)
		public void ReplaceIsInterimAt(SchemaBoolean newValue, int index)
		{
			this.ReplaceDomChildAt(NodeType.Element, "", "IsInterim", index, newValue.ToString());
		}
		
		#endregion // Methods for "IsInterim" child element(s)

	}
}
