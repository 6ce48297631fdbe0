namespace CaltaDor {
	/// <summary>
	/// Definition of some type
	/// </summary>
	public class StatementOfRetentionType : Altova.Node
	{
		#region Constructors and destructors

		/// <summary>
		/// The parameterless constructor passes nothing to the base, so whether this wrapper has a
		/// backing node before use depends on Altova.Node. The typed accessors below all read and
		/// write through the base DOM helpers.
		/// </summary>
		public StatementOfRetentionType() : base()
		{
		}
		
		/// <summary>
		/// This wraps a whole XmlDocument. Every accessor below works on the child nodes of
		/// whatever node the base class ends up holding, not on a private copy.
		/// </summary>
		public StatementOfRetentionType(System.Xml.XmlDocument doc) : base(doc)
		{
		}
		/// <summary>
		/// This wraps an existing XmlNode in place. The accessors read and change that node's
		/// children directly, so changes show up in the owning XmlDocument.
		/// </summary>
		public StatementOfRetentionType(System.Xml.XmlNode node) : base(node)
		{
		}
		/// <summary>
		/// This rewraps a node already held by another Altova wrapper. Both wrappers then refer to
		/// the same DOM content.
		/// </summary>
		public StatementOfRetentionType(Altova.Node node) : base(node)
		{
		}

		#endregion // Constructors and destructors

		#region Methods

		/// <summary>
		/// Adjusts prefixes of all child nodes recursively. New prefixes are assigned using
		/// the Altova DOM's registered namespaces.
		/// </summary>
		public override void AdjustPrefix() {
		
			// Attributes are handled before elements. IsConvertedForm is the only attribute here,
			// and it gets false as the second argument, unlike every element below. Every name in
			// this method is looked up with an empty namespace, so children must be unqualified to
			// be found.
			int count = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int i = 0; i < count; ++i) {
				// Plain attribute values have no children, so nothing is recursed into after the
				// prefix is set.
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i), false);
			}
	
		
			// Each complex child is given its own prefix first and then wrapped in its typed class
			// to adjust its descendants. Dropping the nested AdjustPrefix call would leave the
			// subtree's prefixes as they were.
			count = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < count; ++i) {
			   // A new wrapper is built over the live DOM node on each pass. It holds no state of
			   // its own, so nothing is cached between iterations.
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new FormDescriptor(DOMNode)).AdjustPrefix();
			}
		
			// Simple-valued elements only get their own prefix adjusted. Their text content has no
			// children to recurse into.
			count = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SeqNumber", i), true);
			}
		
			// IssuedBy, Employer, Contractor and Works all use the ContactType wrapper for
			// recursion. A change to one of those element types must keep them sharing ContactType
			// or update each loop here.
			count = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new ContactType(DOMNode)).AdjustPrefix();
			}
		
			// IssuedTo may repeat without limit, so this loop can run many times, unlike the
			// zero-or-one elements around it.
			count = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new IssuedToType(DOMNode)).AdjustPrefix();
			}
		
			count = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new ContactType(DOMNode)).AdjustPrefix();
			}
		
			count = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new ContactType(DOMNode)).AdjustPrefix();
			}
		
			// Works is wrapped as ContactType, the same type as the party elements. The GetWorks
			// accessors below return that type too.
			count = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Works", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new ContactType(DOMNode)).AdjustPrefix();
			}
		
			count = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractDated", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractReference", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DateCreated", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DraftNumber", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsIssued", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueReason", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "InterimCertNo");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "InterimCertNo", i), true);
			}
		
			// Retention recurses through RetentionType, and Total, which sits beside it, recurses
			// through RetentionMoneyType. Swapping the wrappers would walk the subtree with the
			// wrong child names.
			count = DomChildCount(NodeType.Element, "", "Retention");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Retention", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new RetentionType(DOMNode)).AdjustPrefix();
			}
		
			count = DomChildCount(NodeType.Element, "", "Total");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Total", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new RetentionMoneyType(DOMNode)).AdjustPrefix();
			}
		
			count = DomChildCount(NodeType.Element, "", "FullRetentionPercentage");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "FullRetentionPercentage", i), true);
			}
		
			count = DomChildCount(NodeType.Element, "", "HalfRetentionPercentage");
			for (int i = 0; i < count; ++i) {
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "HalfRetentionPercentage", i), true);
			}
		
			// OtherDeductions is the last child visited. It recurses through the Deductions
			// wrapper.
			count = DomChildCount(NodeType.Element, "", "OtherDeductions");
			for (int i = 0; i < count; ++i) {
			   System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "OtherDeductions", i);
			   InternalAdjustPrefix(DOMNode, true);
			   (new Deductions(DOMNode)).AdjustPrefix();
			}
		}
		/// <summary>
		/// IsConvertedForm is stored as an attribute, although the trailing comments here call it
		/// an element. Its count is 0 or 1 however many times Add is called, since an element can
		/// hold one attribute of a given name.
		/// </summary>
		public int GetIsConvertedFormMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetIsConvertedFormMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		/// <summary>
		/// The count comes from the live DOM and is not compared with the min and max above. A
		/// document can break those limits, and this method just reports what is there.
		/// </summary>
		public int GetIsConvertedFormCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}
	    
		public bool HasIsConvertedForm() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}
	
		/// <summary>
		/// The attribute text is parsed as SchemaBoolean by the Altova type. The value this returns
		/// for text that is not a valid boolean depends on that type.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index) {
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}
		/// <summary>
		/// Always index 0, so with at most one occurrence this is the single value. Call
		/// HasIsConvertedForm first, because what happens when it is absent depends on
		/// GetDomChildAt.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedForm() { // no index
			return GetIsConvertedFormAt( 0 );
		}

		public void RemoveIsConvertedFormAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}
	
		/// <summary>
		/// This removes index 0 repeatedly until none is left, which also clears extra occurrences
		/// beyond the maximum. Each pass must actually remove a node, or the loop never ends.
		/// </summary>
		public void RemoveIsConvertedForm() { // Remove element
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt( 0 );
		}

		/// <summary>
		/// The value is written as newValue.ToString(). There is no check against the maximum of 1
		/// here.
		/// </summary>
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue) { // Append
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}

		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		/// <summary>
		/// Form is required exactly once. The min and max are fixed numbers that only describe the
		/// schema. The Add and Insert methods do not enforce them.
		/// </summary>
		public int GetFormMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetFormMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetFormCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "Form");
		}
	    
		public bool HasForm() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "Form");
		}
	
		/// <summary>
		/// This returns a new FormDescriptor over the existing child node. Edits made through it
		/// change this document.
		/// </summary>
		public FormDescriptor GetFormAt(int index) {
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}
		public FormDescriptor GetForm() { // no index
			return GetFormAt( 0 );
		}

		public void RemoveFormAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}
	
		/// <summary>
		/// Repeated removal at index 0 keeps the index valid as the list shrinks, because removing
		/// from the front shifts every remaining element down.
		/// </summary>
		public void RemoveForm() { // Remove element
			while (HasForm())
				RemoveFormAt( 0 );
		}

		/// <summary>
		/// Complex children are added as a wrapped element through AppendDomElement. Simple values
		/// use AppendDomChild with text.
		/// </summary>
		public void AddForm(FormDescriptor newValue) { // Append
			AppendDomElement("", "Form", newValue);
		}

		/// <summary>
		/// The index counts only Form children, not all children of this node.
		/// </summary>
		public void InsertFormAt(FormDescriptor newValue, int index) { // Insert at index position
			InsertDomElementAt("", "Form", index, newValue);
		}

		public void ReplaceFormAt(FormDescriptor newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		/// <summary>
		/// IssueDate is optional, and it is held as SchemaString rather than a date type. Any text
		/// is accepted and returned unchanged.
		/// </summary>
		public int GetIssueDateMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetIssueDateMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		/// <summary>
		/// Returns 0 when the optional IssueDate is missing. Callers should test this or
		/// HasIssueDate before GetIssueDate.
		/// </summary>
		public int GetIssueDateCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "IssueDate");
		}
	    
		public bool HasIssueDate() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}
	
		/// <summary>
		/// Dates are read as raw strings, so their format is not checked here.
		/// </summary>
		public Altova.Types.SchemaString GetIssueDateAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}
		public Altova.Types.SchemaString GetIssueDate() { // no index
			return GetIssueDateAt( 0 );
		}

		public void RemoveIssueDateAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}
	
		public void RemoveIssueDate() { // Remove element
			while (HasIssueDate())
				RemoveIssueDateAt( 0 );
		}

		/// <summary>
		/// This appends even when an IssueDate already exists. Calling it twice gives two
		/// occurrences, beyond the maximum of 1.
		/// </summary>
		public void AddIssueDate(Altova.Types.SchemaString newValue) { // Append
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}

		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}

		/// <summary>
		/// Replacement keeps the position among IssueDate siblings.
		/// </summary>
		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		/// <summary>
		/// SeqNumber is optional and typed as a long integer.
		/// </summary>
		public int GetSeqNumberMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetSeqNumberMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetSeqNumberCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "SeqNumber");
		}
	    
		public bool HasSeqNumber() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "SeqNumber");
		}
	
		/// <summary>
		/// Text is parsed into SchemaLong. How non-numeric or out-of-range text is handled depends
		/// on that type.
		/// </summary>
		public Altova.Types.SchemaLong GetSeqNumberAt(int index) {
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}
		public Altova.Types.SchemaLong GetSeqNumber() { // no index
			return GetSeqNumberAt( 0 );
		}

		public void RemoveSeqNumberAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}
	
		public void RemoveSeqNumber() { // Remove element
			while (HasSeqNumber())
				RemoveSeqNumberAt( 0 );
		}

		/// <summary>
		/// A long is written as its ToString() text, for example 42 becomes "42".
		/// </summary>
		public void AddSeqNumber(Altova.Types.SchemaLong newValue) { // Append
			AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}

		public void InsertSeqNumberAt(Altova.Types.SchemaLong newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}

		public void ReplaceSeqNumberAt(Altova.Types.SchemaLong newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		/// <summary>
		/// IssuedBy is optional with at most one occurrence, and it is a ContactType structure.
		/// </summary>
		public int GetIssuedByMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetIssuedByMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetIssuedByCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "IssuedBy");
		}
	    
		public bool HasIssuedBy() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "IssuedBy");
		}
	
		/// <summary>
		/// Wraps the node found at this index among the IssuedBy children. Changes through the
		/// result change this document.
		/// </summary>
		public ContactType GetIssuedByAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}
		public ContactType GetIssuedBy() { // no index
			return GetIssuedByAt( 0 );
		}

		public void RemoveIssuedByAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
		}
	
		public void RemoveIssuedBy() { // Remove element
			while (HasIssuedBy())
				RemoveIssuedByAt( 0 );
		}

		public void AddIssuedBy(ContactType newValue) { // Append
			AppendDomElement("", "IssuedBy", newValue);
		}

		public void InsertIssuedByAt(ContactType newValue, int index) { // Insert at index position
			InsertDomElementAt("", "IssuedBy", index, newValue);
		}

		public void ReplaceIssuedByAt(ContactType newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}
		/// <summary>
		/// IssuedTo is the only repeating child here. It uses IssuedToType rather than ContactType.
		/// </summary>
		public int GetIssuedToMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		/// <summary>
		/// int.MaxValue stands for no upper limit on occurrences.
		/// </summary>
		public int GetIssuedToMaxCount() { // Returns maximum number of occurrences of the element.
			return int.MaxValue;
		}

		public int GetIssuedToCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "IssuedTo");
		}
	    
		public bool HasIssuedTo() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}
	
		/// <summary>
		/// Valid indexes run from 0 to GetIssuedToCount() - 1.
		/// </summary>
		public IssuedToType GetIssuedToAt(int index) {
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}
		/// <summary>
		/// Only the first recipient is returned. Use GetIssuedToAt with GetIssuedToCount to read
		/// all of them.
		/// </summary>
		public IssuedToType GetIssuedTo() { // no index
			return GetIssuedToAt( 0 );
		}

		public void RemoveIssuedToAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}
	
		/// <summary>
		/// This removes every recipient, not just one.
		/// </summary>
		public void RemoveIssuedTo() { // Remove element
			while (HasIssuedTo())
				RemoveIssuedToAt( 0 );
		}

		/// <summary>
		/// Appends after the existing recipients, so the order of recipients follows the order they
		/// were added.
		/// </summary>
		public void AddIssuedTo(IssuedToType newValue) { // Append
			AppendDomElement("", "IssuedTo", newValue);
		}

		/// <summary>
		/// Inserting shifts the later recipients up by one index. For example, inserting at 1 into
		/// [A, B] gives [A, new, B].
		/// </summary>
		public void InsertIssuedToAt(IssuedToType newValue, int index) { // Insert at index position
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		public void ReplaceIssuedToAt(IssuedToType newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		/// <summary>
		/// Employer is optional, with 0 or 1 occurrences.
		/// </summary>
		public int GetEmployerMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetEmployerMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetEmployerCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "Employer");
		}
	    
		public bool HasEmployer() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "Employer");
		}
	
		public ContactType GetEmployerAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
		}
		public ContactType GetEmployer() { // no index
			return GetEmployerAt( 0 );
		}

		public void RemoveEmployerAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "Employer", index);
		}
	
		public void RemoveEmployer() { // Remove element
			while (HasEmployer())
				RemoveEmployerAt( 0 );
		}

		public void AddEmployer(ContactType newValue) { // Append
			AppendDomElement("", "Employer", newValue);
		}

		public void InsertEmployerAt(ContactType newValue, int index) { // Insert at index position
			InsertDomElementAt("", "Employer", index, newValue);
		}

		public void ReplaceEmployerAt(ContactType newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "Employer", index, newValue);
		}
		/// <summary>
		/// Contractor is optional, with 0 or 1 occurrences.
		/// </summary>
		public int GetContractorMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetContractorMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetContractorCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "Contractor");
		}
	    
		public bool HasContractor() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "Contractor");
		}
	
		public ContactType GetContractorAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
		}
		public ContactType GetContractor() { // no index
			return GetContractorAt( 0 );
		}

		public void RemoveContractorAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
		}
	
		public void RemoveContractor() { // Remove element
			while (HasContractor())
				RemoveContractorAt( 0 );
		}

		public void AddContractor(ContactType newValue) { // Append
			AppendDomElement("", "Contractor", newValue);
		}

		public void InsertContractorAt(ContactType newValue, int index) { // Insert at index position
			InsertDomElementAt("", "Contractor", index, newValue);
		}

		public void ReplaceContractorAt(ContactType newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "Contractor", index, newValue);
		}
		/// <summary>
		/// Works is required exactly once, although its type is ContactType like the party
		/// elements.
		/// </summary>
		public int GetWorksMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetWorksMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetWorksCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "Works");
		}
	    
		public bool HasWorks() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "Works");
		}
	
		public ContactType GetWorksAt(int index) {
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
		}
		public ContactType GetWorks() { // no index
			return GetWorksAt( 0 );
		}

		public void RemoveWorksAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "Works", index);
		}
	
		public void RemoveWorks() { // Remove element
			while (HasWorks())
				RemoveWorksAt( 0 );
		}

		public void AddWorks(ContactType newValue) { // Append
			AppendDomElement("", "Works", newValue);
		}

		public void InsertWorksAt(ContactType newValue, int index) { // Insert at index position
			InsertDomElementAt("", "Works", index, newValue);
		}

		public void ReplaceWorksAt(ContactType newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "Works", index, newValue);
		}
		/// <summary>
		/// ContractDated is required and held as plain string text, not as a parsed date.
		/// </summary>
		public int GetContractDatedMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetContractDatedMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetContractDatedCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "ContractDated");
		}
	    
		public bool HasContractDated() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "ContractDated");
		}
	
		public Altova.Types.SchemaString GetContractDatedAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
		}
		public Altova.Types.SchemaString GetContractDated() { // no index
			return GetContractDatedAt( 0 );
		}

		public void RemoveContractDatedAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
		}
	
		public void RemoveContractDated() { // Remove element
			while (HasContractDated())
				RemoveContractDatedAt( 0 );
		}

		public void AddContractDated(Altova.Types.SchemaString newValue) { // Append
			AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
		}

		public void InsertContractDatedAt(Altova.Types.SchemaString newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}

		public void ReplaceContractDatedAt(Altova.Types.SchemaString newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		/// <summary>
		/// ContractReference is required exactly once.
		/// </summary>
		public int GetContractReferenceMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetContractReferenceMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetContractReferenceCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "ContractReference");
		}
	    
		public bool HasContractReference() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "ContractReference");
		}
	
		public Altova.Types.SchemaString GetContractReferenceAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
		}
		public Altova.Types.SchemaString GetContractReference() { // no index
			return GetContractReferenceAt( 0 );
		}

		public void RemoveContractReferenceAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
		}
	
		public void RemoveContractReference() { // Remove element
			while (HasContractReference())
				RemoveContractReferenceAt( 0 );
		}

		public void AddContractReference(Altova.Types.SchemaString newValue) { // Append
			AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
		}

		public void InsertContractReferenceAt(Altova.Types.SchemaString newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}

		public void ReplaceContractReferenceAt(Altova.Types.SchemaString newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		/// <summary>
		/// DateCreated is required and stored as an unparsed string.
		/// </summary>
		public int GetDateCreatedMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetDateCreatedMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetDateCreatedCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "DateCreated");
		}
	    
		public bool HasDateCreated() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "DateCreated");
		}
	
		public Altova.Types.SchemaString GetDateCreatedAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
		}
		public Altova.Types.SchemaString GetDateCreated() { // no index
			return GetDateCreatedAt( 0 );
		}

		public void RemoveDateCreatedAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
		}
	
		public void RemoveDateCreated() { // Remove element
			while (HasDateCreated())
				RemoveDateCreatedAt( 0 );
		}

		public void AddDateCreated(Altova.Types.SchemaString newValue) { // Append
			AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
		}

		public void InsertDateCreatedAt(Altova.Types.SchemaString newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}

		public void ReplaceDateCreatedAt(Altova.Types.SchemaString newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		/// <summary>
		/// DraftNumber is optional and typed as a long.
		/// </summary>
		public int GetDraftNumberMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetDraftNumberMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetDraftNumberCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "DraftNumber");
		}
	    
		public bool HasDraftNumber() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "DraftNumber");
		}
	
		public Altova.Types.SchemaLong GetDraftNumberAt(int index) {
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}
		public Altova.Types.SchemaLong GetDraftNumber() { // no index
			return GetDraftNumberAt( 0 );
		}

		public void RemoveDraftNumberAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
		}
	
		public void RemoveDraftNumber() { // Remove element
			while (HasDraftNumber())
				RemoveDraftNumberAt( 0 );
		}

		public void AddDraftNumber(Altova.Types.SchemaLong newValue) { // Append
			AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
		}

		public void InsertDraftNumberAt(Altova.Types.SchemaLong newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}

		public void ReplaceDraftNumberAt(Altova.Types.SchemaLong newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		/// <summary>
		/// IsIssued is a required boolean element, unlike IsConvertedForm, which is an attribute.
		/// </summary>
		public int GetIsIssuedMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetIsIssuedMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetIsIssuedCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "IsIssued");
		}
	    
		public bool HasIsIssued() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "IsIssued");
		}
	
		/// <summary>
		/// Element text is parsed as SchemaBoolean.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index) {
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}
		public Altova.Types.SchemaBoolean GetIsIssued() { // no index
			return GetIsIssuedAt( 0 );
		}

		public void RemoveIsIssuedAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}
	
		public void RemoveIsIssued() { // Remove element
			while (HasIsIssued())
				RemoveIsIssuedAt( 0 );
		}

		public void AddIsIssued(Altova.Types.SchemaBoolean newValue) { // Append
			AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
		}

		public void InsertIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}

		public void ReplaceIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		/// <summary>
		/// IssueReason is required exactly once.
		/// </summary>
		public int GetIssueReasonMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetIssueReasonMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetIssueReasonCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "IssueReason");
		}
	    
		public bool HasIssueReason() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "IssueReason");
		}
	
		public Altova.Types.SchemaString GetIssueReasonAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
		}
		public Altova.Types.SchemaString GetIssueReason() { // no index
			return GetIssueReasonAt( 0 );
		}

		public void RemoveIssueReasonAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
		}
	
		public void RemoveIssueReason() { // Remove element
			while (HasIssueReason())
				RemoveIssueReasonAt( 0 );
		}

		public void AddIssueReason(Altova.Types.SchemaString newValue) { // Append
			AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
		}

		public void InsertIssueReasonAt(Altova.Types.SchemaString newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}

		public void ReplaceIssueReasonAt(Altova.Types.SchemaString newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		/// <summary>
		/// IsRIBACrestHidden is an optional boolean element.
		/// </summary>
		public int GetIsRIBACrestHiddenMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetIsRIBACrestHiddenMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetIsRIBACrestHiddenCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		}
	    
		public bool HasIsRIBACrestHidden() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
		}
	
		public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index) {
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
		}
		public Altova.Types.SchemaBoolean GetIsRIBACrestHidden() { // no index
			return GetIsRIBACrestHiddenAt( 0 );
		}

		public void RemoveIsRIBACrestHiddenAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
		}
	
		public void RemoveIsRIBACrestHidden() { // Remove element
			while (HasIsRIBACrestHidden())
				RemoveIsRIBACrestHiddenAt( 0 );
		}

		public void AddIsRIBACrestHidden(Altova.Types.SchemaBoolean newValue) { // Append
			AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString());
		}

		public void InsertIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}

		public void ReplaceIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}
		/// <summary>
		/// IssuedFormLogoID is optional and stored as string text.
		/// </summary>
		public int GetIssuedFormLogoIDMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetIssuedFormLogoIDMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetIssuedFormLogoIDCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		}
	    
		public bool HasIssuedFormLogoID() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}
	
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}
		public Altova.Types.SchemaString GetIssuedFormLogoID() { // no index
			return GetIssuedFormLogoIDAt( 0 );
		}

		public void RemoveIssuedFormLogoIDAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
		}
	
		public void RemoveIssuedFormLogoID() { // Remove element
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt( 0 );
		}

		public void AddIssuedFormLogoID(Altova.Types.SchemaString newValue) { // Append
			AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
		}

		public void InsertIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}

		public void ReplaceIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		/// <summary>
		/// InterimCertNo is required and held as a string, so values that are not numbers are kept
		/// as they are.
		/// </summary>
		public int GetInterimCertNoMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetInterimCertNoMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetInterimCertNoCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "InterimCertNo");
		}
	    
		public bool HasInterimCertNo() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "InterimCertNo");
		}
	
		public Altova.Types.SchemaString GetInterimCertNoAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "InterimCertNo", index)));
		}
		public Altova.Types.SchemaString GetInterimCertNo() { // no index
			return GetInterimCertNoAt( 0 );
		}

		public void RemoveInterimCertNoAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "InterimCertNo", index);
		}
	
		public void RemoveInterimCertNo() { // Remove element
			while (HasInterimCertNo())
				RemoveInterimCertNoAt( 0 );
		}

		public void AddInterimCertNo(Altova.Types.SchemaString newValue) { // Append
			AppendDomChild(NodeType.Element, "", "InterimCertNo", newValue.ToString());
		}

		public void InsertInterimCertNoAt(Altova.Types.SchemaString newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "InterimCertNo", index, newValue.ToString());
		}

		public void ReplaceInterimCertNoAt(Altova.Types.SchemaString newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "InterimCertNo", index, newValue.ToString());
		}
		/// <summary>
		/// Retention is a required structure, wrapped as RetentionType.
		/// </summary>
		public int GetRetentionMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetRetentionMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetRetentionCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "Retention");
		}
	    
		public bool HasRetention() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "Retention");
		}
	
		public RetentionType GetRetentionAt(int index) {
			return new RetentionType(GetDomChildAt(NodeType.Element, "", "Retention", index));
		}
		public RetentionType GetRetention() { // no index
			return GetRetentionAt( 0 );
		}

		public void RemoveRetentionAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "Retention", index);
		}
	
		public void RemoveRetention() { // Remove element
			while (HasRetention())
				RemoveRetentionAt( 0 );
		}

		public void AddRetention(RetentionType newValue) { // Append
			AppendDomElement("", "Retention", newValue);
		}

		public void InsertRetentionAt(RetentionType newValue, int index) { // Insert at index position
			InsertDomElementAt("", "Retention", index, newValue);
		}

		public void ReplaceRetentionAt(RetentionType newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "Retention", index, newValue);
		}
		/// <summary>
		/// Total is required, and it uses RetentionMoneyType rather than RetentionType.
		/// </summary>
		public int GetTotalMinCount() { // Returns minimum number of occurrences of the element.
			return 1;
		}

		public int GetTotalMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetTotalCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "Total");
		}
	    
		public bool HasTotal() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "Total");
		}
	
		public RetentionMoneyType GetTotalAt(int index) {
			return new RetentionMoneyType(GetDomChildAt(NodeType.Element, "", "Total", index));
		}
		public RetentionMoneyType GetTotal() { // no index
			return GetTotalAt( 0 );
		}

		public void RemoveTotalAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "Total", index);
		}
	
		public void RemoveTotal() { // Remove element
			while (HasTotal())
				RemoveTotalAt( 0 );
		}

		public void AddTotal(RetentionMoneyType newValue) { // Append
			AppendDomElement("", "Total", newValue);
		}

		public void InsertTotalAt(RetentionMoneyType newValue, int index) { // Insert at index position
			InsertDomElementAt("", "Total", index, newValue);
		}

		public void ReplaceTotalAt(RetentionMoneyType newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "Total", index, newValue);
		}
		/// <summary>
		/// FullRetentionPercentage is an optional decimal.
		/// </summary>
		public int GetFullRetentionPercentageMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetFullRetentionPercentageMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetFullRetentionPercentageCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "FullRetentionPercentage");
		}
	    
		public bool HasFullRetentionPercentage() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "FullRetentionPercentage");
		}
	
		/// <summary>
		/// Text is parsed as SchemaDecimal. The stored value is used as written, and nothing here
		/// scales it, for example from 5 to 0.05.
		/// </summary>
		public Altova.Types.SchemaDecimal GetFullRetentionPercentageAt(int index) {
			return new Altova.Types.SchemaDecimal(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FullRetentionPercentage", index)));
		}
		public Altova.Types.SchemaDecimal GetFullRetentionPercentage() { // no index
			return GetFullRetentionPercentageAt( 0 );
		}

		public void RemoveFullRetentionPercentageAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "FullRetentionPercentage", index);
		}
	
		public void RemoveFullRetentionPercentage() { // Remove element
			while (HasFullRetentionPercentage())
				RemoveFullRetentionPercentageAt( 0 );
		}

		/// <summary>
		/// The decimal is written through ToString(), so the stored text is whatever SchemaDecimal
		/// produces.
		/// </summary>
		public void AddFullRetentionPercentage(Altova.Types.SchemaDecimal newValue) { // Append
			AppendDomChild(NodeType.Element, "", "FullRetentionPercentage", newValue.ToString());
		}

		public void InsertFullRetentionPercentageAt(Altova.Types.SchemaDecimal newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "FullRetentionPercentage", index, newValue.ToString());
		}

		public void ReplaceFullRetentionPercentageAt(Altova.Types.SchemaDecimal newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "FullRetentionPercentage", index, newValue.ToString());
		}
		/// <summary>
		/// HalfRetentionPercentage is an optional decimal. It is stored separately and not worked
		/// out from the full percentage.
		/// </summary>
		public int GetHalfRetentionPercentageMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetHalfRetentionPercentageMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetHalfRetentionPercentageCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "HalfRetentionPercentage");
		}
	    
		public bool HasHalfRetentionPercentage() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "HalfRetentionPercentage");
		}
	
		public Altova.Types.SchemaDecimal GetHalfRetentionPercentageAt(int index) {
			return new Altova.Types.SchemaDecimal(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "HalfRetentionPercentage", index)));
		}
		public Altova.Types.SchemaDecimal GetHalfRetentionPercentage() { // no index
			return GetHalfRetentionPercentageAt( 0 );
		}

		public void RemoveHalfRetentionPercentageAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "HalfRetentionPercentage", index);
		}
	
		public void RemoveHalfRetentionPercentage() { // Remove element
			while (HasHalfRetentionPercentage())
				RemoveHalfRetentionPercentageAt( 0 );
		}

		public void AddHalfRetentionPercentage(Altova.Types.SchemaDecimal newValue) { // Append
			AppendDomChild(NodeType.Element, "", "HalfRetentionPercentage", newValue.ToString());
		}

		public void InsertHalfRetentionPercentageAt(Altova.Types.SchemaDecimal newValue, int index) { // Insert at index position
			InsertDomChildAt(NodeType.Element, "", "HalfRetentionPercentage", index, newValue.ToString());
		}

		public void ReplaceHalfRetentionPercentageAt(Altova.Types.SchemaDecimal newValue, int index) { // Replace number index
			ReplaceDomChildAt(NodeType.Element, "", "HalfRetentionPercentage", index, newValue.ToString());
		}
		/// <summary>
		/// OtherDeductions is optional, with 0 or 1 occurrences, and wrapped as Deductions.
		/// </summary>
		public int GetOtherDeductionsMinCount() { // Returns minimum number of occurrences of the element.
			return 0;
		}

		public int GetOtherDeductionsMaxCount() { // Returns maximum number of occurrences of the element.
			return 1;
		}

		public int GetOtherDeductionsCount() { // Returns the current number of element occurrences.
			return DomChildCount(NodeType.Element, "", "OtherDeductions");
		}
	    
		public bool HasOtherDeductions() { // Checks if element exists, for optional elements.
			return HasDomChild(NodeType.Element, "", "OtherDeductions");
		}
	
		public Deductions GetOtherDeductionsAt(int index) {
			return new Deductions(GetDomChildAt(NodeType.Element, "", "OtherDeductions", index));
		}
		public Deductions GetOtherDeductions() { // no index
			return GetOtherDeductionsAt( 0 );
		}

		public void RemoveOtherDeductionsAt(int index) { // Remove element at index position
			RemoveDomChildAt(NodeType.Element, "", "OtherDeductions", index);
		}
	
		/// <summary>
		/// Clears every OtherDeductions element, including any extras beyond the maximum of 1.
		/// </summary>
		public void RemoveOtherDeductions() { // Remove element
			while (HasOtherDeductions())
				RemoveOtherDeductionsAt( 0 );
		}

		public void AddOtherDeductions(Deductions newValue) { // Append
			AppendDomElement("", "OtherDeductions", newValue);
		}

		public void InsertOtherDeductionsAt(Deductions newValue, int index) { // Insert at index position
			InsertDomElementAt("", "OtherDeductions", index, newValue);
		}

		public void ReplaceOtherDeductionsAt(Deductions newValue, int index) { // Replace number index
			ReplaceDomElementAt("", "OtherDeductions", index, newValue);
		}
		#endregion // Methods
		
	}
}
