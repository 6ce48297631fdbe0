/*
 * Wraps XML DOM nodes for payment records in typed accessors, and adds two string types that run a
 * check when built. PaymentType is the parent. Its accessors turn plain-text child elements into
 * SchemaString values and wrap structured children in MonetaryValueType, PaymentAt100Type,
 * PaymentOfGoodsType or ReleasedRetentionType. PaymentAt100Type and PaymentOfGoodsType each hold
 * three attributes, converted to and from SchemaDecimal, CurrencyEnum and SchemaBoolean through
 * their string forms. AdjustPrefix runs top-down: PaymentType sets each child element's prefix,
 * then calls AdjustPrefix on a wrapper for that child, which handles the child's own contents.
 */
namespace CaltaDor {
	using System;
	using System.Xml;
	using Altova.Types;

	///<summary>representation of PayableOnType</summary>
	public class PayableOnType : Altova.Types.SchemaString {
		/// <summary>
		/// Passes the raw string to SchemaString and then runs Validate, so any check placed in
		/// Validate applies to every instance built through this constructor.
		/// </summary>
		public PayableOnType(string newValue)
			: base(newValue)
		{
			Validate();
		}
		/// <summary>
		/// Holds no checks, so any string the base class accepts is kept as given, unlike
		/// PostCodeType further down, which bounds the length.
		/// </summary>
		public void Validate()
		{
		}
	} // end class PayableOnType

	///<summary> representation of PaymentAt100Type DOM Element</summary>
	public class PaymentAt100Type : Altova.Node {
		/// <summary>
		/// The four constructors mirror the base: an empty node, one tied to an XmlDocument, or a
		/// wrapper over an existing XmlNode or Altova.Node; PaymentType uses the XmlNode form to
		/// wrap a PaymentAt100 child it has found.
		/// </summary>
		public PaymentAt100Type() : base() {}
		public PaymentAt100Type(XmlDocument doc) : base(doc) {}
		public PaymentAt100Type(XmlNode node) : base(node) {}
		public PaymentAt100Type(Altova.Node node) : base(node) {}

