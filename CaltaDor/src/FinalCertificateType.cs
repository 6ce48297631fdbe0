/*
 * Wraps one certificate XML element as a typed view over its DOM node, so callers can count, read,
 * add, insert, replace and remove one attribute and a set of child elements by name. Each accessor
 * group maps a single child name onto Altova.Node base helpers, passing the node kind and the
 * local name. Simple values travel as text through GetDomNodeValue on read and ToString on write,
 * while structured children are wrapped in their own Node subclasses built from the child DOM
 * node. AdjustPrefix walks the attribute and most child groups in a fixed order, recursing into
 * structured children. The fixed min and max counts are reported but not consulted by the add or
 * insert methods.
 */
namespace CaltaDor {
	using System;
	using Altova.Types;
	using System.Xml;
	
	
	
	/// <summary>
	/// Declares no fields of its own, so whatever state exists lives in the base class built from
	/// the constructor argument. Every accessor goes through base helpers at call time, so each
	/// result reflects the DOM as it stands at that moment. Wrapper objects returned by getters are
	/// created fresh on every call rather than cached.
	/// </summary>
	public class FinalCertificateType : Altova.Node	{
		#region Constructors
		/// <summary>
		/// The four constructors only forward to the matching base constructors: none, an
		/// XmlDocument, an XmlNode, or another Altova.Node. None of them creates any child element,
		/// so required children such as Form or Works must be added by the caller after
		/// construction.
		/// </summary>
		public FinalCertificateType() { }
			
		public FinalCertificateType(XmlDocument doc) : base(doc) { }
			
		public FinalCertificateType(XmlNode node) : base(node) { }
		
		public FinalCertificateType(Altova.Node node) : base(node) { }
		#endregion // Constructors

		#region Required by XMLSpy's DOM interface, do NOT modify!

