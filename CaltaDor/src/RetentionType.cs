/*
 * Wraps an XML node that holds a retention record and gives typed access to its ContractID
 * attribute and eleven child elements. Every value is read from and written to the DOM on each
 * call; nothing is cached in this class. Each member group follows the same pattern. Constant
 * Min/Max counts come first, then Count and Has queries against the DOM. An indexed getter wraps
 * the matched node in a MonetaryValueType, a RoundingType or a schema value, and Remove, Add,
 * Insert and Replace edit the DOM directly. AdjustPrefix walks the same children in the listed
 * order and recurses into the complex ones through their own AdjustPrefix.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;


// RetentionType
	public class RetentionType : Altova.Node
	{
		/// <summary>
		/// The parameterless form defers entirely to the base Altova.Node constructor. This class
		/// declares no fields, so every accessor below works only through whatever node the base
		/// holds.
		/// </summary>
		public RetentionType() : base() {}
		/// <summary>
		/// The XmlDocument, XmlNode and Altova.Node forms also pass straight to the base. The child
		/// getters below use the same XmlNode form on MonetaryValueType and RoundingType to wrap
		/// each matched child.
		/// </summary>
		public RetentionType(System.Xml.XmlDocument doc) : base(doc) {}
		public RetentionType(System.Xml.XmlNode node) : base(node) {}
		public RetentionType(Altova.Node node) : base(node) {}

		/// <summary>
		/// Visits each known attribute and child element by name in a fixed order: ContractID, then
		/// the eight monetary elements, then RetentionOption, RetentionAmountManual and
		/// RetentionAmountRound. Each matched node goes to InternalAdjustPrefix, with false for the
		/// attribute and true for elements. Complex children are then wrapped, and their own
		/// AdjustPrefix is called so the walk reaches nested content. Children with names not
		/// listed here are not visited by this method.
		/// </summary>
		public override void AdjustPrefix()
		{
			// One counter is reused for every name, and it is recomputed before each loop.
			int childCount;

			// The count is read once per name before its loop. When the attribute is absent the
			// count is zero and the loop body never runs.
			childCount = DomChildCount(NodeType.Attribute, "", "ContractID");
			for (int i = 0; i < childCount; ++i)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ContractID", i), false);

			// Each monetary element uses the same three steps. The i-th GrossValue child is
			// fetched, the element node itself is adjusted, and then it is wrapped as
			// MonetaryValueType so that type's AdjustPrefix handles the element's own children.
			childCount = DomChildCount(NodeType.Element, "", "GrossValue");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "GrossValue", i);
				InternalAdjustPrefix(node, true);
				// A new wrapper is made per child only to run the nested walk, and it is discarded
				// afterwards.
				new MonetaryValueType(node).AdjustPrefix();
			}

			// SubjectToHalf repeats the GrossValue body unchanged apart from the element name.
			childCount = DomChildCount(NodeType.Element, "", "SubjectToHalf");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "SubjectToHalf", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			// SubjectToFull follows the same three-step body.
			childCount = DomChildCount(NodeType.Element, "", "SubjectToFull");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "SubjectToFull", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			// SubjectToNil follows the same three-step body.
			childCount = DomChildCount(NodeType.Element, "", "SubjectToNil");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "SubjectToNil", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			// RetAmount, NetValue, PrevCert and BalDue below all use the same MonetaryValueType
			// recursion.
			childCount = DomChildCount(NodeType.Element, "", "RetAmount");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "RetAmount", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "NetValue");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "NetValue", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "PrevCert");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "PrevCert", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "BalDue");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "BalDue", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			// RetentionOption is read as a SchemaLong from element text (see
			// GetRetentionOptionAt), so it gets only the element-level adjustment and no nested
			// walk.
			childCount = DomChildCount(NodeType.Element, "", "RetentionOption");
			for (int i = 0; i < childCount; ++i)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "RetentionOption", i), true);

			// RetentionAmountManual is optional, so its count can be zero and the loop then does
			// nothing.
			childCount = DomChildCount(NodeType.Element, "", "RetentionAmountManual");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "RetentionAmountManual", i);
				InternalAdjustPrefix(node, true);
				new MonetaryValueType(node).AdjustPrefix();
			}

			// RetentionAmountRound is the only child wrapped as RoundingType, so its nested
			// content is walked by that type's AdjustPrefix rather than by MonetaryValueType's.
			childCount = DomChildCount(NodeType.Element, "", "RetentionAmountRound");
			for (int i = 0; i < childCount; ++i)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "RetentionAmountRound", i);
				InternalAdjustPrefix(node, true);
				new RoundingType(node).AdjustPrefix();
			}
		}

		/// <summary>
		/// ContractID is an attribute, so every call in this group passes NodeType.Attribute. The
		/// bounds 0 and 1 mark it optional. They are plain constants returned to callers, and no
		/// add, insert or replace method in this class consults them.
		/// </summary>
		public int GetContractIDMinCount() { return 0; }
		public int GetContractIDMaxCount() { return 1; }
		/// <summary>
		/// Counts the attributes named ContractID with an empty namespace, so the result is 0 or 1
		/// for a well-formed element.
		/// </summary>
		public int GetContractIDCount() { return DomChildCount(NodeType.Attribute, "", "ContractID"); }
		public bool HasContractID() { return HasDomChild(NodeType.Attribute, "", "ContractID"); }
		/// <summary>
		/// Takes the matched attribute's text through GetDomNodeValue and wraps it in a
		/// SchemaString. The index selects among the matches.
		/// </summary>
		public Altova.Types.SchemaString GetContractIDAt(int index) { return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "ContractID", index))); }
		/// <summary>
		/// Reads index 0. Because the attribute may be absent, HasContractID tells whether there is
		/// a value to read.
		/// </summary>
		public Altova.Types.SchemaString GetContractID() { return GetContractIDAt(0); }
		public void RemoveContractIDAt(int index) { RemoveDomChildAt(NodeType.Attribute, "", "ContractID", index); }
		/// <summary>
		/// Removes index 0 and checks again, repeating until HasContractID is false. When nothing
		/// is present, the loop body never runs.
		/// </summary>
		public void RemoveContractID() { while (HasContractID()) RemoveContractIDAt(0); }
		/// <summary>
		/// Stores newValue.ToString() as the attribute text. Insert and Replace below take the same
		/// string form plus a position index.
		/// </summary>
		public void AddContractID(Altova.Types.SchemaString newValue) { AppendDomChild(NodeType.Attribute, "", "ContractID", newValue.ToString()); }
		public void InsertContractIDAt(Altova.Types.SchemaString newValue, int index) { InsertDomChildAt(NodeType.Attribute, "", "ContractID", index, newValue.ToString()); }
		public void ReplaceContractIDAt(Altova.Types.SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Attribute, "", "ContractID", index, newValue.ToString()); }
		/// <summary>
		/// GrossValue has bounds 1 and 1, marking it required exactly once. As with every group
		/// here, the constants are only reported and are not enforced by this class.
		/// </summary>
		public int GetGrossValueMinCount() { return 1; }
		public int GetGrossValueMaxCount() { return 1; }
		public int GetGrossValueCount() { return DomChildCount(NodeType.Element, "", "GrossValue"); }
		public bool HasGrossValue() { return HasDomChild(NodeType.Element, "", "GrossValue"); }
		/// <summary>
		/// Builds a new MonetaryValueType over the index-th GrossValue element on each call, so
		/// repeated calls return distinct wrapper objects.
		/// </summary>
		public MonetaryValueType GetGrossValueAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "GrossValue", index)); }
		public MonetaryValueType GetGrossValue() { return GetGrossValueAt(0); }
		public void RemoveGrossValueAt(int index) { RemoveDomChildAt(NodeType.Element, "", "GrossValue", index); }
		/// <summary>
		/// Removes index 0 until none remain. When there are two GrossValue children, HasGrossValue
		/// is checked three times and the removal runs twice.
		/// </summary>
		public void RemoveGrossValue() { while (HasGrossValue()) RemoveGrossValueAt(0); }
		/// <summary>
		/// Passes the MonetaryValueType wrapper itself to AppendDomElement, unlike the simple-value
		/// Add methods, which pass text.
		/// </summary>
		public void AddGrossValue(MonetaryValueType newValue) { AppendDomElement("", "GrossValue", newValue); }
		public void InsertGrossValueAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "GrossValue", index, newValue); }
		public void ReplaceGrossValueAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "GrossValue", index, newValue); }
		/// <summary>
		/// SubjectToHalf mirrors the GrossValue group member for member: required once, wrapped as
		/// MonetaryValueType.
		/// </summary>
		public int GetSubjectToHalfMinCount() { return 1; }
		public int GetSubjectToHalfMaxCount() { return 1; }
		public int GetSubjectToHalfCount() { return DomChildCount(NodeType.Element, "", "SubjectToHalf"); }
		public bool HasSubjectToHalf() { return HasDomChild(NodeType.Element, "", "SubjectToHalf"); }
		public MonetaryValueType GetSubjectToHalfAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SubjectToHalf", index)); }
		public MonetaryValueType GetSubjectToHalf() { return GetSubjectToHalfAt(0); }
		public void RemoveSubjectToHalfAt(int index) { RemoveDomChildAt(NodeType.Element, "", "SubjectToHalf", index); }
		public void RemoveSubjectToHalf() { while (HasSubjectToHalf()) RemoveSubjectToHalfAt(0); }
		public void AddSubjectToHalf(MonetaryValueType newValue) { AppendDomElement("", "SubjectToHalf", newValue); }
		public void InsertSubjectToHalfAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "SubjectToHalf", index, newValue); }
		public void ReplaceSubjectToHalfAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "SubjectToHalf", index, newValue); }
		/// <summary>
		/// SubjectToFull mirrors the GrossValue group: required once, wrapped as MonetaryValueType.
		/// </summary>
		public int GetSubjectToFullMinCount() { return 1; }
		public int GetSubjectToFullMaxCount() { return 1; }
		public int GetSubjectToFullCount() { return DomChildCount(NodeType.Element, "", "SubjectToFull"); }
		public bool HasSubjectToFull() { return HasDomChild(NodeType.Element, "", "SubjectToFull"); }
		public MonetaryValueType GetSubjectToFullAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SubjectToFull", index)); }
		public MonetaryValueType GetSubjectToFull() { return GetSubjectToFullAt(0); }
		public void RemoveSubjectToFullAt(int index) { RemoveDomChildAt(NodeType.Element, "", "SubjectToFull", index); }
		public void RemoveSubjectToFull() { while (HasSubjectToFull()) RemoveSubjectToFullAt(0); }
		public void AddSubjectToFull(MonetaryValueType newValue) { AppendDomElement("", "SubjectToFull", newValue); }
		public void InsertSubjectToFullAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "SubjectToFull", index, newValue); }
		public void ReplaceSubjectToFullAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "SubjectToFull", index, newValue); }
		/// <summary>
		/// SubjectToNil mirrors the GrossValue group: required once, wrapped as MonetaryValueType.
		/// </summary>
		public int GetSubjectToNilMinCount() { return 1; }
		public int GetSubjectToNilMaxCount() { return 1; }
		public int GetSubjectToNilCount() { return DomChildCount(NodeType.Element, "", "SubjectToNil"); }
		public bool HasSubjectToNil() { return HasDomChild(NodeType.Element, "", "SubjectToNil"); }
		public MonetaryValueType GetSubjectToNilAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SubjectToNil", index)); }
		public MonetaryValueType GetSubjectToNil() { return GetSubjectToNilAt(0); }
		public void RemoveSubjectToNilAt(int index) { RemoveDomChildAt(NodeType.Element, "", "SubjectToNil", index); }
		public void RemoveSubjectToNil() { while (HasSubjectToNil()) RemoveSubjectToNilAt(0); }
		public void AddSubjectToNil(MonetaryValueType newValue) { AppendDomElement("", "SubjectToNil", newValue); }
		public void InsertSubjectToNilAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "SubjectToNil", index, newValue); }
		public void ReplaceSubjectToNilAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "SubjectToNil", index, newValue); }
		/// <summary>
		/// RetAmount mirrors the GrossValue group: required once, wrapped as MonetaryValueType.
		/// </summary>
		public int GetRetAmountMinCount() { return 1; }
		public int GetRetAmountMaxCount() { return 1; }
		public int GetRetAmountCount() { return DomChildCount(NodeType.Element, "", "RetAmount"); }
		public bool HasRetAmount() { return HasDomChild(NodeType.Element, "", "RetAmount"); }
		public MonetaryValueType GetRetAmountAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "RetAmount", index)); }
		public MonetaryValueType GetRetAmount() { return GetRetAmountAt(0); }
		public void RemoveRetAmountAt(int index) { RemoveDomChildAt(NodeType.Element, "", "RetAmount", index); }
		public void RemoveRetAmount() { while (HasRetAmount()) RemoveRetAmountAt(0); }
		public void AddRetAmount(MonetaryValueType newValue) { AppendDomElement("", "RetAmount", newValue); }
		public void InsertRetAmountAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "RetAmount", index, newValue); }
		public void ReplaceRetAmountAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "RetAmount", index, newValue); }
		/// <summary>
		/// NetValue mirrors the GrossValue group: required once, wrapped as MonetaryValueType.
		/// </summary>
		public int GetNetValueMinCount() { return 1; }
		public int GetNetValueMaxCount() { return 1; }
		public int GetNetValueCount() { return DomChildCount(NodeType.Element, "", "NetValue"); }
		public bool HasNetValue() { return HasDomChild(NodeType.Element, "", "NetValue"); }
		public MonetaryValueType GetNetValueAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "NetValue", index)); }
		public MonetaryValueType GetNetValue() { return GetNetValueAt(0); }
		public void RemoveNetValueAt(int index) { RemoveDomChildAt(NodeType.Element, "", "NetValue", index); }
		public void RemoveNetValue() { while (HasNetValue()) RemoveNetValueAt(0); }
		public void AddNetValue(MonetaryValueType newValue) { AppendDomElement("", "NetValue", newValue); }
		public void InsertNetValueAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "NetValue", index, newValue); }
		public void ReplaceNetValueAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "NetValue", index, newValue); }
		/// <summary>
		/// PrevCert mirrors the GrossValue group: required once, wrapped as MonetaryValueType.
		/// </summary>
		public int GetPrevCertMinCount() { return 1; }
		public int GetPrevCertMaxCount() { return 1; }
		public int GetPrevCertCount() { return DomChildCount(NodeType.Element, "", "PrevCert"); }
		public bool HasPrevCert() { return HasDomChild(NodeType.Element, "", "PrevCert"); }
		public MonetaryValueType GetPrevCertAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "PrevCert", index)); }
		public MonetaryValueType GetPrevCert() { return GetPrevCertAt(0); }
		public void RemovePrevCertAt(int index) { RemoveDomChildAt(NodeType.Element, "", "PrevCert", index); }
		public void RemovePrevCert() { while (HasPrevCert()) RemovePrevCertAt(0); }
		public void AddPrevCert(MonetaryValueType newValue) { AppendDomElement("", "PrevCert", newValue); }
		public void InsertPrevCertAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "PrevCert", index, newValue); }
		public void ReplacePrevCertAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "PrevCert", index, newValue); }
		/// <summary>
		/// BalDue mirrors the GrossValue group: required once, wrapped as MonetaryValueType.
		/// </summary>
		public int GetBalDueMinCount() { return 1; }
		public int GetBalDueMaxCount() { return 1; }
		public int GetBalDueCount() { return DomChildCount(NodeType.Element, "", "BalDue"); }
		public bool HasBalDue() { return HasDomChild(NodeType.Element, "", "BalDue"); }
		public MonetaryValueType GetBalDueAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "BalDue", index)); }
		public MonetaryValueType GetBalDue() { return GetBalDueAt(0); }
		public void RemoveBalDueAt(int index) { RemoveDomChildAt(NodeType.Element, "", "BalDue", index); }
		public void RemoveBalDue() { while (HasBalDue()) RemoveBalDueAt(0); }
		public void AddBalDue(MonetaryValueType newValue) { AppendDomElement("", "BalDue", newValue); }
		public void InsertBalDueAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "BalDue", index, newValue); }
		public void ReplaceBalDueAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "BalDue", index, newValue); }
		/// <summary>
		/// RetentionOption is required once. Unlike the monetary elements, it is held as element
		/// text and surfaced as SchemaLong rather than as a wrapped node.
		/// </summary>
		public int GetRetentionOptionMinCount() { return 1; }
		public int GetRetentionOptionMaxCount() { return 1; }
		public int GetRetentionOptionCount() { return DomChildCount(NodeType.Element, "", "RetentionOption"); }
		public bool HasRetentionOption() { return HasDomChild(NodeType.Element, "", "RetentionOption"); }
		/// <summary>
		/// Takes the element's text through GetDomNodeValue and hands it to SchemaLong. No wrapper
		/// keeps the node, so changing the returned value does not change the DOM.
		/// </summary>
		public Altova.Types.SchemaLong GetRetentionOptionAt(int index) { return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RetentionOption", index))); }
		public Altova.Types.SchemaLong GetRetentionOption() { return GetRetentionOptionAt(0); }
		public void RemoveRetentionOptionAt(int index) { RemoveDomChildAt(NodeType.Element, "", "RetentionOption", index); }
		public void RemoveRetentionOption() { while (HasRetentionOption()) RemoveRetentionOptionAt(0); }
		/// <summary>
		/// Writes newValue.ToString() as the new element's text through AppendDomChild, the same
		/// text path that ContractID uses for its attribute.
		/// </summary>
		public void AddRetentionOption(Altova.Types.SchemaLong newValue) { AppendDomChild(NodeType.Element, "", "RetentionOption", newValue.ToString()); }
		public void InsertRetentionOptionAt(Altova.Types.SchemaLong newValue, int index) { InsertDomChildAt(NodeType.Element, "", "RetentionOption", index, newValue.ToString()); }
		public void ReplaceRetentionOptionAt(Altova.Types.SchemaLong newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "RetentionOption", index, newValue.ToString()); }
		/// <summary>
		/// RetentionAmountManual has bounds 0 and 1, so it is optional. When it is present it is a
		/// MonetaryValueType like the required amounts.
		/// </summary>
		public int GetRetentionAmountManualMinCount() { return 0; }
		public int GetRetentionAmountManualMaxCount() { return 1; }
		public int GetRetentionAmountManualCount() { return DomChildCount(NodeType.Element, "", "RetentionAmountManual"); }
		public bool HasRetentionAmountManual() { return HasDomChild(NodeType.Element, "", "RetentionAmountManual"); }
		/// <summary>
		/// Wraps the index-th match. Call HasRetentionAmountManual first to learn whether one
		/// exists.
		/// </summary>
		public MonetaryValueType GetRetentionAmountManualAt(int index) { return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "RetentionAmountManual", index)); }
		public MonetaryValueType GetRetentionAmountManual() { return GetRetentionAmountManualAt(0); }
		public void RemoveRetentionAmountManualAt(int index) { RemoveDomChildAt(NodeType.Element, "", "RetentionAmountManual", index); }
		/// <summary>
		/// Removes every RetentionAmountManual child one by one from index 0. When there are none,
		/// nothing happens.
		/// </summary>
		public void RemoveRetentionAmountManual() { while (HasRetentionAmountManual()) RemoveRetentionAmountManualAt(0); }
		public void AddRetentionAmountManual(MonetaryValueType newValue) { AppendDomElement("", "RetentionAmountManual", newValue); }
		public void InsertRetentionAmountManualAt(MonetaryValueType newValue, int index) { InsertDomElementAt("", "RetentionAmountManual", index, newValue); }
		public void ReplaceRetentionAmountManualAt(MonetaryValueType newValue, int index) { ReplaceDomElementAt("", "RetentionAmountManual", index, newValue); }
		/// <summary>
		/// RetentionAmountRound has bounds 0 and 1, so it is optional. It is the only child
		/// surfaced as a RoundingType.
		/// </summary>
		public int GetRetentionAmountRoundMinCount() { return 0; }
		public int GetRetentionAmountRoundMaxCount() { return 1; }
		public int GetRetentionAmountRoundCount() { return DomChildCount(NodeType.Element, "", "RetentionAmountRound"); }
		public bool HasRetentionAmountRound() { return HasDomChild(NodeType.Element, "", "RetentionAmountRound"); }
		/// <summary>
		/// Builds a new RoundingType over the index-th RetentionAmountRound element on each call.
		/// </summary>
		public RoundingType GetRetentionAmountRoundAt(int index) { return new RoundingType(GetDomChildAt(NodeType.Element, "", "RetentionAmountRound", index)); }
		public RoundingType GetRetentionAmountRound() { return GetRetentionAmountRoundAt(0); }
		public void RemoveRetentionAmountRoundAt(int index) { RemoveDomChildAt(NodeType.Element, "", "RetentionAmountRound", index); }
		/// <summary>
		/// Removes index 0 and checks again, repeating until HasRetentionAmountRound is false.
		/// </summary>
		public void RemoveRetentionAmountRound() { while (HasRetentionAmountRound()) RemoveRetentionAmountRoundAt(0); }
		/// <summary>
		/// Appends the RoundingType wrapper through AppendDomElement, matching how the monetary Add
		/// methods pass their wrappers.
		/// </summary>
		public void AddRetentionAmountRound(RoundingType newValue) { AppendDomElement("", "RetentionAmountRound", newValue); }
		public void InsertRetentionAmountRoundAt(RoundingType newValue, int index) { InsertDomElementAt("", "RetentionAmountRound", index, newValue); }
		/// <summary>
		/// Replaces the index-th RetentionAmountRound element with the given RoundingType through
		/// ReplaceDomElementAt, using the same index meaning as the getter.
		/// </summary>
		public void ReplaceRetentionAmountRoundAt(RoundingType newValue, int index) { ReplaceDomElementAt("", "RetentionAmountRound", index, newValue); }
	}// end RetentionType

}// end namespace CaltaDor