		/// <summary>
		/// Visits every Amount, then Currency, then IsIncluded attribute and hands each to
		/// InternalAdjustPrefix with false, where PaymentType passes true for child elements;
		/// attributes have no children, so nothing recurses from here.
		/// </summary>
		public override void AdjustPrefix() {
			int nCount;
			// Taking the count first and indexing from 0 to nCount-1 means an absent attribute
			// gives zero iterations and no lookup at all.
			nCount = DomChildCount(NodeType.Attribute, "", "Amount");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Attribute, "", "Amount", i);
				InternalAdjustPrefix(DomNode, false);
			}
			nCount = DomChildCount(NodeType.Attribute, "", "Currency");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Attribute, "", "Currency", i);
				InternalAdjustPrefix(DomNode, false);
			}
			nCount = DomChildCount(NodeType.Attribute, "", "IsIncluded");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Attribute, "", "IsIncluded", i);
				InternalAdjustPrefix(DomNode, false);
			}
		}

		// begin Amount accessor methods
		public int GetAmountMinCount() {
			// Min 0 and max 1 mark Amount as optional and single; these numbers are only reported
			// to callers, and the add, insert and replace methods below do not consult them.
			return 0;
		}

		public int GetAmountMaxCount() {
			return 1;
		}

		public int GetAmountCount() {
			// Counts matching attributes in the live DOM on each call, so the result changes as
			// soon as an add or remove runs.
			return DomChildCount(NodeType.Attribute, "", "Amount");
		}

		public bool HasAmount() {
			// RemoveAmount polls this after every deletion to decide when to stop.
			return HasDomChild(NodeType.Attribute, "", "Amount");
		}

		public Altova.Types.SchemaDecimal GetAmountAt(int index) {
			// Reads the attribute text at index and parses it into a new SchemaDecimal each time,
			// so two calls can differ if the DOM changed in between.
			return new Altova.Types.SchemaDecimal(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Amount", index)));
		}

		public Altova.Types.SchemaDecimal GetAmount() {
			// Shortcut for index 0; since Amount may be absent (min count 0), callers should check
			// HasAmount before relying on this value.
			return GetAmountAt(0);
		}

		public void RemoveAmountAt(int index) {
			// Index counts only Amount attributes, as in the other indexed calls here, not all
			// children of the node.
			RemoveDomChildAt(NodeType.Attribute, "", "Amount", index);
		}

		public void RemoveAmount() {
			// Always deletes index 0 until HasAmount is false, because each deletion shifts later
			// matches down; a rising index would skip every other match. Returns at once when none
			// exist.
			while (HasAmount())
				RemoveAmountAt(0);
		}

		public void AddAmount(Altova.Types.SchemaDecimal newValue) {
			// Writes newValue.ToString(), so the stored text is whatever SchemaDecimal prints, and
			// GetAmountAt parses that same text back.
			AppendDomChild(NodeType.Attribute, "", "Amount", newValue.ToString());
		}

		public void InsertAmountAt(Altova.Types.SchemaDecimal newValue, int index) {
			// Like AddAmount but places the new value at index among existing Amount entries
			// instead of after them.
			InsertDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
		}

		public void ReplaceAmountAt(Altova.Types.SchemaDecimal newValue, int index) {
			// Overwrites the text of the entry at index with the new value's string form; the
			// count stays the same.
			ReplaceDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
		}
		// end Amount accessor methods

		// begin Currency accessor methods
		public int GetCurrencyMinCount() {
			// Currency is optional and single, the same limits Amount reports.
			return 0;
		}

		public int GetCurrencyMaxCount() {
			return 1;
		}

		public int GetCurrencyCount() {
			return DomChildCount(NodeType.Attribute, "", "Currency");
		}

		public bool HasCurrency() {
			return HasDomChild(NodeType.Attribute, "", "Currency");
		}

		public CurrencyEnum GetCurrencyAt(int index) {
			// Builds a CurrencyEnum from the attribute text; what happens to a code outside the
			// enumeration is decided by the CurrencyEnum constructor.
			return new CurrencyEnum(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Currency", index)));
		}

		public CurrencyEnum GetCurrency() {
			return GetCurrencyAt(0);
		}

		public void RemoveCurrencyAt(int index) {
			RemoveDomChildAt(NodeType.Attribute, "", "Currency", index);
		}

		public void RemoveCurrency() {
			// Same index-0 loop as RemoveAmount, which clears every Currency entry however many
			// there are.
			while (HasCurrency())
				RemoveCurrencyAt(0);
		}

		public void AddCurrency(CurrencyEnum newValue) {
			// Stores the enumeration through its ToString, the same string form GetCurrencyAt
			// reads back.
			AppendDomChild(NodeType.Attribute, "", "Currency", newValue.ToString());
		}

		public void InsertCurrencyAt(CurrencyEnum newValue, int index) {
			InsertDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
		}

		public void ReplaceCurrencyAt(CurrencyEnum newValue, int index) {
			ReplaceDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
		}
		// end Currency accessor methods

		// begin IsIncluded accessor methods
		public int GetIsIncludedMinCount() {
			// IsIncluded is optional and single as well.
			return 0;
		}

		public int GetIsIncludedMaxCount() {
			return 1;
		}

		public int GetIsIncludedCount() {
			return DomChildCount(NodeType.Attribute, "", "IsIncluded");
		}

		public bool HasIsIncluded() {
			return HasDomChild(NodeType.Attribute, "", "IsIncluded");
		}

		public Altova.Types.SchemaBoolean GetIsIncludedAt(int index) {
			// Parses the attribute text into SchemaBoolean, so the stored text must be a form
			// SchemaBoolean's string constructor accepts.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsIncluded", index)));
		}

		public Altova.Types.SchemaBoolean GetIsIncluded() {
			return GetIsIncludedAt(0);
		}

		public void RemoveIsIncludedAt(int index) {
			RemoveDomChildAt(NodeType.Attribute, "", "IsIncluded", index);
		}

		public void RemoveIsIncluded() {
			// Index-0 removal loop, as for the other two attributes.
			while (HasIsIncluded())
				RemoveIsIncludedAt(0);
		}

		public void AddIsIncluded(Altova.Types.SchemaBoolean newValue) {
			// Writes the flag through SchemaBoolean.ToString, keeping the round trip with
			// GetIsIncludedAt.
			AppendDomChild(NodeType.Attribute, "", "IsIncluded", newValue.ToString());
		}

		public void InsertIsIncludedAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt(NodeType.Attribute, "", "IsIncluded", index, newValue.ToString());
		}

		public void ReplaceIsIncludedAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt(NodeType.Attribute, "", "IsIncluded", index, newValue.ToString());
		}
		// end IsIncluded accessor methods
	} // end of PaymentAt100Type class

	///<summary> representation of PaymentOfGoodsType DOM Element</summary>
	public class PaymentOfGoodsType : Altova.Node {
		/// <summary>
		/// Carries the same three attributes and the same accessors as PaymentAt100Type;
		/// PaymentType keeps the two as separate optional children, PaymentAt100 and
		/// PaymentOfGoods, and wraps each name with its own class.
		/// </summary>
		public PaymentOfGoodsType() : base() {}
		public PaymentOfGoodsType(XmlDocument doc) : base(doc) {}
		public PaymentOfGoodsType(XmlNode node) : base(node) {}
		public PaymentOfGoodsType(Altova.Node node) : base(node) {}

		/// <summary>
		/// Adjusts the Amount, Currency and IsIncluded attributes in that order with false, exactly
		/// as PaymentAt100Type does.
		/// </summary>
		public override void AdjustPrefix() {
			int nCount;
			nCount = DomChildCount(NodeType.Attribute, "", "Amount");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Attribute, "", "Amount", i);
				InternalAdjustPrefix(DomNode, false);
			}
			nCount = DomChildCount(NodeType.Attribute, "", "Currency");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Attribute, "", "Currency", i);
				InternalAdjustPrefix(DomNode, false);
			}
			nCount = DomChildCount(NodeType.Attribute, "", "IsIncluded");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Attribute, "", "IsIncluded", i);
				InternalAdjustPrefix(DomNode, false);
			}
		}

		// begin Amount accessor methods
		public int GetAmountMinCount() {
			// Amount here is optional and single, reported but not enforced.
			return 0;
		}

		public int GetAmountMaxCount() {
			return 1;
		}

		public int GetAmountCount() {
			return DomChildCount(NodeType.Attribute, "", "Amount");
		}

		public bool HasAmount() {
			return HasDomChild(NodeType.Attribute, "", "Amount");
		}

		public Altova.Types.SchemaDecimal GetAmountAt(int index) {
			return new Altova.Types.SchemaDecimal(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Amount", index)));
		}

		public Altova.Types.SchemaDecimal GetAmount() {
			return GetAmountAt(0);
		}

		public void RemoveAmountAt(int index) {
			RemoveDomChildAt(NodeType.Attribute, "", "Amount", index);
		}

		public void RemoveAmount() {
			// Deletes index 0 repeatedly until HasAmount turns false.
			while (HasAmount())
				RemoveAmountAt(0);
		}

		public void AddAmount(Altova.Types.SchemaDecimal newValue) {
			AppendDomChild(NodeType.Attribute, "", "Amount", newValue.ToString());
		}

		public void InsertAmountAt(Altova.Types.SchemaDecimal newValue, int index) {
			InsertDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
		}

		public void ReplaceAmountAt(Altova.Types.SchemaDecimal newValue, int index) {
			ReplaceDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
		}
		// end Amount accessor methods

		// begin Currency accessor methods
		public int GetCurrencyMinCount() {
			return 0;
		}

		public int GetCurrencyMaxCount() {
			return 1;
		}

		public int GetCurrencyCount() {
			return DomChildCount(NodeType.Attribute, "", "Currency");
		}

		public bool HasCurrency() {
			return HasDomChild(NodeType.Attribute, "", "Currency");
		}

		public CurrencyEnum GetCurrencyAt(int index) {
			// Converts the attribute text through the CurrencyEnum string constructor.
			return new CurrencyEnum(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Currency", index)));
		}

		public CurrencyEnum GetCurrency() {
			return GetCurrencyAt(0);
		}

		public void RemoveCurrencyAt(int index) {
			RemoveDomChildAt(NodeType.Attribute, "", "Currency", index);
		}

		public void RemoveCurrency() {
			while (HasCurrency())
				RemoveCurrencyAt(0);
		}

		public void AddCurrency(CurrencyEnum newValue) {
			AppendDomChild(NodeType.Attribute, "", "Currency", newValue.ToString());
		}

		public void InsertCurrencyAt(CurrencyEnum newValue, int index) {
			InsertDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
		}

		public void ReplaceCurrencyAt(CurrencyEnum newValue, int index) {
			ReplaceDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
		}
		// end Currency accessor methods

		// begin IsIncluded accessor methods
		public int GetIsIncludedMinCount() {
			return 0;
		}

		public int GetIsIncludedMaxCount() {
			return 1;
		}

		public int GetIsIncludedCount() {
			return DomChildCount(NodeType.Attribute, "", "IsIncluded");
		}

		public bool HasIsIncluded() {
			return HasDomChild(NodeType.Attribute, "", "IsIncluded");
		}

		public Altova.Types.SchemaBoolean GetIsIncludedAt(int index) {
			// Converts the attribute text through the SchemaBoolean string constructor.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsIncluded", index)));
		}

		public Altova.Types.SchemaBoolean GetIsIncluded() {
			return GetIsIncludedAt(0);
		}

		public void RemoveIsIncludedAt(int index) {
			RemoveDomChildAt(NodeType.Attribute, "", "IsIncluded", index);
		}

		public void RemoveIsIncluded() {
			while (HasIsIncluded())
				RemoveIsIncludedAt(0);
		}

		public void AddIsIncluded(Altova.Types.SchemaBoolean newValue) {
			AppendDomChild(NodeType.Attribute, "", "IsIncluded", newValue.ToString());
		}

		public void InsertIsIncludedAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt(NodeType.Attribute, "", "IsIncluded", index, newValue.ToString());
		}

		public void ReplaceIsIncludedAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt(NodeType.Attribute, "", "IsIncluded", index, newValue.ToString());
		}
		// end IsIncluded accessor methods
	} // end of PaymentOfGoodsType class

	///<summary> representation of PaymentType DOM Element</summary>
	public class PaymentType : Altova.Node {
		/// <summary>
		/// Constructors mirror the base; PaymentType only reads and writes its own children, so the
		/// parent that holds it is outside this class.
		/// </summary>
		public PaymentType() : base() {}
		public PaymentType(XmlDocument doc) : base(doc) {}
		public PaymentType(XmlNode node) : base(node) {}
		public PaymentType(Altova.Node node) : base(node) {}

		/// <summary>
		/// Walks the child elements in a fixed order, SerialNumber through GrossPayment, calling
		/// InternalAdjustPrefix with true on each, then, for the structured ones, wrapping the same
		/// node and calling its AdjustPrefix so nested attributes and elements are handled too.
		/// </summary>
		public override void AdjustPrefix() {
			int nCount;
			nCount = DomChildCount(NodeType.Element, "", "SerialNumber");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "SerialNumber", i);
				// SerialNumber and NetPaymentWords are plain text, so they get only the prefix
				// step and no recursion.
				InternalAdjustPrefix(DomNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "PrevCertAmount");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "PrevCertAmount", i);
				// The element's own prefix is set before its wrapper adjusts anything inside it;
				// the same two steps repeat for each money element below.
				InternalAdjustPrefix(DomNode, true);
				new MonetaryValueType(DomNode).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "PrevNoticeAmount");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "PrevNoticeAmount", i);
				InternalAdjustPrefix(DomNode, true);
				new MonetaryValueType(DomNode).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "NetPayment");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "NetPayment", i);
				InternalAdjustPrefix(DomNode, true);
				new MonetaryValueType(DomNode).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "NetPaymentWords");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "NetPaymentWords", i);
				InternalAdjustPrefix(DomNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "PaymentAt100");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "PaymentAt100", i);
				InternalAdjustPrefix(DomNode, true);
				// PaymentAt100Type.AdjustPrefix then handles that child's three attributes.
				new PaymentAt100Type(DomNode).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "PaymentOfGoods");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "PaymentOfGoods", i);
				InternalAdjustPrefix(DomNode, true);
				new PaymentOfGoodsType(DomNode).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ReleasedRetention");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "ReleasedRetention", i);
				InternalAdjustPrefix(DomNode, true);
				// ReleasedRetentionType supplies the recursion for this child, so its contents
				// follow whatever that class's AdjustPrefix does.
				new ReleasedRetentionType(DomNode).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "GrossPayment");
			for (int i = 0; i < nCount; i++) {
				XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "GrossPayment", i);
				InternalAdjustPrefix(DomNode, true);
				new MonetaryValueType(DomNode).AdjustPrefix();
			}
		}

		// begin SerialNumber accessor methods
		public int GetSerialNumberMinCount() {
			// Of the nine children, four report min count 0 (SerialNumber, PaymentAt100,
			// PaymentOfGoods, ReleasedRetention) and five report 1 (PrevCertAmount,
			// PrevNoticeAmount, NetPayment, NetPaymentWords, GrossPayment).
			return 0;
		}

		public int GetSerialNumberMaxCount() {
			return 1;
		}

		public int GetSerialNumberCount() {
			return DomChildCount(NodeType.Element, "", "SerialNumber");
		}

		public bool HasSerialNumber() {
			return HasDomChild(NodeType.Element, "", "SerialNumber");
		}

		public Altova.Types.SchemaString GetSerialNumberAt(int index) {
			// Element text becomes a SchemaString; for a text-only element this is its content.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SerialNumber", index)));
		}

		public Altova.Types.SchemaString GetSerialNumber() {
			return GetSerialNumberAt(0);
		}

		public void RemoveSerialNumberAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "SerialNumber", index);
		}

		public void RemoveSerialNumber() {
			// Removes every SerialNumber by deleting index 0 until none remain.
			while (HasSerialNumber())
				RemoveSerialNumberAt(0);
		}

		public void AddSerialNumber(Altova.Types.SchemaString newValue) {
			// Text children go through AppendDomChild with a string, while structured children
			// below use AppendDomElement with a wrapper object.
			AppendDomChild(NodeType.Element, "", "SerialNumber", newValue.ToString());
		}

		public void InsertSerialNumberAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "SerialNumber", index, newValue.ToString());
		}

		public void ReplaceSerialNumberAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "SerialNumber", index, newValue.ToString());
		}
		// end SerialNumber accessor methods

		// begin PrevCertAmount accessor methods
		public int GetPrevCertAmountMinCount() {
			// Min and max both 1 mark PrevCertAmount as required once; RemovePrevCertAmount can
			// still delete it, so code that removes it has to add one back to meet that count.
			return 1;
		}

		public int GetPrevCertAmountMaxCount() {
			return 1;
		}

		public int GetPrevCertAmountCount() {
			return DomChildCount(NodeType.Element, "", "PrevCertAmount");
		}

		public bool HasPrevCertAmount() {
			return HasDomChild(NodeType.Element, "", "PrevCertAmount");
		}

		public CaltaDor.MonetaryValueType GetPrevCertAmountAt(int index) {
			// Wraps the found element itself in a MonetaryValueType instead of parsing text, so
			// the wrapper's own accessors reach the nested content.
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "PrevCertAmount", index));
		}

		public CaltaDor.MonetaryValueType GetPrevCertAmount() {
			return GetPrevCertAmountAt(0);
		}

		public void RemovePrevCertAmountAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "PrevCertAmount", index);
		}

		public void RemovePrevCertAmount() {
			// Clears every PrevCertAmount even though one is expected, leaving the count at zero.
			while (HasPrevCertAmount())
				RemovePrevCertAmountAt(0);
		}

		public void AddPrevCertAmount(CaltaDor.MonetaryValueType newValue) {
			// AppendDomElement takes the wrapper rather than a string; the element name
			// PrevCertAmount comes from this call, not from newValue.
			AppendDomElement("", "PrevCertAmount", newValue);
		}

		public void InsertPrevCertAmountAt(CaltaDor.MonetaryValueType newValue, int index) {
			InsertDomElementAt("", "PrevCertAmount", index, newValue);
		}

		public void ReplacePrevCertAmountAt(CaltaDor.MonetaryValueType newValue, int index) {
			// Puts newValue's element in place of the PrevCertAmount at index, keeping the count
			// unchanged.
			ReplaceDomElementAt("", "PrevCertAmount", index, newValue);
		}
		// end PrevCertAmount accessor methods

		// begin PrevNoticeAmount accessor methods
		public int GetPrevNoticeAmountMinCount() {
			// PrevNoticeAmount is also required once and handled exactly like PrevCertAmount.
			return 1;
		}

		public int GetPrevNoticeAmountMaxCount() {
			return 1;
		}

		public int GetPrevNoticeAmountCount() {
			return DomChildCount(NodeType.Element, "", "PrevNoticeAmount");
		}

		public bool HasPrevNoticeAmount() {
			return HasDomChild(NodeType.Element, "", "PrevNoticeAmount");
		}

		public CaltaDor.MonetaryValueType GetPrevNoticeAmountAt(int index) {
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "PrevNoticeAmount", index));
		}

		public CaltaDor.MonetaryValueType GetPrevNoticeAmount() {
			return GetPrevNoticeAmountAt(0);
		}

		public void RemovePrevNoticeAmountAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "PrevNoticeAmount", index);
		}

		public void RemovePrevNoticeAmount() {
			while (HasPrevNoticeAmount())
				RemovePrevNoticeAmountAt(0);
		}

		public void AddPrevNoticeAmount(CaltaDor.MonetaryValueType newValue) {
			AppendDomElement("", "PrevNoticeAmount", newValue);
		}

		public void InsertPrevNoticeAmountAt(CaltaDor.MonetaryValueType newValue, int index) {
			InsertDomElementAt("", "PrevNoticeAmount", index, newValue);
		}

		public void ReplacePrevNoticeAmountAt(CaltaDor.MonetaryValueType newValue, int index) {
			ReplaceDomElementAt("", "PrevNoticeAmount", index, newValue);
		}
		// end PrevNoticeAmount accessor methods

		// begin NetPayment accessor methods
		public int GetNetPaymentMinCount() {
			// NetPayment is required once and wrapped as MonetaryValueType like the other amounts.
			return 1;
		}

		public int GetNetPaymentMaxCount() {
			return 1;
		}

		public int GetNetPaymentCount() {
			return DomChildCount(NodeType.Element, "", "NetPayment");
		}

		public bool HasNetPayment() {
			return HasDomChild(NodeType.Element, "", "NetPayment");
		}

		public CaltaDor.MonetaryValueType GetNetPaymentAt(int index) {
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "NetPayment", index));
		}

		public CaltaDor.MonetaryValueType GetNetPayment() {
			return GetNetPaymentAt(0);
		}

		public void RemoveNetPaymentAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "NetPayment", index);
		}

		public void RemoveNetPayment() {
			while (HasNetPayment())
				RemoveNetPaymentAt(0);
		}

		public void AddNetPayment(CaltaDor.MonetaryValueType newValue) {
			AppendDomElement("", "NetPayment", newValue);
		}

		public void InsertNetPaymentAt(CaltaDor.MonetaryValueType newValue, int index) {
			InsertDomElementAt("", "NetPayment", index, newValue);
		}

		public void ReplaceNetPaymentAt(CaltaDor.MonetaryValueType newValue, int index) {
			ReplaceDomElementAt("", "NetPayment", index, newValue);
		}
		// end NetPayment accessor methods

		// begin NetPaymentWords accessor methods
		public int GetNetPaymentWordsMinCount() {
			// NetPaymentWords is required once and is text, not a MonetaryValueType, so it uses
			// the string-based calls.
			return 1;
		}

		public int GetNetPaymentWordsMaxCount() {
			return 1;
		}

		public int GetNetPaymentWordsCount() {
			return DomChildCount(NodeType.Element, "", "NetPaymentWords");
		}

		public bool HasNetPaymentWords() {
			return HasDomChild(NodeType.Element, "", "NetPaymentWords");
		}

		public Altova.Types.SchemaString GetNetPaymentWordsAt(int index) {
			// Returns the element's text as a SchemaString, with no link to the NetPayment value.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NetPaymentWords", index)));
		}

		public Altova.Types.SchemaString GetNetPaymentWords() {
			return GetNetPaymentWordsAt(0);
		}

		public void RemoveNetPaymentWordsAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "NetPaymentWords", index);
		}

		public void RemoveNetPaymentWords() {
			while (HasNetPaymentWords())
				RemoveNetPaymentWordsAt(0);
		}

		public void AddNetPaymentWords(Altova.Types.SchemaString newValue) {
			// Appends the text form of newValue as a new NetPaymentWords element.
			AppendDomChild(NodeType.Element, "", "NetPaymentWords", newValue.ToString());
		}

		public void InsertNetPaymentWordsAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "NetPaymentWords", index, newValue.ToString());
		}

		public void ReplaceNetPaymentWordsAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "NetPaymentWords", index, newValue.ToString());
		}
		// end NetPaymentWords accessor methods

		// begin PaymentAt100 accessor methods
		public int GetPaymentAt100MinCount() {
			// PaymentAt100 is optional; when absent, GetPaymentAt100Count is 0 and AdjustPrefix
			// skips it.
			return 0;
		}

		public int GetPaymentAt100MaxCount() {
			return 1;
		}

		public int GetPaymentAt100Count() {
			return DomChildCount(NodeType.Element, "", "PaymentAt100");
		}

		public bool HasPaymentAt100() {
			return HasDomChild(NodeType.Element, "", "PaymentAt100");
		}

		public CaltaDor.PaymentAt100Type GetPaymentAt100At(int index) {
			// Wraps the found element in PaymentAt100Type, whose accessors then read its
			// attributes.
			return new CaltaDor.PaymentAt100Type(GetDomChildAt(NodeType.Element, "", "PaymentAt100", index));
		}

		public CaltaDor.PaymentAt100Type GetPaymentAt100() {
			return GetPaymentAt100At(0);
		}

		public void RemovePaymentAt100At(int index) {
			RemoveDomChildAt(NodeType.Element, "", "PaymentAt100", index);
		}

		public void RemovePaymentAt100() {
			while (HasPaymentAt100())
				RemovePaymentAt100At(0);
		}

		public void AddPaymentAt100(CaltaDor.PaymentAt100Type newValue) {
			// Appends the wrapper's element under the name PaymentAt100.
			AppendDomElement("", "PaymentAt100", newValue);
		}

		public void InsertPaymentAt100At(CaltaDor.PaymentAt100Type newValue, int index) {
			InsertDomElementAt("", "PaymentAt100", index, newValue);
		}

		public void ReplacePaymentAt100At(CaltaDor.PaymentAt100Type newValue, int index) {
			ReplaceDomElementAt("", "PaymentAt100", index, newValue);
		}
		// end PaymentAt100 accessor methods

		// begin PaymentOfGoods accessor methods
		public int GetPaymentOfGoodsMinCount() {
			// PaymentOfGoods is optional and single, like PaymentAt100.
			return 0;
		}

		public int GetPaymentOfGoodsMaxCount() {
			return 1;
		}

		public int GetPaymentOfGoodsCount() {
			return DomChildCount(NodeType.Element, "", "PaymentOfGoods");
		}

		public bool HasPaymentOfGoods() {
			return HasDomChild(NodeType.Element, "", "PaymentOfGoods");
		}

		public CaltaDor.PaymentOfGoodsType GetPaymentOfGoodsAt(int index) {
			return new CaltaDor.PaymentOfGoodsType(GetDomChildAt(NodeType.Element, "", "PaymentOfGoods", index));
		}

		public CaltaDor.PaymentOfGoodsType GetPaymentOfGoods() {
			return GetPaymentOfGoodsAt(0);
		}

		public void RemovePaymentOfGoodsAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "PaymentOfGoods", index);
		}

		public void RemovePaymentOfGoods() {
			while (HasPaymentOfGoods())
				RemovePaymentOfGoodsAt(0);
		}

		public void AddPaymentOfGoods(CaltaDor.PaymentOfGoodsType newValue) {
			AppendDomElement("", "PaymentOfGoods", newValue);
		}

		public void InsertPaymentOfGoodsAt(CaltaDor.PaymentOfGoodsType newValue, int index) {
			InsertDomElementAt("", "PaymentOfGoods", index, newValue);
		}

		public void ReplacePaymentOfGoodsAt(CaltaDor.PaymentOfGoodsType newValue, int index) {
			ReplaceDomElementAt("", "PaymentOfGoods", index, newValue);
		}
		// end PaymentOfGoods accessor methods

		// begin ReleasedRetention accessor methods
		public int GetReleasedRetentionMinCount() {
			// ReleasedRetention is optional and single.
			return 0;
		}

		public int GetReleasedRetentionMaxCount() {
			return 1;
		}

		public int GetReleasedRetentionCount() {
			return DomChildCount(NodeType.Element, "", "ReleasedRetention");
		}

		public bool HasReleasedRetention() {
			return HasDomChild(NodeType.Element, "", "ReleasedRetention");
		}

		public CaltaDor.ReleasedRetentionType GetReleasedRetentionAt(int index) {
			// Wraps the found element in ReleasedRetentionType so that class's accessors apply to
			// it.
			return new CaltaDor.ReleasedRetentionType(GetDomChildAt(NodeType.Element, "", "ReleasedRetention", index));
		}

		public CaltaDor.ReleasedRetentionType GetReleasedRetention() {
			return GetReleasedRetentionAt(0);
		}

		public void RemoveReleasedRetentionAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ReleasedRetention", index);
		}

		public void RemoveReleasedRetention() {
			while (HasReleasedRetention())
				RemoveReleasedRetentionAt(0);
		}

		public void AddReleasedRetention(CaltaDor.ReleasedRetentionType newValue) {
			AppendDomElement("", "ReleasedRetention", newValue);
		}

		public void InsertReleasedRetentionAt(CaltaDor.ReleasedRetentionType newValue, int index) {
			InsertDomElementAt("", "ReleasedRetention", index, newValue);
		}

		public void ReplaceReleasedRetentionAt(CaltaDor.ReleasedRetentionType newValue, int index) {
			ReplaceDomElementAt("", "ReleasedRetention", index, newValue);
		}
		// end ReleasedRetention accessor methods

		// begin GrossPayment accessor methods
		public int GetGrossPaymentMinCount() {
			// GrossPayment is required once and, like NetPayment, is a MonetaryValueType.
			return 1;
		}

		public int GetGrossPaymentMaxCount() {
			return 1;
		}

		public int GetGrossPaymentCount() {
			return DomChildCount(NodeType.Element, "", "GrossPayment");
		}

		public bool HasGrossPayment() {
			return HasDomChild(NodeType.Element, "", "GrossPayment");
		}

		public CaltaDor.MonetaryValueType GetGrossPaymentAt(int index) {
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "GrossPayment", index));
		}

		public CaltaDor.MonetaryValueType GetGrossPayment() {
			return GetGrossPaymentAt(0);
		}

		public void RemoveGrossPaymentAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "GrossPayment", index);
		}

		public void RemoveGrossPayment() {
			// Same index-0 loop, which removes every GrossPayment present.
			while (HasGrossPayment())
				RemoveGrossPaymentAt(0);
		}

		public void AddGrossPayment(CaltaDor.MonetaryValueType newValue) {
			AppendDomElement("", "GrossPayment", newValue);
		}

		public void InsertGrossPaymentAt(CaltaDor.MonetaryValueType newValue, int index) {
			InsertDomElementAt("", "GrossPayment", index, newValue);
		}

		public void ReplaceGrossPaymentAt(CaltaDor.MonetaryValueType newValue, int index) {
			// Replaces the GrossPayment at index with newValue's element, leaving the count as it
			// was.
			ReplaceDomElementAt("", "GrossPayment", index, newValue);
		}
		// end GrossPayment accessor methods
	} // end of PaymentType class

	///<summary>representation of PostCodeType</summary>
	public class PostCodeType : Altova.Types.SchemaString {
		/// <summary>
		/// Base stores the string first, so Validate can read it through Value.
		/// </summary>
		public PostCodeType(string newValue)
			: base(newValue)
		{
			// Runs the length check from the constructor, so a value of the wrong length throws
			// before the object can be used.
			Validate();
		}
		/// <summary>
		/// Throws System.Exception with "Too short" or "Too long" when the length of Value falls
		/// outside GetMinLength to GetMaxLength, inclusive at both ends; for example "12345678" has
		/// length 8, not above 8, and passes, while "123456789" has length 9 and throws "Too long".
		/// </summary>
		public void Validate()
		{
			// With a minimum of 0 this test cannot fail for a non-null string, since no length is
			// below 0; the empty string passes.
			if (Value.Length < GetMinLength()) {
				throw new System.Exception("Too short");
			}
			// A value longer than 8 characters is rejected here, whatever its content.
			if (Value.Length > GetMaxLength()) {
				throw new System.Exception("Too long");
			}
		}
		/// <summary>
		/// Validate reads both bounds through these methods, which fixes the accepted range at 0 to
		/// 8 characters.
		/// </summary>
		public int GetMinLength() {
			return 0;
		}
		public int GetMaxLength() {
			return 8;
		}
	} // end class PostCodeType

} // end of CaltaDor namespace