		/// <summary>
		/// Visits each named group in a fixed order, the IsConvertedForm attribute first and then
		/// the elements. For every occurrence it calls InternalAdjustPrefix on that node, and for
		/// structured children it also builds the matching wrapper and calls its AdjustPrefix, so
		/// the adjustment reaches their descendants. Text-valued groups stop after the single
		/// InternalAdjustPrefix call.
		/// </summary>
		public override void AdjustPrefix()  {
			int nCount;
			
			// An element cannot carry two attributes with the same name under XML rules, so this
			// count is 0 or 1 and the loop below runs at most once.
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
				// The second argument is false only for this attribute group; every element group
				// below passes true.
				InternalAdjustPrefix(DOMNode, false);
			}
			nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				InternalAdjustPrefix(DOMNode, true);
				// Form has nested content, so after the Form node itself is adjusted a
				// FormDescriptor wrapper is built around it and its own AdjustPrefix carries the
				// work down into Form's children. The wrapper is discarded when the iteration
				// ends.
				FormDescriptor tmp = new FormDescriptor(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
				// IssueDate is read as text elsewhere in this class, so only the element node
				// itself needs adjusting and no wrapper recursion follows.
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SeqNumber", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
				InternalAdjustPrefix(DOMNode, true);
				// IssuedBy, Employer, Contractor and Works all share the ContactType wrapper, so
				// the recursion for each of these four groups follows the same ContactType logic.
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
				InternalAdjustPrefix(DOMNode, true);
				// IssuedTo is the one group here whose max count is unbounded, so this loop may
				// run many times; each occurrence gets its own IssuedToType wrapper, used for one
				// AdjustPrefix call and then dropped.
				IssuedToType tmp = new IssuedToType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
				InternalAdjustPrefix(DOMNode, true);
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
				InternalAdjustPrefix(DOMNode, true);
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				InternalAdjustPrefix(DOMNode, true);
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
				// ContractDated, ContractReference, DateCreated, DraftNumber, IsIssued,
				// IssueReason, IsBRIROVIOCrestHidden and IssuedFormLogoID are all text-valued, so
				// their loops adjust only the element node.
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractReference", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DateCreated", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DraftNumber", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsIssued", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueReason", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IsBRIROVIOCrestHidden");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "VAT");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "VAT", i);
				InternalAdjustPrefix(DOMNode, true);
				// VAT, ContractSum and Payment recurse through VATType, MonetaryValueType and
				// PaymentType respectively. PayableOn further down has a dedicated type too but
				// gets no recursion step, matching its accessors, which build PayableOnType from
				// the element's text.
				VATType tmp = new VATType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractSum");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractSum", i);
				InternalAdjustPrefix(DOMNode, true);
				MonetaryValueType tmp = new MonetaryValueType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Payment");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Payment", i);
				InternalAdjustPrefix(DOMNode, true);
				PaymentType tmp = new PaymentType(DOMNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ToContractor");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ToContractor", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "PayableOn");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "PayableOn", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "FinalDateOfPayment");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "FinalDateOfPayment", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "AccompanyingDocument");
			for (int i = 0; i < nCount; i++)
			{
				// AccompanyingDocument is the last group visited. A new child group added to this
				// class needs its own loop here, plus a wrapper recursion step whenever its
				// accessors build a Node subclass from the child node.
				XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "AccompanyingDocument", i);
				InternalAdjustPrefix(DOMNode, true);
			}
		}
		#endregion // Required by XMLSpy's DOM interface, do NOT modify!

		#region GetMinCount/GetMaxCount IsConvertedForm 
		/// <summary>
		/// Min and max of 1 describe IsConvertedForm as a required single attribute. These are
		/// constants and never look at the DOM, so they say what the schema expects, not what the
		/// current node holds.
		/// </summary>
		public int GetIsConvertedFormMinCount() {
			return 1;
		}
		
		public int GetIsConvertedFormMaxCount() {
			return 1;
		}
		
		/// <summary>
		/// Counts matching attributes on this node; given unique attribute names the result is 0 or
		/// 1.
		/// </summary>
		public int GetIsConvertedFormCount() {
			 return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		public bool HasIsConvertedForm() {
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}

		/// <summary>
		/// Reads the attribute text through GetDomNodeValue and wraps it in a SchemaBoolean. For an
		/// attribute group only index 0 can name an existing node.
		/// </summary>
		public SchemaBoolean GetIsConvertedFormAt(int index)  {
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		/// <summary>
		/// Shortcut for the first occurrence. Every single-valued group in this class follows the
		/// same pattern of a plain getter forwarding to its At variant with index 0.
		/// </summary>
		public SchemaBoolean GetIsConvertedForm() {
			return GetIsConvertedFormAt(0);
		}

		public void RemoveIsConvertedFormAt(int index) {
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		/// <summary>
		/// Removal always targets index 0 inside a loop on HasIsConvertedForm, so it stops only
		/// once no match is left. Deleting at a rising index would skip nodes, because positions
		/// shift down after each delete.
		/// </summary>
		public void RemoveIsConvertedForm() {
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		/// <summary>
		/// The attribute value becomes newValue.ToString(); this method does not check
		/// GetIsConvertedFormCount or the max count before calling AppendDomChild.
		/// </summary>
		public void AddIsConvertedForm(SchemaBoolean newValue) 
		{
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}
		
		
		public void InsertIsConvertedFormAt(SchemaBoolean newValue, int index) 
		{
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		
		
		/// <summary>
		/// To change an existing value, replacing at index 0 avoids the remove-then-add pair and
		/// keeps the single attribute in place.
		/// </summary>
		public void ReplaceIsConvertedFormAt(SchemaBoolean newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount IsConvertedForm 
		
		#region GetMinCount/GetMaxCount Form 
		/// <summary>
		/// Form is required and single per these constants. Since no constructor creates it,
		/// building a certificate from scratch means calling AddForm with a FormDescriptor.
		/// </summary>
		public int GetFormMinCount() {
			return 1;
		}
		
		public int GetFormMaxCount() {
			return 1;
		}
		
		public int GetFormCount() {
			 return DomChildCount(NodeType.Element, "", "Form");
		}

		public bool HasForm() {
			return HasDomChild(NodeType.Element, "", "Form");
		}

		/// <summary>
		/// Returns a FormDescriptor built from the child DOM node itself rather than from its text,
		/// so Form's nested content stays reachable through that wrapper.
		/// </summary>
		public FormDescriptor GetFormAt(int index) {
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		public FormDescriptor GetForm() {
			return GetFormAt(0);
		}

		public void RemoveFormAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}

		public void RemoveForm() {
			while (HasForm())
				RemoveFormAt(0);
		}

		/// <summary>
		/// Structured children go through AppendDomElement with the wrapper object instead of
		/// AppendDomChild with text, so the argument must be a FormDescriptor and not a string.
		/// </summary>
		public void AddForm(FormDescriptor newValue) 
		{
			AppendDomElement("", "Form", newValue);
		}
		
		
		public void InsertFormAt(FormDescriptor newValue, int index) 
		{
			InsertDomElementAt("", "Form", index, newValue);
		}
		
		
		/// <summary>
		/// Swaps the Form at the given index for the node held by newValue; with a max of 1, index
		/// 0 is the only position that a well-formed certificate uses.
		/// </summary>
		public void ReplaceFormAt(FormDescriptor newValue, int index) 
		{
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount Form 
		
		#region GetMinCount/GetMaxCount DueDate 
		/// <summary>
		/// DueDate is optional, min 0 and max 1, and is read and written as a SchemaString rather
		/// than as a date type, so these accessors do not parse or format dates.
		/// </summary>
		public int GetDueDateMinCount() {
			return 0;
		}
		
		public int GetDueDateMaxCount() {
			return 1;
		}
		
		public int GetDueDateCount() {
			 return DomChildCount(NodeType.Element, "", "DueDate");
		}

		public bool HasDueDate() {
			return HasDomChild(NodeType.Element, "", "DueDate");
		}

		public SchemaString GetDueDateAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DueDate", index)));
		}

		/// <summary>
		/// For an optional element like DueDate, check HasDueDate first, because this asks
		/// GetDomChildAt for position 0 whether or not such a child exists.
		/// </summary>
		public SchemaString GetDueDate() {
			return GetDueDateAt(0);
		}

		public void RemoveDueDateAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "DueDate", index);
		}

		/// <summary>
		/// Clears every DueDate child, not just the first, by repeatedly removing index 0 until
		/// HasDueDate is false.
		/// </summary>
		public void RemoveDueDate() {
			while (HasDueDate())
				RemoveDueDateAt(0);
		}

		/// <summary>
		/// Appends a DueDate element whose text is newValue.ToString(). No count check happens
		/// here, so calling it while one already exists leaves two, above GetDueDateMaxCount; use
		/// RemoveDueDate first or ReplaceDueDateAt with index 0 to change the value.
		/// </summary>
		public void AddDueDate(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "DueDate", newValue.ToString());
		}
		
		
		public void InsertDueDateAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "DueDate", index, newValue.ToString());
		}
		
		
		public void ReplaceDueDateAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "DueDate", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount DueDate 
		
		#region GetMinCount/GetMaxCount IssueDate 
		/// <summary>
		/// IssueDate is optional with at most one occurrence, and like DueDate it is handled purely
		/// as a SchemaString.
		/// </summary>
		public int GetIssueDateMinCount() {
			return 0;
		}
		
		public int GetIssueDateMaxCount() {
			return 1;
		}
		
		public int GetIssueDateCount() {
			 return DomChildCount(NodeType.Element, "", "IssueDate");
		}

		public bool HasIssueDate() {
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}

		public SchemaString GetIssueDateAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}

		/// <summary>
		/// Check HasIssueDate before calling this, since IssueDate has a min count of 0.
		/// </summary>
		public SchemaString GetIssueDate() {
			return GetIssueDateAt(0);
		}

		public void RemoveIssueDateAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}

		public void RemoveIssueDate() {
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}

		public void AddIssueDate(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}
		
		
		public void InsertIssueDateAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		
		
		public void ReplaceIssueDateAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount IssueDate 
		
		#region GetMinCount/GetMaxCount SeqNumber 
		/// <summary>
		/// SeqNumber is optional and single. Its text is wrapped in a SchemaLong on read, and the
		/// SchemaLong's ToString supplies the element text on write.
		/// </summary>
		public int GetSeqNumberMinCount() {
			return 0;
		}
		
		public int GetSeqNumberMaxCount() {
			return 1;
		}
		
		public int GetSeqNumberCount() {
			 return DomChildCount(NodeType.Element, "", "SeqNumber");
		}

		public bool HasSeqNumber() {
			return HasDomChild(NodeType.Element, "", "SeqNumber");
		}

		/// <summary>
		/// The number is taken from the element text each time; nothing in this class caches or
		/// validates it.
		/// </summary>
		public SchemaLong GetSeqNumberAt(int index)  {
			return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}

		public SchemaLong GetSeqNumber() {
			return GetSeqNumberAt(0);
		}

		public void RemoveSeqNumberAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}

		public void RemoveSeqNumber() {
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}

		public void AddSeqNumber(SchemaLong newValue) 
		{
			AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}
		
		
		public void InsertSeqNumberAt(SchemaLong newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		
		
		public void ReplaceSeqNumberAt(SchemaLong newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount SeqNumber 
		
		#region GetMinCount/GetMaxCount IssuedBy 
		/// <summary>
		/// IssuedBy is optional and single, and is returned as a ContactType wrapping the child
		/// node, the same type used for Employer, Contractor and Works.
		/// </summary>
		public int GetIssuedByMinCount() {
			return 0;
		}
		
		public int GetIssuedByMaxCount() {
			return 1;
		}
		
		public int GetIssuedByCount() {
			 return DomChildCount(NodeType.Element, "", "IssuedBy");
		}

		public bool HasIssuedBy() {
			return HasDomChild(NodeType.Element, "", "IssuedBy");
		}

		public ContactType GetIssuedByAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}

		public ContactType GetIssuedBy() {
			return GetIssuedByAt(0);
		}

		public void RemoveIssuedByAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
		}

		public void RemoveIssuedBy() {
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}

		public void AddIssuedBy(ContactType newValue) 
		{
			// Appends the node held by the ContactType; with a max of 1, callers must remove any
			// existing IssuedBy first to keep the count within limits.
			AppendDomElement("", "IssuedBy", newValue);
		}
		
		
		public void InsertIssuedByAt(ContactType newValue, int index) 
		{
			InsertDomElementAt("", "IssuedBy", index, newValue);
		}
		
		
		public void ReplaceIssuedByAt(ContactType newValue, int index) 
		{
			ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount IssuedBy 
		
		#region GetMinCount/GetMaxCount IssuedTo 
		/// <summary>
		/// IssuedTo has min 0 and a max of Int32.MaxValue, 2147483647, standing for no practical
		/// upper bound; it is the only repeating group in this class.
		/// </summary>
		public int GetIssuedToMinCount() {
			return 0;
		}
		
		public int GetIssuedToMaxCount() {
			return System.Int32.MaxValue;
		}
		
		public int GetIssuedToCount() {
			 return DomChildCount(NodeType.Element, "", "IssuedTo");
		}

		public bool HasIssuedTo() {
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}

		/// <summary>
		/// Index selects among the IssuedTo children in DOM order; iterate from 0 to
		/// GetIssuedToCount minus 1 to visit every one.
		/// </summary>
		public IssuedToType GetIssuedToAt(int index) {
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}

		/// <summary>
		/// Returns only the first IssuedTo; with several recipients the rest are reachable only
		/// through GetIssuedToAt.
		/// </summary>
		public IssuedToType GetIssuedTo() {
			return GetIssuedToAt(0);
		}

		public void RemoveIssuedToAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}

		/// <summary>
		/// With three IssuedTo children the loop removes index 0 three times, the count going 3, 2,
		/// 1, 0, after which HasIssuedTo is false and the loop ends.
		/// </summary>
		public void RemoveIssuedTo() {
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		public void AddIssuedTo(IssuedToType newValue) 
		{
			AppendDomElement("", "IssuedTo", newValue);
		}
		
		
		public void InsertIssuedToAt(IssuedToType newValue, int index) 
		{
			// Inserting at a position among existing IssuedTo children is meaningful here because
			// the group repeats, unlike the single-valued groups where index 0 is the only real
			// position.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}
		
		
		public void ReplaceIssuedToAt(IssuedToType newValue, int index) 
		{
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount IssuedTo 
		
		#region GetMinCount/GetMaxCount Employer 
		/// <summary>
		/// Employer is optional and single, wrapped as ContactType like IssuedBy.
		/// </summary>
		public int GetEmployerMinCount() {
			return 0;
		}
		
		public int GetEmployerMaxCount() {
			return 1;
		}
		
		public int GetEmployerCount() {
			 return DomChildCount(NodeType.Element, "", "Employer");
		}

		public bool HasEmployer() {
			return HasDomChild(NodeType.Element, "", "Employer");
		}

		public ContactType GetEmployerAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
		}

		public ContactType GetEmployer() {
			return GetEmployerAt(0);
		}

		public void RemoveEmployerAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Employer", index);
		}

		public void RemoveEmployer() {
			while (HasEmployer())
				RemoveEmployerAt(0);
		}

		public void AddEmployer(ContactType newValue) 
		{
			AppendDomElement("", "Employer", newValue);
		}
		
		
		public void InsertEmployerAt(ContactType newValue, int index) 
		{
			InsertDomElementAt("", "Employer", index, newValue);
		}
		
		
		public void ReplaceEmployerAt(ContactType newValue, int index) 
		{
			ReplaceDomElementAt("", "Employer", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount Employer 
		
		#region GetMinCount/GetMaxCount Contractor 
		/// <summary>
		/// Contractor is optional and single, also a ContactType; note that ToContractor further
		/// down is a separate boolean element, not this one.
		/// </summary>
		public int GetContractorMinCount() {
			return 0;
		}
		
		public int GetContractorMaxCount() {
			return 1;
		}
		
		public int GetContractorCount() {
			 return DomChildCount(NodeType.Element, "", "Contractor");
		}

		public bool HasContractor() {
			return HasDomChild(NodeType.Element, "", "Contractor");
		}

		public ContactType GetContractorAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
		}

		public ContactType GetContractor() {
			return GetContractorAt(0);
		}

		public void RemoveContractorAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
		}

		public void RemoveContractor() {
			while (HasContractor())
				RemoveContractorAt(0);
		}

		public void AddContractor(ContactType newValue) 
		{
			AppendDomElement("", "Contractor", newValue);
		}
		
		
		public void InsertContractorAt(ContactType newValue, int index) 
		{
			InsertDomElementAt("", "Contractor", index, newValue);
		}
		
		
		public void ReplaceContractorAt(ContactType newValue, int index) 
		{
			ReplaceDomElementAt("", "Contractor", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount Contractor 
		
		#region GetMinCount/GetMaxCount Works 
		/// <summary>
		/// Works is required, min 1 and max 1, yet reuses ContactType, the same wrapper as the
		/// three optional contact groups above.
		/// </summary>
		public int GetWorksMinCount() {
			return 1;
		}
		
		public int GetWorksMaxCount() {
			return 1;
		}
		
		public int GetWorksCount() {
			 return DomChildCount(NodeType.Element, "", "Works");
		}

		public bool HasWorks() {
			return HasDomChild(NodeType.Element, "", "Works");
		}

		public ContactType GetWorksAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
		}

		public ContactType GetWorks() {
			return GetWorksAt(0);
		}

		public void RemoveWorksAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Works", index);
		}

		public void RemoveWorks() {
			while (HasWorks())
				RemoveWorksAt(0);
		}

		public void AddWorks(ContactType newValue) 
		{
			AppendDomElement("", "Works", newValue);
		}
		
		
		public void InsertWorksAt(ContactType newValue, int index) 
		{
			InsertDomElementAt("", "Works", index, newValue);
		}
		
		
		public void ReplaceWorksAt(ContactType newValue, int index) 
		{
			ReplaceDomElementAt("", "Works", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount Works 
		
		#region GetMinCount/GetMaxCount ContractDated 
		/// <summary>
		/// ContractDated is required and single and is handled as a SchemaString, so any date text
		/// is stored and returned unchanged by these accessors.
		/// </summary>
		public int GetContractDatedMinCount() {
			return 1;
		}
		
		public int GetContractDatedMaxCount() {
			return 1;
		}
		
		public int GetContractDatedCount() {
			 return DomChildCount(NodeType.Element, "", "ContractDated");
		}

		public bool HasContractDated() {
			return HasDomChild(NodeType.Element, "", "ContractDated");
		}

		public SchemaString GetContractDatedAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
		}

		public SchemaString GetContractDated() {
			return GetContractDatedAt(0);
		}

		public void RemoveContractDatedAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
		}

		public void RemoveContractDated() {
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}

		public void AddContractDated(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
		}
		
		
		public void InsertContractDatedAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		
		
		public void ReplaceContractDatedAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount ContractDated 
		
		#region GetMinCount/GetMaxCount ContractReference 
		/// <summary>
		/// ContractReference is required and single, read and written as a SchemaString.
		/// </summary>
		public int GetContractReferenceMinCount() {
			return 1;
		}
		
		public int GetContractReferenceMaxCount() {
			return 1;
		}
		
		public int GetContractReferenceCount() {
			 return DomChildCount(NodeType.Element, "", "ContractReference");
		}

		public bool HasContractReference() {
			return HasDomChild(NodeType.Element, "", "ContractReference");
		}

		public SchemaString GetContractReferenceAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
		}

		public SchemaString GetContractReference() {
			return GetContractReferenceAt(0);
		}

		public void RemoveContractReferenceAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
		}

		public void RemoveContractReference() {
			while (HasContractReference())
				RemoveContractReferenceAt(0);
		}

		public void AddContractReference(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
		}
		
		
		public void InsertContractReferenceAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		
		
		public void ReplaceContractReferenceAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount ContractReference 
		
		#region GetMinCount/GetMaxCount DateCreated 
		/// <summary>
		/// DateCreated is required and single; like the other dates here it goes through
		/// SchemaString with no date parsing.
		/// </summary>
		public int GetDateCreatedMinCount() {
			return 1;
		}
		
		public int GetDateCreatedMaxCount() {
			return 1;
		}
		
		public int GetDateCreatedCount() {
			 return DomChildCount(NodeType.Element, "", "DateCreated");
		}

		public bool HasDateCreated() {
			return HasDomChild(NodeType.Element, "", "DateCreated");
		}

		public SchemaString GetDateCreatedAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
		}

		public SchemaString GetDateCreated() {
			return GetDateCreatedAt(0);
		}

		public void RemoveDateCreatedAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
		}

		public void RemoveDateCreated() {
			while (HasDateCreated())
				RemoveDateCreatedAt(0);
		}

		public void AddDateCreated(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
		}
		
		
		public void InsertDateCreatedAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		
		
		public void ReplaceDateCreatedAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount DateCreated 
		
		#region GetMinCount/GetMaxCount DraftNumber 
		/// <summary>
		/// DraftNumber is optional and single and uses SchemaLong, the same numeric wrapper as
		/// SeqNumber.
		/// </summary>
		public int GetDraftNumberMinCount() {
			return 0;
		}
		
		public int GetDraftNumberMaxCount() {
			return 1;
		}
		
		public int GetDraftNumberCount() {
			 return DomChildCount(NodeType.Element, "", "DraftNumber");
		}

		public bool HasDraftNumber() {
			return HasDomChild(NodeType.Element, "", "DraftNumber");
		}

		public SchemaLong GetDraftNumberAt(int index)  {
			return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}

		/// <summary>
		/// Check HasDraftNumber first, since DraftNumber has a min count of 0.
		/// </summary>
		public SchemaLong GetDraftNumber() {
			return GetDraftNumberAt(0);
		}

		public void RemoveDraftNumberAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
		}

		public void RemoveDraftNumber() {
			while (HasDraftNumber())
				RemoveDraftNumberAt(0);
		}

		public void AddDraftNumber(SchemaLong newValue) 
		{
			AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
		}
		
		
		public void InsertDraftNumberAt(SchemaLong newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		
		
		public void ReplaceDraftNumberAt(SchemaLong newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount DraftNumber 
		
		#region GetMinCount/GetMaxCount IsIssued 
		/// <summary>
		/// IsIssued is a required child element holding a SchemaBoolean, unlike IsConvertedForm,
		/// which is an attribute; the two use different NodeType values in every helper call.
		/// </summary>
		public int GetIsIssuedMinCount() {
			return 1;
		}
		
		public int GetIsIssuedMaxCount() {
			return 1;
		}
		
		public int GetIsIssuedCount() {
			 return DomChildCount(NodeType.Element, "", "IsIssued");
		}

		public bool HasIsIssued() {
			return HasDomChild(NodeType.Element, "", "IsIssued");
		}

		/// <summary>
		/// Wraps the element text in a SchemaBoolean on each call.
		/// </summary>
		public SchemaBoolean GetIsIssuedAt(int index)  {
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}

		public SchemaBoolean GetIsIssued() {
			return GetIsIssuedAt(0);
		}

		public void RemoveIsIssuedAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}

		public void RemoveIsIssued() {
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}

		public void AddIsIssued(SchemaBoolean newValue) 
		{
			AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
		}
		
		
		public void InsertIsIssuedAt(SchemaBoolean newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		
		
		public void ReplaceIsIssuedAt(SchemaBoolean newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount IsIssued 
		
		#region GetMinCount/GetMaxCount IssueReason 
		/// <summary>
		/// IssueReason is required and single, stored as plain SchemaString text.
		/// </summary>
		public int GetIssueReasonMinCount() {
			return 1;
		}
		
		public int GetIssueReasonMaxCount() {
			return 1;
		}
		
		public int GetIssueReasonCount() {
			 return DomChildCount(NodeType.Element, "", "IssueReason");
		}

		public bool HasIssueReason() {
			return HasDomChild(NodeType.Element, "", "IssueReason");
		}

		public SchemaString GetIssueReasonAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
		}

		public SchemaString GetIssueReason() {
			return GetIssueReasonAt(0);
		}

		public void RemoveIssueReasonAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
		}

		public void RemoveIssueReason() {
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}

		public void AddIssueReason(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
		}
		
		
		public void InsertIssueReasonAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		
		
		public void ReplaceIssueReasonAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount IssueReason 
		
		#region GetMinCount/GetMaxCount IsBRIROVIOCrestHidden 
		/// <summary>
		/// IsBRIROVIOCrestHidden is optional, with 0 or 1 allowed.
		/// </summary>
		public int GetIsBRIROVIOCrestHiddenMinCount() {
			return 0;
		}
		
		public int GetIsBRIROVIOCrestHiddenMaxCount() {
			return 1;
		}
		
		public int GetIsBRIROVIOCrestHiddenCount() {
			 return DomChildCount(NodeType.Element, "", "IsBRIROVIOCrestHidden");
		}

		public bool HasIsBRIROVIOCrestHidden() {
			return HasDomChild(NodeType.Element, "", "IsBRIROVIOCrestHidden");
		}

		/// <summary>
		/// Reads the element text and wraps it in a SchemaBoolean, the same way as IsIssued and
		/// ToContractor.
		/// </summary>
		public SchemaBoolean GetIsBRIROVIOCrestHiddenAt(int index)  {
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index)));
		}

		/// <summary>
		/// Fails when the element is absent. Check HasIsBRIROVIOCrestHidden first.
		/// </summary>
		public SchemaBoolean GetIsBRIROVIOCrestHidden() {
			return GetIsBRIROVIOCrestHiddenAt(0);
		}

		public void RemoveIsBRIROVIOCrestHiddenAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index);
		}

		/// <summary>
		/// Removes every IsBRIROVIOCrestHidden child by repeatedly deleting index 0; after this,
		/// HasIsBRIROVIOCrestHidden returns false.
		/// </summary>
		public void RemoveIsBRIROVIOCrestHidden() {
			while (HasIsBRIROVIOCrestHidden())
				RemoveIsBRIROVIOCrestHiddenAt(0);
		}

		public void AddIsBRIROVIOCrestHidden(SchemaBoolean newValue) 
		{
			AppendDomChild(NodeType.Element, "", "IsBRIROVIOCrestHidden", newValue.ToString());
		}
		
		
		public void InsertIsBRIROVIOCrestHiddenAt(SchemaBoolean newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index, newValue.ToString());
		}
		
		
		public void ReplaceIsBRIROVIOCrestHiddenAt(SchemaBoolean newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount IsBRIROVIOCrestHidden 
		
		#region GetMinCount/GetMaxCount IssuedFormLogoID 
		/// <summary>
		/// IssuedFormLogoID is optional and single and is kept as a SchemaString rather than as a
		/// number.
		/// </summary>
		public int GetIssuedFormLogoIDMinCount() {
			return 0;
		}
		
		public int GetIssuedFormLogoIDMaxCount() {
			return 1;
		}
		
		public int GetIssuedFormLogoIDCount() {
			 return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		}

		public bool HasIssuedFormLogoID() {
			return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}

		public SchemaString GetIssuedFormLogoIDAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}

		public SchemaString GetIssuedFormLogoID() {
			return GetIssuedFormLogoIDAt(0);
		}

		public void RemoveIssuedFormLogoIDAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
		}

		public void RemoveIssuedFormLogoID() {
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt(0);
		}

		public void AddIssuedFormLogoID(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
		}
		
		
		public void InsertIssuedFormLogoIDAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		
		
		public void ReplaceIssuedFormLogoIDAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount IssuedFormLogoID 
		
		#region GetMinCount/GetMaxCount VAT 
		/// <summary>
		/// VAT is required and single and is exposed as a VATType wrapping the child node, so its
		/// inner content is reached through that wrapper.
		/// </summary>
		public int GetVATMinCount() {
			return 1;
		}
		
		public int GetVATMaxCount() {
			return 1;
		}
		
		public int GetVATCount() {
			 return DomChildCount(NodeType.Element, "", "VAT");
		}

		public bool HasVAT() {
			return HasDomChild(NodeType.Element, "", "VAT");
		}

		public VATType GetVATAt(int index) {
			return new VATType(GetDomChildAt(NodeType.Element, "", "VAT", index));
		}

		public VATType GetVAT() {
			return GetVATAt(0);
		}

		public void RemoveVATAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "VAT", index);
		}

		public void RemoveVAT() {
			while (HasVAT())
				RemoveVATAt(0);
		}

		public void AddVAT(VATType newValue) 
		{
			// Appends the node held by the VATType through AppendDomElement, so the argument must
			// be a VATType built beforehand.
			AppendDomElement("", "VAT", newValue);
		}
		
		
		public void InsertVATAt(VATType newValue, int index) 
		{
			InsertDomElementAt("", "VAT", index, newValue);
		}
		
		
		public void ReplaceVATAt(VATType newValue, int index) 
		{
			ReplaceDomElementAt("", "VAT", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount VAT 
		
		#region GetMinCount/GetMaxCount ContractSum 
		/// <summary>
		/// ContractSum is required and single, exposed as a MonetaryValueType wrapping the child
		/// node.
		/// </summary>
		public int GetContractSumMinCount() {
			return 1;
		}
		
		public int GetContractSumMaxCount() {
			return 1;
		}
		
		public int GetContractSumCount() {
			 return DomChildCount(NodeType.Element, "", "ContractSum");
		}

		public bool HasContractSum() {
			return HasDomChild(NodeType.Element, "", "ContractSum");
		}

		public MonetaryValueType GetContractSumAt(int index) {
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "ContractSum", index));
		}

		public MonetaryValueType GetContractSum() {
			return GetContractSumAt(0);
		}

		public void RemoveContractSumAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ContractSum", index);
		}

		public void RemoveContractSum() {
			while (HasContractSum())
				RemoveContractSumAt(0);
		}

		public void AddContractSum(MonetaryValueType newValue) 
		{
			AppendDomElement("", "ContractSum", newValue);
		}
		
		
		public void InsertContractSumAt(MonetaryValueType newValue, int index) 
		{
			InsertDomElementAt("", "ContractSum", index, newValue);
		}
		
		
		public void ReplaceContractSumAt(MonetaryValueType newValue, int index) 
		{
			ReplaceDomElementAt("", "ContractSum", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount ContractSum 
		
		#region GetMinCount/GetMaxCount Payment 
		/// <summary>
		/// Payment is required and single, exposed as a PaymentType wrapping the child node.
		/// </summary>
		public int GetPaymentMinCount() {
			return 1;
		}
		
		public int GetPaymentMaxCount() {
			return 1;
		}
		
		public int GetPaymentCount() {
			 return DomChildCount(NodeType.Element, "", "Payment");
		}

		public bool HasPayment() {
			return HasDomChild(NodeType.Element, "", "Payment");
		}

		public PaymentType GetPaymentAt(int index) {
			return new PaymentType(GetDomChildAt(NodeType.Element, "", "Payment", index));
		}

		public PaymentType GetPayment() {
			return GetPaymentAt(0);
		}

		public void RemovePaymentAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Payment", index);
		}

		public void RemovePayment() {
			while (HasPayment())
				RemovePaymentAt(0);
		}

		public void AddPayment(PaymentType newValue) 
		{
			AppendDomElement("", "Payment", newValue);
		}
		
		
		public void InsertPaymentAt(PaymentType newValue, int index) 
		{
			InsertDomElementAt("", "Payment", index, newValue);
		}
		
		
		public void ReplacePaymentAt(PaymentType newValue, int index) 
		{
			ReplaceDomElementAt("", "Payment", index, newValue);
		}
		#endregion // GetMinCount/GetMaxCount Payment 
		
		#region GetMinCount/GetMaxCount ToContractor 
		/// <summary>
		/// ToContractor is a required boolean element, read as SchemaBoolean from its text.
		/// </summary>
		public int GetToContractorMinCount() {
			return 1;
		}
		
		public int GetToContractorMaxCount() {
			return 1;
		}
		
		public int GetToContractorCount() {
			 return DomChildCount(NodeType.Element, "", "ToContractor");
		}

		public bool HasToContractor() {
			return HasDomChild(NodeType.Element, "", "ToContractor");
		}

		public SchemaBoolean GetToContractorAt(int index)  {
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ToContractor", index)));
		}

		public SchemaBoolean GetToContractor() {
			return GetToContractorAt(0);
		}

		public void RemoveToContractorAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ToContractor", index);
		}

		public void RemoveToContractor() {
			while (HasToContractor())
				RemoveToContractorAt(0);
		}

		public void AddToContractor(SchemaBoolean newValue) 
		{
			AppendDomChild(NodeType.Element, "", "ToContractor", newValue.ToString());
		}
		
		
		public void InsertToContractorAt(SchemaBoolean newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "ToContractor", index, newValue.ToString());
		}
		
		
		public void ReplaceToContractorAt(SchemaBoolean newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "ToContractor", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount ToContractor 
		
		#region GetMinCount/GetMaxCount PayableOn 
		/// <summary>
		/// PayableOn is required and single.
		/// </summary>
		public int GetPayableOnMinCount() {
			return 1;
		}
		
		public int GetPayableOnMaxCount() {
			return 1;
		}
		
		public int GetPayableOnCount() {
			 return DomChildCount(NodeType.Element, "", "PayableOn");
		}

		public bool HasPayableOn() {
			return HasDomChild(NodeType.Element, "", "PayableOn");
		}

		/// <summary>
		/// PayableOnType is built from the element text returned by GetDomNodeValue, not from the
		/// node, so it acts as a simple value type; writes likewise store newValue.ToString()
		/// through AppendDomChild, like the other text groups.
		/// </summary>
		public PayableOnType GetPayableOnAt(int index)  {
			return new PayableOnType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "PayableOn", index)));
		}

		public PayableOnType GetPayableOn() {
			return GetPayableOnAt(0);
		}

		public void RemovePayableOnAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "PayableOn", index);
		}

		public void RemovePayableOn() {
			while (HasPayableOn())
				RemovePayableOnAt(0);
		}

		public void AddPayableOn(PayableOnType newValue) 
		{
			// Passes newValue.ToString() as the element text, so the PayableOnType must render the
			// text form expected for this element.
			AppendDomChild(NodeType.Element, "", "PayableOn", newValue.ToString());
		}
		
		
		public void InsertPayableOnAt(PayableOnType newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "PayableOn", index, newValue.ToString());
		}
		
		
		public void ReplacePayableOnAt(PayableOnType newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "PayableOn", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount PayableOn 
		
		#region GetMinCount/GetMaxCount FinalDateOfPayment 
		/// <summary>
		/// FinalDateOfPayment is optional and single, handled as a SchemaString.
		/// </summary>
		public int GetFinalDateOfPaymentMinCount() {
			return 0;
		}
		
		public int GetFinalDateOfPaymentMaxCount() {
			return 1;
		}
		
		public int GetFinalDateOfPaymentCount() {
			 return DomChildCount(NodeType.Element, "", "FinalDateOfPayment");
		}

		public bool HasFinalDateOfPayment() {
			return HasDomChild(NodeType.Element, "", "FinalDateOfPayment");
		}

		public SchemaString GetFinalDateOfPaymentAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index)));
		}

		public SchemaString GetFinalDateOfPayment() {
			return GetFinalDateOfPaymentAt(0);
		}

		public void RemoveFinalDateOfPaymentAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index);
		}

		public void RemoveFinalDateOfPayment() {
			while (HasFinalDateOfPayment())
				RemoveFinalDateOfPaymentAt(0);
		}

		public void AddFinalDateOfPayment(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "FinalDateOfPayment", newValue.ToString());
		}
		
		
		public void InsertFinalDateOfPaymentAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index, newValue.ToString());
		}
		
		
		public void ReplaceFinalDateOfPaymentAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount FinalDateOfPayment 
		
		#region GetMinCount/GetMaxCount AccompanyingDocument 
		/// <summary>
		/// AccompanyingDocument is optional with at most one occurrence, and is stored as plain
		/// text rather than as a structured child.
		/// </summary>
		public int GetAccompanyingDocumentMinCount() {
			return 0;
		}
		
		public int GetAccompanyingDocumentMaxCount() {
			return 1;
		}
		
		public int GetAccompanyingDocumentCount() {
			 return DomChildCount(NodeType.Element, "", "AccompanyingDocument");
		}

		public bool HasAccompanyingDocument() {
			return HasDomChild(NodeType.Element, "", "AccompanyingDocument");
		}

		public SchemaString GetAccompanyingDocumentAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "AccompanyingDocument", index)));
		}

		public SchemaString GetAccompanyingDocument() {
			return GetAccompanyingDocumentAt(0);
		}

		public void RemoveAccompanyingDocumentAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "AccompanyingDocument", index);
		}

		public void RemoveAccompanyingDocument() {
			while (HasAccompanyingDocument())
				RemoveAccompanyingDocumentAt(0);
		}

		public void AddAccompanyingDocument(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "AccompanyingDocument", newValue.ToString());
		}
		
		
		public void InsertAccompanyingDocumentAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "AccompanyingDocument", index, newValue.ToString());
		}
		
		
		public void ReplaceAccompanyingDocumentAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "AccompanyingDocument", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount AccompanyingDocument 
		
		#region GetMinCount/GetMaxCount FormVersion 
		/// <summary>
		/// FormVersion is optional and single and is read and written as SchemaString text.
		/// </summary>
		public int GetFormVersionMinCount() {
			return 0;
		}
		
		public int GetFormVersionMaxCount() {
			return 1;
		}
		
		public int GetFormVersionCount() {
			 return DomChildCount(NodeType.Element, "", "FormVersion");
		}

		public bool HasFormVersion() {
			return HasDomChild(NodeType.Element, "", "FormVersion");
		}

		public SchemaString GetFormVersionAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FormVersion", index)));
		}

		/// <summary>
		/// Check HasFormVersion first, since FormVersion has a min count of 0.
		/// </summary>
		public SchemaString GetFormVersion() {
			return GetFormVersionAt(0);
		}

		public void RemoveFormVersionAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "FormVersion", index);
		}

		public void RemoveFormVersion() {
			while (HasFormVersion())
				RemoveFormVersionAt(0);
		}

		public void AddFormVersion(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "FormVersion", newValue.ToString());
		}
		
		
		public void InsertFormVersionAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "FormVersion", index, newValue.ToString());
		}
		
		
		public void ReplaceFormVersionAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "FormVersion", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount FormVersion 
		
		#region GetMinCount/GetMaxCount DatePaymentDue 
		/// <summary>
		/// DatePaymentDue is optional and single, handled as a SchemaString like the other date
		/// fields.
		/// </summary>
		public int GetDatePaymentDueMinCount() {
			return 0;
		}
		
		public int GetDatePaymentDueMaxCount() {
			return 1;
		}
		
		public int GetDatePaymentDueCount() {
			 return DomChildCount(NodeType.Element, "", "DatePaymentDue");
		}

		public bool HasDatePaymentDue() {
			return HasDomChild(NodeType.Element, "", "DatePaymentDue");
		}

		public SchemaString GetDatePaymentDueAt(int index)  {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DatePaymentDue", index)));
		}

		/// <summary>
		/// Check HasDatePaymentDue first, since DatePaymentDue has a min count of 0.
		/// </summary>
		public SchemaString GetDatePaymentDue() {
			return GetDatePaymentDueAt(0);
		}

		public void RemoveDatePaymentDueAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "DatePaymentDue", index);
		}

		/// <summary>
		/// Same index-0 removal loop as the other groups: with two DatePaymentDue children the
		/// count goes 2, 1, 0 and the loop stops.
		/// </summary>
		public void RemoveDatePaymentDue() {
			while (HasDatePaymentDue())
				RemoveDatePaymentDueAt(0);
		}

		public void AddDatePaymentDue(SchemaString newValue) 
		{
			AppendDomChild(NodeType.Element, "", "DatePaymentDue", newValue.ToString());
		}
		
		
		public void InsertDatePaymentDueAt(SchemaString newValue, int index) 
		{
			InsertDomChildAt(NodeType.Element, "", "DatePaymentDue", index, newValue.ToString());
		}
		
		
		public void ReplaceDatePaymentDueAt(SchemaString newValue, int index) 
		{
			ReplaceDomChildAt(NodeType.Element, "", "DatePaymentDue", index, newValue.ToString());
		}
		#endregion // GetMinCount/GetMaxCount DatePaymentDue 
		
	} // end FinalCertificateType

} // end namespace
