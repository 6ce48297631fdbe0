/*
 * Wraps an XML element that holds retention amounts and gives typed access to its child elements
 * through the Altova.Node base class. Each of the eleven child element names gets the same group
 * of members: a fixed minimum and maximum count, a live count, a presence test, and indexed get,
 * remove, append, insert and replace. Most children are read and written as MonetaryValueType
 * wrappers, RetentionAmountRound as a RoundingType wrapper, and RetentionOption as element text
 * converted to and from SchemaLong. AdjustPrefix walks each child name in a fixed order and
 * descends into the wrapped children, so nested elements are reached as well.
 */
using System.Xml;
using Altova;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// Holds no fields of its own; every member reads or changes the underlying DOM through
	/// base-class helpers, so two wrappers over the same node look at the same child elements.
	/// </summary>
	public class RetentionMoneyType : Altova.Node
	{
		#region Constructors
		/// <summary>
		/// The four constructors only forward to the base class; the parameterless one gives a
		/// wrapper with no node argument, and the other three bind to an existing document or node.
		/// </summary>
		public RetentionMoneyType() {}
		public RetentionMoneyType(XmlDocument doc) : base(doc) {}
		public RetentionMoneyType(XmlNode node) : base(node) {}
		public RetentionMoneyType(Altova.Node node) : base(node) {}
		#endregion // Constructors
		/// <summary>
		/// For each child name in turn, the count is taken first and then each child is fetched by
		/// index, passed to InternalAdjustPrefix with true, and, where it has a wrapper type,
		/// wrapped so that its own AdjustPrefix runs on its subtree.
		/// </summary>
		public override void AdjustPrefix()
		{
		    int count, i;
		
		    // The count and index variables are shared by all eleven loops; count is re-read for
		    // each name, so a name with no children gives count 0 and its loop body never runs.
		    count = DomChildCount(NodeType.Element, "", "GrossValue");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "GrossValue", i);
		      InternalAdjustPrefix(DOMNode, true);
		      // A fresh MonetaryValueType is built over the child node only to reach its
		      // AdjustPrefix, which carries the same treatment one level further down.
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "SubjectToHalf");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SubjectToHalf", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "SubjectToFull");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SubjectToFull", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "SubjectToNil");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SubjectToNil", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "RetAmount");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "RetAmount", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "NetValue");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "NetValue", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "PrevCert");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "PrevCert", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "BalDue");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "BalDue", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    // RetentionOption holds only a text value read as SchemaLong, so its children get
		    // InternalAdjustPrefix but have no wrapper to descend into.
		    count = DomChildCount(NodeType.Element, "", "RetentionOption");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "RetentionOption", i);
		      InternalAdjustPrefix(DOMNode, true);
		    }
		    count = DomChildCount(NodeType.Element, "", "RetentionAmountManual");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "RetentionAmountManual", i);
		      InternalAdjustPrefix(DOMNode, true);
		      MonetaryValueType tmp = new MonetaryValueType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		    count = DomChildCount(NodeType.Element, "", "RetentionAmountRound");
		    for (i = 0; i < count; ++i)
		    {
		      XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "RetentionAmountRound", i);
		      InternalAdjustPrefix(DOMNode, true);
		      // RetentionAmountRound is the one child wrapped as RoundingType rather than
		      // MonetaryValueType, so its subtree goes through RoundingType.AdjustPrefix.
		      RoundingType tmp = new RoundingType(DOMNode);
		      tmp.AdjustPrefix();
		    }
		}
		#region GrossValue accessor methods
		/// <summary>
		/// The minimum and maximum are constants, here 1 and 1, so GrossValue is meant to appear
		/// exactly once; nothing in this class compares the live count with them, so callers who
		/// keep to the limit check before adding.
		/// </summary>
		public int GetGrossValueMinCount()
		{
			return 1;
		}
		
		public int GetGrossValueMaxCount()
		{
			return 1;
		}
		
		/// <summary>
		/// Counts the GrossValue children present at call time; this can differ from the fixed
		/// limits above, for example 0 before anything is added or 2 after two calls to
		/// AddGrossValue.
		/// </summary>
		public int GetGrossValueCount()
		{
			return DomChildCount(NodeType.Element, "", "GrossValue");
		}
		
		/// <summary>
		/// Presence test used by RemoveGrossValue as its loop condition.
		/// </summary>
		public bool HasGrossValue()
		{
			return HasDomChild(NodeType.Element, "", "GrossValue");
		}
		
		/// <summary>
		/// Builds a new MonetaryValueType around the index-th GrossValue child each time it is
		/// called, with index starting at 0.
		/// </summary>
		public MonetaryValueType GetGrossValueAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "GrossValue", index));
		}
		
		/// <summary>
		/// Shorthand for index 0, which fits a child whose maximum count is 1.
		/// </summary>
		public MonetaryValueType GetGrossValue()
		{
			return GetGrossValueAt(0);
		}
		
		public void RemoveGrossValueAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "GrossValue", index);
		}
		
		/// <summary>
		/// Removes at index 0 until none are left, because each removal shifts later children down;
		/// with two GrossValue children, the first pass removes the first and the second becomes
		/// index 0 for the next pass, and with none the loop does not run.
		/// </summary>
		public void RemoveGrossValue()
		{
		    while (HasGrossValue())
		        RemoveGrossValueAt(0);
		}
		
		/// <summary>
		/// Appends a new GrossValue child built from newValue; whether it goes after existing ones
		/// or duplicates one already there is left to AppendDomElement.
		/// </summary>
		public void AddGrossValue(MonetaryValueType newValue)
		{
			AppendDomElement("", "GrossValue", newValue);
		}
		
		/// <summary>
		/// Argument order differs from the base call: this method takes value then index, while
		/// InsertDomElementAt takes index then value.
		/// </summary>
		public void InsertGrossValueAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "GrossValue", index, newValue);
		}
		
		/// <summary>
		/// Same value-then-index order as InsertGrossValueAt, passed to ReplaceDomElementAt.
		/// </summary>
		public void ReplaceGrossValueAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "GrossValue", index, newValue);
		}

		#endregion // GrossValue
		#region SubjectToHalf accessor methods
		/// <summary>
		/// SubjectToHalf follows the GrossValue pattern exactly, with limits 1 and 1 and
		/// MonetaryValueType wrappers.
		/// </summary>
		public int GetSubjectToHalfMinCount()
		{
			return 1;
		}
		
		public int GetSubjectToHalfMaxCount()
		{
			return 1;
		}
		
		public int GetSubjectToHalfCount()
		{
			return DomChildCount(NodeType.Element, "", "SubjectToHalf");
		}
		
		public bool HasSubjectToHalf()
		{
			return HasDomChild(NodeType.Element, "", "SubjectToHalf");
		}
		
		public MonetaryValueType GetSubjectToHalfAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SubjectToHalf", index));
		}
		
		public MonetaryValueType GetSubjectToHalf()
		{
			return GetSubjectToHalfAt(0);
		}
		
		public void RemoveSubjectToHalfAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SubjectToHalf", index);
		}
		
		/// <summary>
		/// Same repeated index-0 removal as RemoveGrossValue.
		/// </summary>
		public void RemoveSubjectToHalf()
		{
		    while (HasSubjectToHalf())
		        RemoveSubjectToHalfAt(0);
		}
		
		public void AddSubjectToHalf(MonetaryValueType newValue)
		{
			AppendDomElement("", "SubjectToHalf", newValue);
		}
		
		public void InsertSubjectToHalfAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "SubjectToHalf", index, newValue);
		}
		
		public void ReplaceSubjectToHalfAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "SubjectToHalf", index, newValue);
		}

		#endregion // SubjectToHalf
		#region SubjectToFull accessor methods
		/// <summary>
		/// SubjectToFull has the same required single MonetaryValueType child pattern.
		/// </summary>
		public int GetSubjectToFullMinCount()
		{
			return 1;
		}
		
		public int GetSubjectToFullMaxCount()
		{
			return 1;
		}
		
		public int GetSubjectToFullCount()
		{
			return DomChildCount(NodeType.Element, "", "SubjectToFull");
		}
		
		public bool HasSubjectToFull()
		{
			return HasDomChild(NodeType.Element, "", "SubjectToFull");
		}
		
		public MonetaryValueType GetSubjectToFullAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SubjectToFull", index));
		}
		
		public MonetaryValueType GetSubjectToFull()
		{
			return GetSubjectToFullAt(0);
		}
		
		public void RemoveSubjectToFullAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SubjectToFull", index);
		}
		
		public void RemoveSubjectToFull()
		{
		    while (HasSubjectToFull())
		        RemoveSubjectToFullAt(0);
		}
		
		public void AddSubjectToFull(MonetaryValueType newValue)
		{
			AppendDomElement("", "SubjectToFull", newValue);
		}
		
		public void InsertSubjectToFullAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "SubjectToFull", index, newValue);
		}
		
		public void ReplaceSubjectToFullAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "SubjectToFull", index, newValue);
		}

		#endregion // SubjectToFull
		#region SubjectToNil accessor methods
		/// <summary>
		/// SubjectToNil uses the same limits of 1 and 1.
		/// </summary>
		public int GetSubjectToNilMinCount()
		{
			return 1;
		}
		
		public int GetSubjectToNilMaxCount()
		{
			return 1;
		}
		
		public int GetSubjectToNilCount()
		{
			return DomChildCount(NodeType.Element, "", "SubjectToNil");
		}
		
		public bool HasSubjectToNil()
		{
			return HasDomChild(NodeType.Element, "", "SubjectToNil");
		}
		
		public MonetaryValueType GetSubjectToNilAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SubjectToNil", index));
		}
		
		public MonetaryValueType GetSubjectToNil()
		{
			return GetSubjectToNilAt(0);
		}
		
		public void RemoveSubjectToNilAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SubjectToNil", index);
		}
		
		public void RemoveSubjectToNil()
		{
		    while (HasSubjectToNil())
		        RemoveSubjectToNilAt(0);
		}
		
		public void AddSubjectToNil(MonetaryValueType newValue)
		{
			AppendDomElement("", "SubjectToNil", newValue);
		}
		
		public void InsertSubjectToNilAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "SubjectToNil", index, newValue);
		}
		
		public void ReplaceSubjectToNilAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "SubjectToNil", index, newValue);
		}

		#endregion // SubjectToNil
		#region RetAmount accessor methods
		/// <summary>
		/// RetAmount is a required single MonetaryValueType child.
		/// </summary>
		public int GetRetAmountMinCount()
		{
			return 1;
		}
		
		public int GetRetAmountMaxCount()
		{
			return 1;
		}
		
		public int GetRetAmountCount()
		{
			return DomChildCount(NodeType.Element, "", "RetAmount");
		}
		
		public bool HasRetAmount()
		{
			return HasDomChild(NodeType.Element, "", "RetAmount");
		}
		
		public MonetaryValueType GetRetAmountAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "RetAmount", index));
		}
		
		public MonetaryValueType GetRetAmount()
		{
			return GetRetAmountAt(0);
		}
		
		public void RemoveRetAmountAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetAmount", index);
		}
		
		/// <summary>
		/// Removing repeatedly at index 0 empties RetAmount whatever the starting count.
		/// </summary>
		public void RemoveRetAmount()
		{
		    while (HasRetAmount())
		        RemoveRetAmountAt(0);
		}
		
		public void AddRetAmount(MonetaryValueType newValue)
		{
			AppendDomElement("", "RetAmount", newValue);
		}
		
		public void InsertRetAmountAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "RetAmount", index, newValue);
		}
		
		public void ReplaceRetAmountAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "RetAmount", index, newValue);
		}

		#endregion // RetAmount
		#region NetValue accessor methods
		/// <summary>
		/// NetValue has the same 1 and 1 limits.
		/// </summary>
		public int GetNetValueMinCount()
		{
			return 1;
		}
		
		public int GetNetValueMaxCount()
		{
			return 1;
		}
		
		public int GetNetValueCount()
		{
			return DomChildCount(NodeType.Element, "", "NetValue");
		}
		
		public bool HasNetValue()
		{
			return HasDomChild(NodeType.Element, "", "NetValue");
		}
		
		public MonetaryValueType GetNetValueAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "NetValue", index));
		}
		
		public MonetaryValueType GetNetValue()
		{
			return GetNetValueAt(0);
		}
		
		public void RemoveNetValueAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NetValue", index);
		}
		
		public void RemoveNetValue()
		{
		    while (HasNetValue())
		        RemoveNetValueAt(0);
		}
		
		public void AddNetValue(MonetaryValueType newValue)
		{
			AppendDomElement("", "NetValue", newValue);
		}
		
		public void InsertNetValueAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "NetValue", index, newValue);
		}
		
		public void ReplaceNetValueAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "NetValue", index, newValue);
		}

		#endregion // NetValue
		#region PrevCert accessor methods
		/// <summary>
		/// PrevCert is another required single MonetaryValueType child.
		/// </summary>
		public int GetPrevCertMinCount()
		{
			return 1;
		}
		
		public int GetPrevCertMaxCount()
		{
			return 1;
		}
		
		public int GetPrevCertCount()
		{
			return DomChildCount(NodeType.Element, "", "PrevCert");
		}
		
		public bool HasPrevCert()
		{
			return HasDomChild(NodeType.Element, "", "PrevCert");
		}
		
		public MonetaryValueType GetPrevCertAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "PrevCert", index));
		}
		
		public MonetaryValueType GetPrevCert()
		{
			return GetPrevCertAt(0);
		}
		
		public void RemovePrevCertAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PrevCert", index);
		}
		
		public void RemovePrevCert()
		{
		    while (HasPrevCert())
		        RemovePrevCertAt(0);
		}
		
		public void AddPrevCert(MonetaryValueType newValue)
		{
			AppendDomElement("", "PrevCert", newValue);
		}
		
		public void InsertPrevCertAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "PrevCert", index, newValue);
		}
		
		public void ReplacePrevCertAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "PrevCert", index, newValue);
		}

		#endregion // PrevCert
		#region BalDue accessor methods
		/// <summary>
		/// BalDue is the last of the required MonetaryValueType children.
		/// </summary>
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
			return DomChildCount(NodeType.Element, "", "BalDue");
		}
		
		public bool HasBalDue()
		{
			return HasDomChild(NodeType.Element, "", "BalDue");
		}
		
		public MonetaryValueType GetBalDueAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "BalDue", index));
		}
		
		public MonetaryValueType GetBalDue()
		{
			return GetBalDueAt(0);
		}
		
		public void RemoveBalDueAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "BalDue", index);
		}
		
		/// <summary>
		/// Same emptying loop; after it HasBalDue is false and GetBalDueCount is 0.
		/// </summary>
		public void RemoveBalDue()
		{
		    while (HasBalDue())
		        RemoveBalDueAt(0);
		}
		
		public void AddBalDue(MonetaryValueType newValue)
		{
			AppendDomElement("", "BalDue", newValue);
		}
		
		public void InsertBalDueAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "BalDue", index, newValue);
		}
		
		public void ReplaceBalDueAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "BalDue", index, newValue);
		}

		#endregion // BalDue
		#region RetentionOption accessor methods
		/// <summary>
		/// RetentionOption also has limits 1 and 1 but carries a plain number instead of a nested
		/// element.
		/// </summary>
		public int GetRetentionOptionMinCount()
		{
			return 1;
		}
		
		public int GetRetentionOptionMaxCount()
		{
			return 1;
		}
		
		public int GetRetentionOptionCount()
		{
			return DomChildCount(NodeType.Element, "", "RetentionOption");
		}
		
		public bool HasRetentionOption()
		{
			return HasDomChild(NodeType.Element, "", "RetentionOption");
		}
		
		/// <summary>
		/// Reads the text of the index-th RetentionOption child with GetDomNodeValue and parses it
		/// by passing it to the SchemaLong constructor, so the result is a new value and not a view
		/// onto the node.
		/// </summary>
		public SchemaLong GetRetentionOptionAt(int index)
		{
			return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RetentionOption", index)));
		}
		
		public SchemaLong GetRetentionOption()
		{
			return GetRetentionOptionAt(0);
		}
		
		public void RemoveRetentionOptionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetentionOption", index);
		}
		
		/// <summary>
		/// Same repeated index-0 removal as the other Remove methods.
		/// </summary>
		public void RemoveRetentionOption()
		{
		    while (HasRetentionOption())
		        RemoveRetentionOptionAt(0);
		}
		
		/// <summary>
		/// Writes the value as element text via ToString and AppendDomChild rather than
		/// AppendDomElement; a null newValue throws NullReferenceException at the ToString call
		/// before the DOM is touched.
		/// </summary>
		public void AddRetentionOption(SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "RetentionOption", newValue.ToString());
		}
		
		/// <summary>
		/// Text form of the insert, with the same value-then-index argument order and the same null
		/// behaviour.
		/// </summary>
		public void InsertRetentionOptionAt(SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "RetentionOption", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces the child with one whose text is newValue.ToString(); a round trip through
		/// GetRetentionOptionAt parses that text back into a SchemaLong.
		/// </summary>
		public void ReplaceRetentionOptionAt(SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "RetentionOption", index, newValue.ToString());
		}

		#endregion // RetentionOption
		#region RetentionAmountManual accessor methods
		/// <summary>
		/// Minimum 0 and maximum 1 make RetentionAmountManual optional, so a count of 0 is within
		/// the limits, unlike the children above.
		/// </summary>
		public int GetRetentionAmountManualMinCount()
		{
			return 0;
		}
		
		public int GetRetentionAmountManualMaxCount()
		{
			return 1;
		}
		
		public int GetRetentionAmountManualCount()
		{
			return DomChildCount(NodeType.Element, "", "RetentionAmountManual");
		}
		
		public bool HasRetentionAmountManual()
		{
			return HasDomChild(NodeType.Element, "", "RetentionAmountManual");
		}
		
		public MonetaryValueType GetRetentionAmountManualAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "RetentionAmountManual", index));
		}
		
		/// <summary>
		/// With an optional child, HasRetentionAmountManual is the way to find out beforehand
		/// whether index 0 exists.
		/// </summary>
		public MonetaryValueType GetRetentionAmountManual()
		{
			return GetRetentionAmountManualAt(0);
		}
		
		public void RemoveRetentionAmountManualAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetentionAmountManual", index);
		}
		
		/// <summary>
		/// On an element without this optional child the loop does nothing.
		/// </summary>
		public void RemoveRetentionAmountManual()
		{
		    while (HasRetentionAmountManual())
		        RemoveRetentionAmountManualAt(0);
		}
		
		public void AddRetentionAmountManual(MonetaryValueType newValue)
		{
			AppendDomElement("", "RetentionAmountManual", newValue);
		}
		
		public void InsertRetentionAmountManualAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "RetentionAmountManual", index, newValue);
		}
		
		public void ReplaceRetentionAmountManualAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "RetentionAmountManual", index, newValue);
		}

		#endregion // RetentionAmountManual
		#region RetentionAmountRound accessor methods
		/// <summary>
		/// RetentionAmountRound is also optional, with limits 0 and 1.
		/// </summary>
		public int GetRetentionAmountRoundMinCount()
		{
			return 0;
		}
		
		public int GetRetentionAmountRoundMaxCount()
		{
			return 1;
		}
		
		public int GetRetentionAmountRoundCount()
		{
			return DomChildCount(NodeType.Element, "", "RetentionAmountRound");
		}
		
		public bool HasRetentionAmountRound()
		{
			return HasDomChild(NodeType.Element, "", "RetentionAmountRound");
		}
		
		/// <summary>
		/// Wraps the index-th RetentionAmountRound child as a RoundingType, the type AdjustPrefix
		/// also uses for it.
		/// </summary>
		public RoundingType GetRetentionAmountRoundAt(int index)
		{
			return new RoundingType(GetDomChildAt(NodeType.Element, "", "RetentionAmountRound", index));
		}
		
		public RoundingType GetRetentionAmountRound()
		{
			return GetRetentionAmountRoundAt(0);
		}
		
		public void RemoveRetentionAmountRoundAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetentionAmountRound", index);
		}
		
		public void RemoveRetentionAmountRound()
		{
		    while (HasRetentionAmountRound())
		        RemoveRetentionAmountRoundAt(0);
		}
		
		/// <summary>
		/// Appends a RoundingType as a RetentionAmountRound element; with the maximum of 1, a
		/// second call would give a count above the limit, which only callers guard.
		/// </summary>
		public void AddRetentionAmountRound(RoundingType newValue)
		{
			AppendDomElement("", "RetentionAmountRound", newValue);
		}
		
		public void InsertRetentionAmountRoundAt(RoundingType newValue, int index)
		{
			InsertDomElementAt("", "RetentionAmountRound", index, newValue);
		}
		
		/// <summary>
		/// Same value-then-index order as the other Replace methods, here for the RoundingType
		/// child.
		/// </summary>
		public void ReplaceRetentionAmountRoundAt(RoundingType newValue, int index)
		{
			ReplaceDomElementAt("", "RetentionAmountRound", index, newValue);
		}

		#endregion // RetentionAmountRound
	} // RetentionMoneyType
}
