using Altova;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// Wraps one certificate-of-non-completion element. Every accessor reads or writes the
	/// underlying XML nodes directly, so there is no cached state to keep in step. Each field is
	/// looked up by local name in the empty namespace. Changing a name string here changes which
	/// node is found.
	/// </summary>
	public class CertificateOfNonCompletionType : Node
	{
		#region Forward constructors
		public CertificateOfNonCompletionType() : base() {}
		public CertificateOfNonCompletionType(System.Xml.XmlDocument doc)
			: base(doc)
		{
		}
		public CertificateOfNonCompletionType(System.Xml.XmlNode node) : base(node) {}
		public CertificateOfNonCompletionType(Node node) : base(node) {}
		#endregion // Forward constructors

	#region AdjustPrefix
	/// <summary>
	/// Walks every known child in a fixed order and lets each node's prefix be set for its
	/// namespace. Fields of a complex type are also told to adjust their own children. A field
	/// added to this class has to be added here too, or its prefix will be left unadjusted.
	/// </summary>
	public override void AdjustPrefix()
	{

		int nCount;

		// IsConvertedForm is the only attribute of this type. An element can carry at most one
		// attribute of a given name, so this count is only ever 0 or 1.
		nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
			// The flag is false here and true for every element below. Attributes and elements are
			// handled differently when their prefix is set.
			InternalAdjustPrefix(domNode, false);
		}

		nCount = DomChildCount(NodeType.Element, "", "Form");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Form", i);
			InternalAdjustPrefix(domNode, true);
			// Form holds further children, so after its own prefix is set it is wrapped and asked
			// to adjust its descendants. Plain text fields such as IssueDate need only the one
			// call.
			new FormDescriptor(domNode).AdjustPrefix();
		}

		nCount = DomChildCount(NodeType.Element, "", "IssueDate");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "SeqNumber", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
			InternalAdjustPrefix(domNode, true);
			// IssuedBy, Employer, Contractor and Works are all bound to ContactType, matching the
			// type their accessors return. A nested adjust must use the same type as the accessor,
			// or it will look for the wrong children.
			new ContactType(domNode).AdjustPrefix();
		}

		nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
			InternalAdjustPrefix(domNode, true);
			// IssuedTo is the one repeating party. This loop may visit many nodes, and each one
			// gets its own IssuedToType adjust.
			new IssuedToType(domNode).AdjustPrefix();
		}

		nCount = DomChildCount(NodeType.Element, "", "Employer");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
			InternalAdjustPrefix(domNode, true);
			new ContactType(domNode).AdjustPrefix();
		}

		nCount = DomChildCount(NodeType.Element, "", "Contractor");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
			InternalAdjustPrefix(domNode, true);
			new ContactType(domNode).AdjustPrefix();
		}

		nCount = DomChildCount(NodeType.Element, "", "Works");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Works", i);
			InternalAdjustPrefix(domNode, true);
			// Works is wrapped as ContactType, the same type that GetWorksAt returns, so its
			// contact children are adjusted like the other parties.
			new ContactType(domNode).AdjustPrefix();
		}

		nCount = DomChildCount(NodeType.Element, "", "ContractDated");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "ContractReference");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractReference", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "DateCreated");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "DateCreated", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "DraftNumber", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "IsIssued");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IsIssued", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "IssueReason");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssueReason", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "Section");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Section", i);
			InternalAdjustPrefix(domNode, true);
			// Section is a complex type and gets a recursive adjust through SectionType.
			new SectionType(domNode).AdjustPrefix();
		}

		nCount = DomChildCount(NodeType.Element, "", "Notes");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Notes", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "CompletionDate");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "CompletionDate", i);
			InternalAdjustPrefix(domNode, true);
		}
	}
	#endregion // AdjustPrefix

	#region IsConvertedForm accessor methods
	/// <summary>
	///Returns the minimum number of IsConvertedForm that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIsConvertedFormMinCount() {
		// The min and max counts are fixed values taken from the schema. They are reported to
		// callers only. Add and Insert do not check them, so calling AddIsConvertedForm twice
		// tries to write a second occurrence even though the maximum is 1.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of IsConvertedForm that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIsConvertedFormMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of IsConvertedForm in this element
	/// </summary>
	public int GetIsConvertedFormCount() {
		// Counts the actual nodes in the document. This can differ from the min and max above when
		// the document has not been validated.
		return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
	}

	/// <summary>
	/// Indicates if an occurence of IsConvertedForm exists in this element
	/// </summary>
	public bool HasIsConvertedForm() {
		return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
	}

	/// <summary>
	/// Returns occurence #i of IsConvertedForm in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaBoolean GetIsConvertedFormAt(int index) {
		// The attribute text is parsed into a SchemaBoolean, so the result depends on the text
		// stored in the document.
		return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
	}

	/// <summary>
	///Returns the first occurence of IsConvertedForm in this element. This is not the XPath value.
	/// </summary>
	public SchemaBoolean GetIsConvertedForm() {
		// Reads index 0 only. When no occurrence exists there is no node at that index, so callers
		// should test HasIsConvertedForm first.
		return GetIsConvertedFormAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IsConvertedForm in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIsConvertedFormAt(int index) {
		RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IsConvertedForm in this element.
	/// </summary>
	public void RemoveIsConvertedForm() {
		// Always removes index 0 rather than walking an index upward. Each removal shifts the
		// remaining occurrences down by one. With three occurrences, removing at 0, 1, 2 in turn
		// would delete the first and third and then find no third node. Removing at 0 three times
		// clears them all.
		while (HasIsConvertedForm())
			RemoveIsConvertedFormAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IsConvertedForm to this element. 
	/// </summary>
	public void AddIsConvertedForm(SchemaBoolean newValue) {
		// The value is cast to object so the object-level ToString override is called. That
		// override gives the text form stored in the attribute.
		AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of IsConvertedForm to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIsConvertedFormAt(SchemaBoolean newValue, int index) {
		// For an attribute, index positions beyond 0 have little meaning, since at most one
		// attribute of this name can exist.
		InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of IsConvertedForm in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIsConvertedFormAt(SchemaBoolean newValue, int index) {
		ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
	}
#endregion // IsConvertedForm accessor methods
	#region Form accessor methods
	/// <summary>
	///Returns the minimum number of Form that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetFormMinCount() {
		// Form is required exactly once, with minimum and maximum both 1. RemoveForm can still
		// take it out, leaving the element below its minimum.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of Form that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetFormMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of Form in this element
	/// </summary>
	public int GetFormCount() {
		return DomChildCount(NodeType.Element, "", "Form");
	}

	/// <summary>
	/// Indicates if an occurence of Form exists in this element
	/// </summary>
	public bool HasForm() {
		return HasDomChild(NodeType.Element, "", "Form");
	}

	/// <summary>
	/// Returns occurence #i of Form in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public FormDescriptor GetFormAt(int index) {
		// The wrapper shares the found node, so edits made through the returned FormDescriptor
		// change this document.
		return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
	}

	/// <summary>
	///Returns the first occurence of Form in this element. This is not the XPath value.
	/// </summary>
	public FormDescriptor GetForm() {
		// Returns the single Form. Check HasForm first, because index 0 is absent when the element
		// is missing.
		return GetFormAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of Form in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveFormAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "Form", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of Form in this element.
	/// </summary>
	public void RemoveForm() {
		// Clears every Form by repeatedly removing the first one, for the same index-shift reason
		// as RemoveIsConvertedForm.
		while (HasForm())
			RemoveFormAt(0);
	}


	/// <summary>
	/// Appends a new occurence of Form to this element. 
	/// </summary>
	public void AddForm(FormDescriptor newValue) {
		// Appends after any existing Form. Because no count check is made, calling this while one
		// exists leaves two, above the maximum of 1. Use ReplaceFormAt(value, 0) to change the
		// single one instead.
		AppendDomElement("", "Form", newValue);
	}

	/// <summary>
	/// Inserts a new occurence of Form to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertFormAt(FormDescriptor newValue, int index) {
		InsertDomElementAt("", "Form", index, newValue);
	}

	/// <summary>
	/// Replaces occurence #i of Form in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceFormAt(FormDescriptor newValue, int index) {
		// Swaps the node at the given index for the element built from newValue. The index must
		// name an existing occurrence.
		ReplaceDomElementAt("", "Form", index, newValue);
	}
#endregion // Form accessor methods
	#region IssueDate accessor methods
	/// <summary>
	///Returns the minimum number of IssueDate that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetIssueDateMinCount() {
		// IssueDate is optional, from 0 to 1 occurrences.
		return 0;
	}


	/// <summary>
	///Returns the maximum number of IssueDate that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIssueDateMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of IssueDate in this element
	/// </summary>
	public int GetIssueDateCount() {
		return DomChildCount(NodeType.Element, "", "IssueDate");
	}

	/// <summary>
	/// Indicates if an occurence of IssueDate exists in this element
	/// </summary>
	public bool HasIssueDate() {
		return HasDomChild(NodeType.Element, "", "IssueDate");
	}

	/// <summary>
	/// Returns occurence #i of IssueDate in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetIssueDateAt(int index) {
		// Dates here are bound as SchemaString, not as a date type. No date format is checked on
		// read or write, and any text in the node comes back unchanged.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
	}

	/// <summary>
	///Returns the first occurence of IssueDate in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetIssueDate() {
		// Returns the first IssueDate. Because the field is optional, test HasIssueDate before
		// calling this.
		return GetIssueDateAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IssueDate in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIssueDateAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IssueDate in this element.
	/// </summary>
	public void RemoveIssueDate() {
		// Removes index 0 until none is left, so each removal is not affected by the others
		// shifting down.
		while (HasIssueDate())
			RemoveIssueDateAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IssueDate to this element. 
	/// </summary>
	public void AddIssueDate(SchemaString newValue) {
		// The string form of newValue is stored as the element text without any check of its
		// format.
		AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of IssueDate to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIssueDateAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of IssueDate in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIssueDateAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
	}
#endregion // IssueDate accessor methods
	#region SeqNumber accessor methods
	/// <summary>
	///Returns the minimum number of SeqNumber that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetSeqNumberMinCount() {
		return 0;
	}


	/// <summary>
	///Returns the maximum number of SeqNumber that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetSeqNumberMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of SeqNumber in this element
	/// </summary>
	public int GetSeqNumberCount() {
		return DomChildCount(NodeType.Element, "", "SeqNumber");
	}

	/// <summary>
	/// Indicates if an occurence of SeqNumber exists in this element
	/// </summary>
	public bool HasSeqNumber() {
		return HasDomChild(NodeType.Element, "", "SeqNumber");
	}

	/// <summary>
	/// Returns occurence #i of SeqNumber in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaLong GetSeqNumberAt(int index) {
		// SeqNumber text is parsed as a SchemaLong. Text in the document that is not an integer is
		// read through that type's parsing, not checked here.
		return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
	}

	/// <summary>
	///Returns the first occurence of SeqNumber in this element. This is not the XPath value.
	/// </summary>
	public SchemaLong GetSeqNumber() {
		// Optional field. Check HasSeqNumber before reading index 0.
		return GetSeqNumberAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of SeqNumber in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveSeqNumberAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of SeqNumber in this element.
	/// </summary>
	public void RemoveSeqNumber() {
		while (HasSeqNumber())
			RemoveSeqNumberAt(0);
	}


	/// <summary>
	/// Appends a new occurence of SeqNumber to this element. 
	/// </summary>
	public void AddSeqNumber(SchemaLong newValue) {
		// Stores the number's text form. Adding when one already exists exceeds the maximum of 1,
		// because no count check is made.
		AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of SeqNumber to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertSeqNumberAt(SchemaLong newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of SeqNumber in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceSeqNumberAt(SchemaLong newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
	}
#endregion // SeqNumber accessor methods
	#region IssuedBy accessor methods
	/// <summary>
	///Returns the minimum number of IssuedBy that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetIssuedByMinCount() {
		return 0;
	}


	/// <summary>
	///Returns the maximum number of IssuedBy that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIssuedByMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of IssuedBy in this element
	/// </summary>
	public int GetIssuedByCount() {
		return DomChildCount(NodeType.Element, "", "IssuedBy");
	}

	/// <summary>
	/// Indicates if an occurence of IssuedBy exists in this element
	/// </summary>
	public bool HasIssuedBy() {
		return HasDomChild(NodeType.Element, "", "IssuedBy");
	}

	/// <summary>
	/// Returns occurence #i of IssuedBy in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public ContactType GetIssuedByAt(int index) {
		// Returns a ContactType view over the IssuedBy node. Changes made through it are written
		// into this document.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
	}

	/// <summary>
	///Returns the first occurence of IssuedBy in this element. This is not the XPath value.
	/// </summary>
	public ContactType GetIssuedBy() {
		// IssuedBy is optional. Check HasIssuedBy before reading index 0.
		return GetIssuedByAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IssuedBy in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIssuedByAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IssuedBy in this element.
	/// </summary>
	public void RemoveIssuedBy() {
		while (HasIssuedBy())
			RemoveIssuedByAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IssuedBy to this element. 
	/// </summary>
	public void AddIssuedBy(ContactType newValue) {
		// Appends newValue as an IssuedBy element. A second call leaves two IssuedBy elements,
		// above the maximum.
		AppendDomElement("", "IssuedBy", newValue);
	}

	/// <summary>
	/// Inserts a new occurence of IssuedBy to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIssuedByAt(ContactType newValue, int index) {
		InsertDomElementAt("", "IssuedBy", index, newValue);
	}

	/// <summary>
	/// Replaces occurence #i of IssuedBy in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIssuedByAt(ContactType newValue, int index) {
		ReplaceDomElementAt("", "IssuedBy", index, newValue);
	}
#endregion // IssuedBy accessor methods
	#region IssuedTo accessor methods
	/// <summary>
	///Returns the minimum number of IssuedTo that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetIssuedToMinCount() {
		return 0;
	}


	/// <summary>
	///Returns the maximum number of IssuedTo that can occur in this element;
	/// </summary>
	/// <returns>int.MaxValue</returns>
	public int GetIssuedToMaxCount() {
		// int.MaxValue stands for an unbounded repeat. IssuedTo may occur any number of times,
		// including none.
		return int.MaxValue;
	}

	/// <summary>
	/// Returns the actual number of occurences of IssuedTo in this element
	/// </summary>
	public int GetIssuedToCount() {
		return DomChildCount(NodeType.Element, "", "IssuedTo");
	}

	/// <summary>
	/// Indicates if an occurence of IssuedTo exists in this element
	/// </summary>
	public bool HasIssuedTo() {
		return HasDomChild(NodeType.Element, "", "IssuedTo");
	}

	/// <summary>
	/// Returns occurence #i of IssuedTo in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public IssuedToType GetIssuedToAt(int index) {
		// Occurrences are numbered 0 to GetIssuedToCount() - 1 in document order. Loop over that
		// range to read every recipient.
		return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
	}

	/// <summary>
	///Returns the first occurence of IssuedTo in this element. This is not the XPath value.
	/// </summary>
	public IssuedToType GetIssuedTo() {
		// Returns only the first recipient. Any other recipients need GetIssuedToAt.
		return GetIssuedToAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IssuedTo in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIssuedToAt(int index) {
		// Removing one recipient shifts every later one down by one index. When deleting several
		// in a loop, go from the highest index to the lowest.
		RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IssuedTo in this element.
	/// </summary>
	public void RemoveIssuedTo() {
		// Clears every recipient by repeatedly taking index 0.
		while (HasIssuedTo())
			RemoveIssuedToAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IssuedTo to this element. 
	/// </summary>
	public void AddIssuedTo(IssuedToType newValue) {
		// This is the one party field where appending several times stays within the schema
		// maximum.
		AppendDomElement("", "IssuedTo", newValue);
	}

	/// <summary>
	/// Inserts a new occurence of IssuedTo to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIssuedToAt(IssuedToType newValue, int index) {
		// Inserting at index i pushes the existing occurrence i and every later one up by one.
		InsertDomElementAt("", "IssuedTo", index, newValue);
	}

	/// <summary>
	/// Replaces occurence #i of IssuedTo in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIssuedToAt(IssuedToType newValue, int index) {
		ReplaceDomElementAt("", "IssuedTo", index, newValue);
	}
#endregion // IssuedTo accessor methods
	#region Employer accessor methods
	/// <summary>
	///Returns the minimum number of Employer that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetEmployerMinCount() {
		return 0;
	}


	/// <summary>
	///Returns the maximum number of Employer that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetEmployerMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of Employer in this element
	/// </summary>
	public int GetEmployerCount() {
		return DomChildCount(NodeType.Element, "", "Employer");
	}

	/// <summary>
	/// Indicates if an occurence of Employer exists in this element
	/// </summary>
	public bool HasEmployer() {
		return HasDomChild(NodeType.Element, "", "Employer");
	}

	/// <summary>
	/// Returns occurence #i of Employer in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public ContactType GetEmployerAt(int index) {
		// Returns a ContactType view over the Employer node. Edits made through it are written
		// into this document.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
	}

	/// <summary>
	///Returns the first occurence of Employer in this element. This is not the XPath value.
	/// </summary>
	public ContactType GetEmployer() {
		// Employer is optional. Check HasEmployer before reading index 0.
		return GetEmployerAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of Employer in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveEmployerAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "Employer", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of Employer in this element.
	/// </summary>
	public void RemoveEmployer() {
		while (HasEmployer())
			RemoveEmployerAt(0);
	}


	/// <summary>
	/// Appends a new occurence of Employer to this element. 
	/// </summary>
	public void AddEmployer(ContactType newValue) {
		// Appending when an Employer already exists exceeds the maximum of 1. Replace index 0 to
		// change the existing one.
		AppendDomElement("", "Employer", newValue);
	}

	/// <summary>
	/// Inserts a new occurence of Employer to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertEmployerAt(ContactType newValue, int index) {
		InsertDomElementAt("", "Employer", index, newValue);
	}

	/// <summary>
	/// Replaces occurence #i of Employer in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceEmployerAt(ContactType newValue, int index) {
		ReplaceDomElementAt("", "Employer", index, newValue);
	}
#endregion // Employer accessor methods
	#region Contractor accessor methods
	/// <summary>
	///Returns the minimum number of Contractor that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetContractorMinCount() {
		return 0;
	}


	/// <summary>
	///Returns the maximum number of Contractor that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetContractorMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of Contractor in this element
	/// </summary>
	public int GetContractorCount() {
		return DomChildCount(NodeType.Element, "", "Contractor");
	}

	/// <summary>
	/// Indicates if an occurence of Contractor exists in this element
	/// </summary>
	public bool HasContractor() {
		return HasDomChild(NodeType.Element, "", "Contractor");
	}

	/// <summary>
	/// Returns occurence #i of Contractor in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public ContactType GetContractorAt(int index) {
		// Returns a ContactType view over the Contractor node. Edits made through it are written
		// into this document.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
	}

	/// <summary>
	///Returns the first occurence of Contractor in this element. This is not the XPath value.
	/// </summary>
	public ContactType GetContractor() {
		// Contractor is optional. Check HasContractor before reading index 0.
		return GetContractorAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of Contractor in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveContractorAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of Contractor in this element.
	/// </summary>
	public void RemoveContractor() {
		while (HasContractor())
			RemoveContractorAt(0);
	}


	/// <summary>
	/// Appends a new occurence of Contractor to this element. 
	/// </summary>
	public void AddContractor(ContactType newValue) {
		// Appending when a Contractor already exists exceeds the maximum of 1, because no count
		// check is made.
		AppendDomElement("", "Contractor", newValue);
	}

	/// <summary>
	/// Inserts a new occurence of Contractor to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertContractorAt(ContactType newValue, int index) {
		InsertDomElementAt("", "Contractor", index, newValue);
	}

	/// <summary>
	/// Replaces occurence #i of Contractor in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceContractorAt(ContactType newValue, int index) {
		ReplaceDomElementAt("", "Contractor", index, newValue);
	}
#endregion // Contractor accessor methods
	#region Works accessor methods
	/// <summary>
	///Returns the minimum number of Works that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetWorksMinCount() {
		// Works is required exactly once. It is bound to ContactType, like the parties.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of Works that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetWorksMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of Works in this element
	/// </summary>
	public int GetWorksCount() {
		return DomChildCount(NodeType.Element, "", "Works");
	}

	/// <summary>
	/// Indicates if an occurence of Works exists in this element
	/// </summary>
	public bool HasWorks() {
		return HasDomChild(NodeType.Element, "", "Works");
	}

	/// <summary>
	/// Returns occurence #i of Works in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public ContactType GetWorksAt(int index) {
		// Wraps the Works node as ContactType. Edits made through it are written into this
		// document.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
	}

	/// <summary>
	///Returns the first occurence of Works in this element. This is not the XPath value.
	/// </summary>
	public ContactType GetWorks() {
		return GetWorksAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of Works in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveWorksAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "Works", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of Works in this element.
	/// </summary>
	public void RemoveWorks() {
		// Removing Works leaves the element below its required minimum of 1 until a new one is
		// added.
		while (HasWorks())
			RemoveWorksAt(0);
	}


	/// <summary>
	/// Appends a new occurence of Works to this element. 
	/// </summary>
	public void AddWorks(ContactType newValue) {
		// Appending when Works already exists exceeds the maximum of 1. Use ReplaceWorksAt(value,
		// 0) instead.
		AppendDomElement("", "Works", newValue);
	}

	/// <summary>
	/// Inserts a new occurence of Works to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertWorksAt(ContactType newValue, int index) {
		InsertDomElementAt("", "Works", index, newValue);
	}

	/// <summary>
	/// Replaces occurence #i of Works in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceWorksAt(ContactType newValue, int index) {
		ReplaceDomElementAt("", "Works", index, newValue);
	}
#endregion // Works accessor methods
	#region ContractDated accessor methods
	/// <summary>
	///Returns the minimum number of ContractDated that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetContractDatedMinCount() {
		// ContractDated is required exactly once, but it is stored as plain text.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of ContractDated that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetContractDatedMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of ContractDated in this element
	/// </summary>
	public int GetContractDatedCount() {
		return DomChildCount(NodeType.Element, "", "ContractDated");
	}

	/// <summary>
	/// Indicates if an occurence of ContractDated exists in this element
	/// </summary>
	public bool HasContractDated() {
		return HasDomChild(NodeType.Element, "", "ContractDated");
	}

	/// <summary>
	/// Returns occurence #i of ContractDated in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetContractDatedAt(int index) {
		// Returned as a SchemaString. No date format is checked, so a parsed date has to be
		// produced by the caller.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
	}

	/// <summary>
	///Returns the first occurence of ContractDated in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetContractDated() {
		return GetContractDatedAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of ContractDated in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveContractDatedAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of ContractDated in this element.
	/// </summary>
	public void RemoveContractDated() {
		while (HasContractDated())
			RemoveContractDatedAt(0);
	}


	/// <summary>
	/// Appends a new occurence of ContractDated to this element. 
	/// </summary>
	public void AddContractDated(SchemaString newValue) {
		// Stores the text unchecked. Adding while one exists exceeds the maximum of 1.
		AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of ContractDated to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertContractDatedAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of ContractDated in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceContractDatedAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
	}
#endregion // ContractDated accessor methods
	#region ContractReference accessor methods
	/// <summary>
	///Returns the minimum number of ContractReference that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetContractReferenceMinCount() {
		// ContractReference is required exactly once.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of ContractReference that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetContractReferenceMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of ContractReference in this element
	/// </summary>
	public int GetContractReferenceCount() {
		return DomChildCount(NodeType.Element, "", "ContractReference");
	}

	/// <summary>
	/// Indicates if an occurence of ContractReference exists in this element
	/// </summary>
	public bool HasContractReference() {
		return HasDomChild(NodeType.Element, "", "ContractReference");
	}

	/// <summary>
	/// Returns occurence #i of ContractReference in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetContractReferenceAt(int index) {
		// Returns the reference text unchanged, as a SchemaString.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
	}

	/// <summary>
	///Returns the first occurence of ContractReference in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetContractReference() {
		return GetContractReferenceAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of ContractReference in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveContractReferenceAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of ContractReference in this element.
	/// </summary>
	public void RemoveContractReference() {
		while (HasContractReference())
			RemoveContractReferenceAt(0);
	}


	/// <summary>
	/// Appends a new occurence of ContractReference to this element. 
	/// </summary>
	public void AddContractReference(SchemaString newValue) {
		// Adding while one exists exceeds the maximum of 1. Use ReplaceContractReferenceAt(value,
		// 0) to change it.
		AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of ContractReference to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertContractReferenceAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of ContractReference in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceContractReferenceAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
	}
#endregion // ContractReference accessor methods
	#region DateCreated accessor methods
	/// <summary>
	///Returns the minimum number of DateCreated that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetDateCreatedMinCount() {
		// DateCreated is required exactly once and stored as text, like the other dates.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of DateCreated that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetDateCreatedMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of DateCreated in this element
	/// </summary>
	public int GetDateCreatedCount() {
		return DomChildCount(NodeType.Element, "", "DateCreated");
	}

	/// <summary>
	/// Indicates if an occurence of DateCreated exists in this element
	/// </summary>
	public bool HasDateCreated() {
		return HasDomChild(NodeType.Element, "", "DateCreated");
	}

	/// <summary>
	/// Returns occurence #i of DateCreated in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetDateCreatedAt(int index) {
		// No date parsing is done here. The stored text comes back as it is.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
	}

	/// <summary>
	///Returns the first occurence of DateCreated in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetDateCreated() {
		return GetDateCreatedAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of DateCreated in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveDateCreatedAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of DateCreated in this element.
	/// </summary>
	public void RemoveDateCreated() {
		while (HasDateCreated())
			RemoveDateCreatedAt(0);
	}


	/// <summary>
	/// Appends a new occurence of DateCreated to this element. 
	/// </summary>
	public void AddDateCreated(SchemaString newValue) {
		// Adding while one exists exceeds the maximum of 1.
		AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of DateCreated to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertDateCreatedAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of DateCreated in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceDateCreatedAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
	}
#endregion // DateCreated accessor methods
	#region DraftNumber accessor methods
	/// <summary>
	///Returns the minimum number of DraftNumber that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetDraftNumberMinCount() {
		// DraftNumber is optional and holds an integer.
		return 0;
	}


	/// <summary>
	///Returns the maximum number of DraftNumber that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetDraftNumberMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of DraftNumber in this element
	/// </summary>
	public int GetDraftNumberCount() {
		return DomChildCount(NodeType.Element, "", "DraftNumber");
	}

	/// <summary>
	/// Indicates if an occurence of DraftNumber exists in this element
	/// </summary>
	public bool HasDraftNumber() {
		return HasDomChild(NodeType.Element, "", "DraftNumber");
	}

	/// <summary>
	/// Returns occurence #i of DraftNumber in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaLong GetDraftNumberAt(int index) {
		// The text is parsed as a SchemaLong.
		return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
	}

	/// <summary>
	///Returns the first occurence of DraftNumber in this element. This is not the XPath value.
	/// </summary>
	public SchemaLong GetDraftNumber() {
		// Optional field. Check HasDraftNumber before reading index 0.
		return GetDraftNumberAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of DraftNumber in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveDraftNumberAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of DraftNumber in this element.
	/// </summary>
	public void RemoveDraftNumber() {
		while (HasDraftNumber())
			RemoveDraftNumberAt(0);
	}


	/// <summary>
	/// Appends a new occurence of DraftNumber to this element. 
	/// </summary>
	public void AddDraftNumber(SchemaLong newValue) {
		// Adding while one exists exceeds the maximum of 1.
		AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of DraftNumber to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertDraftNumberAt(SchemaLong newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of DraftNumber in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceDraftNumberAt(SchemaLong newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
	}
#endregion // DraftNumber accessor methods
	#region IsIssued accessor methods
	/// <summary>
	///Returns the minimum number of IsIssued that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIsIssuedMinCount() {
		// IsIssued is required exactly once and holds a boolean.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of IsIssued that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIsIssuedMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of IsIssued in this element
	/// </summary>
	public int GetIsIssuedCount() {
		return DomChildCount(NodeType.Element, "", "IsIssued");
	}

	/// <summary>
	/// Indicates if an occurence of IsIssued exists in this element
	/// </summary>
	public bool HasIsIssued() {
		return HasDomChild(NodeType.Element, "", "IsIssued");
	}

	/// <summary>
	/// Returns occurence #i of IsIssued in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaBoolean GetIsIssuedAt(int index) {
		// The element text is parsed into a SchemaBoolean.
		return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
	}

	/// <summary>
	///Returns the first occurence of IsIssued in this element. This is not the XPath value.
	/// </summary>
	public SchemaBoolean GetIsIssued() {
		return GetIsIssuedAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IsIssued in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIsIssuedAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IsIssued in this element.
	/// </summary>
	public void RemoveIsIssued() {
		while (HasIsIssued())
			RemoveIsIssuedAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IsIssued to this element. 
	/// </summary>
	public void AddIsIssued(SchemaBoolean newValue) {
		// Writes the boolean's text form. To change the flag, replace index 0 rather than adding.
		AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of IsIssued to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIsIssuedAt(SchemaBoolean newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of IsIssued in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIsIssuedAt(SchemaBoolean newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
	}
#endregion // IsIssued accessor methods
	#region IssueReason accessor methods
	/// <summary>
	///Returns the minimum number of IssueReason that must occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIssueReasonMinCount() {
		// IssueReason is required exactly once.
		return 1;
	}


	/// <summary>
	///Returns the maximum number of IssueReason that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIssueReasonMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of IssueReason in this element
	/// </summary>
	public int GetIssueReasonCount() {
		return DomChildCount(NodeType.Element, "", "IssueReason");
	}

	/// <summary>
	/// Indicates if an occurence of IssueReason exists in this element
	/// </summary>
	public bool HasIssueReason() {
		return HasDomChild(NodeType.Element, "", "IssueReason");
	}

	/// <summary>
	/// Returns occurence #i of IssueReason in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetIssueReasonAt(int index) {
		// Returns the reason text unchanged, as a SchemaString.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
	}

	/// <summary>
	///Returns the first occurence of IssueReason in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetIssueReason() {
		return GetIssueReasonAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IssueReason in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIssueReasonAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IssueReason in this element.
	/// </summary>
	public void RemoveIssueReason() {
		while (HasIssueReason())
			RemoveIssueReasonAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IssueReason to this element. 
	/// </summary>
	public void AddIssueReason(SchemaString newValue) {
		// Adding while one exists exceeds the maximum of 1.
		AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of IssueReason to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIssueReasonAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of IssueReason in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIssueReasonAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
	}
#endregion // IssueReason accessor methods
	#region IsRIBACrestHidden accessor methods
	/// <summary>
	///Returns the minimum number of IsRIBACrestHidden that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetIsRIBACrestHiddenMinCount() {
		// IsRIBACrestHidden is optional and holds a boolean.
		return 0;
	}


	/// <summary>
	///Returns the maximum number of IsRIBACrestHidden that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIsRIBACrestHiddenMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of IsRIBACrestHidden in this element
	/// </summary>
	public int GetIsRIBACrestHiddenCount() {
		return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
	}

	/// <summary>
	/// Indicates if an occurence of IsRIBACrestHidden exists in this element
	/// </summary>
	public bool HasIsRIBACrestHidden() {
		return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
	}

	/// <summary>
	/// Returns occurence #i of IsRIBACrestHidden in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaBoolean GetIsRIBACrestHiddenAt(int index) {
		// The element text is parsed into a SchemaBoolean.
		return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
	}

	/// <summary>
	///Returns the first occurence of IsRIBACrestHidden in this element. This is not the XPath value.
	/// </summary>
	public SchemaBoolean GetIsRIBACrestHidden() {
		// Optional field. Check HasIsRIBACrestHidden before reading index 0.
		return GetIsRIBACrestHiddenAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IsRIBACrestHidden in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIsRIBACrestHiddenAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IsRIBACrestHidden in this element.
	/// </summary>
	public void RemoveIsRIBACrestHidden() {
		while (HasIsRIBACrestHidden())
			RemoveIsRIBACrestHiddenAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IsRIBACrestHidden to this element. 
	/// </summary>
	public void AddIsRIBACrestHidden(SchemaBoolean newValue) {
		// Adding while one exists exceeds the maximum of 1.
		AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of IsRIBACrestHidden to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIsRIBACrestHiddenAt(SchemaBoolean newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of IsRIBACrestHidden in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIsRIBACrestHiddenAt(SchemaBoolean newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
	}
#endregion // IsRIBACrestHidden accessor methods
	#region IssuedFormLogoID accessor methods
	/// <summary>
	///Returns the minimum number of IssuedFormLogoID that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetIssuedFormLogoIDMinCount() {
		// IssuedFormLogoID is optional and stored as text.
		return 0;
	}


	/// <summary>
	///Returns the maximum number of IssuedFormLogoID that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetIssuedFormLogoIDMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of IssuedFormLogoID in this element
	/// </summary>
	public int GetIssuedFormLogoIDCount() {
		return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
	}

	/// <summary>
	/// Indicates if an occurence of IssuedFormLogoID exists in this element
	/// </summary>
	public bool HasIssuedFormLogoID() {
		return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
	}

	/// <summary>
	/// Returns occurence #i of IssuedFormLogoID in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetIssuedFormLogoIDAt(int index) {
		// Returns the stored text unchanged.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
	}

	/// <summary>
	///Returns the first occurence of IssuedFormLogoID in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetIssuedFormLogoID() {
		// Optional field. Check HasIssuedFormLogoID before reading index 0.
		return GetIssuedFormLogoIDAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of IssuedFormLogoID in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveIssuedFormLogoIDAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of IssuedFormLogoID in this element.
	/// </summary>
	public void RemoveIssuedFormLogoID() {
		while (HasIssuedFormLogoID())
			RemoveIssuedFormLogoIDAt(0);
	}


	/// <summary>
	/// Appends a new occurence of IssuedFormLogoID to this element. 
	/// </summary>
	public void AddIssuedFormLogoID(SchemaString newValue) {
		// Adding while one exists exceeds the maximum of 1.
		AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of IssuedFormLogoID to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertIssuedFormLogoIDAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of IssuedFormLogoID in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceIssuedFormLogoIDAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
	}
#endregion // IssuedFormLogoID accessor methods
	#region Section accessor methods
	/// <summary>
	///Returns the minimum number of Section that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetSectionMinCount() {
		// Section is optional, from 0 to 1 occurrences, and holds nested content.
		return 0;
	}


	/// <summary>
	///Returns the maximum number of Section that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetSectionMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of Section in this element
	/// </summary>
	public int GetSectionCount() {
		return DomChildCount(NodeType.Element, "", "Section");
	}

	/// <summary>
	/// Indicates if an occurence of Section exists in this element
	/// </summary>
	public bool HasSection() {
		return HasDomChild(NodeType.Element, "", "Section");
	}

	/// <summary>
	/// Returns occurence #i of Section in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SectionType GetSectionAt(int index) {
		// Returns a SectionType view over the Section node. Edits made through it are written into
		// this document.
		return new SectionType(GetDomChildAt(NodeType.Element, "", "Section", index));
	}

	/// <summary>
	///Returns the first occurence of Section in this element. This is not the XPath value.
	/// </summary>
	public SectionType GetSection() {
		// Optional field. Check HasSection before reading index 0.
		return GetSectionAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of Section in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveSectionAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "Section", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of Section in this element.
	/// </summary>
	public void RemoveSection() {
		while (HasSection())
			RemoveSectionAt(0);
	}


	/// <summary>
	/// Appends a new occurence of Section to this element. 
	/// </summary>
	public void AddSection(SectionType newValue) {
		// Appends newValue as a Section element. Adding while one exists exceeds the maximum of 1.
		AppendDomElement("", "Section", newValue);
	}

	/// <summary>
	/// Inserts a new occurence of Section to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertSectionAt(SectionType newValue, int index) {
		InsertDomElementAt("", "Section", index, newValue);
	}

	/// <summary>
	/// Replaces occurence #i of Section in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceSectionAt(SectionType newValue, int index) {
		ReplaceDomElementAt("", "Section", index, newValue);
	}
#endregion // Section accessor methods
	#region Notes accessor methods
	/// <summary>
	///Returns the minimum number of Notes that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetNotesMinCount() {
		// Notes is optional free text.
		return 0;
	}


	/// <summary>
	///Returns the maximum number of Notes that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetNotesMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of Notes in this element
	/// </summary>
	public int GetNotesCount() {
		return DomChildCount(NodeType.Element, "", "Notes");
	}

	/// <summary>
	/// Indicates if an occurence of Notes exists in this element
	/// </summary>
	public bool HasNotes() {
		return HasDomChild(NodeType.Element, "", "Notes");
	}

	/// <summary>
	/// Returns occurence #i of Notes in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetNotesAt(int index) {
		// Returns the note text unchanged.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Notes", index)));
	}

	/// <summary>
	///Returns the first occurence of Notes in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetNotes() {
		// Optional field. Check HasNotes before reading index 0.
		return GetNotesAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of Notes in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveNotesAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "Notes", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of Notes in this element.
	/// </summary>
	public void RemoveNotes() {
		while (HasNotes())
			RemoveNotesAt(0);
	}


	/// <summary>
	/// Appends a new occurence of Notes to this element. 
	/// </summary>
	public void AddNotes(SchemaString newValue) {
		// Adding while Notes exists exceeds the maximum of 1. Replace index 0 to edit the existing
		// note.
		AppendDomChild(NodeType.Element, "", "Notes", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of Notes to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertNotesAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of Notes in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceNotesAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString());
	}
#endregion // Notes accessor methods
	#region CompletionDate accessor methods
	/// <summary>
	///Returns the minimum number of CompletionDate that must occur in this element;
	/// </summary>
	/// <returns>0</returns>
	public int GetCompletionDateMinCount() {
		// CompletionDate is optional and stored as text, like the other dates.
		return 0;
	}


	/// <summary>
	///Returns the maximum number of CompletionDate that can occur in this element;
	/// </summary>
	/// <returns>1</returns>
	public int GetCompletionDateMaxCount() {
		return 1;
	}

	/// <summary>
	/// Returns the actual number of occurences of CompletionDate in this element
	/// </summary>
	public int GetCompletionDateCount() {
		return DomChildCount(NodeType.Element, "", "CompletionDate");
	}

	/// <summary>
	/// Indicates if an occurence of CompletionDate exists in this element
	/// </summary>
	public bool HasCompletionDate() {
		return HasDomChild(NodeType.Element, "", "CompletionDate");
	}

	/// <summary>
	/// Returns occurence #i of CompletionDate in this element (i is a zero-based index). Occurences are numbered in document order. This is not the XPath value.	
	/// </summary>
	public SchemaString GetCompletionDateAt(int index) {
		// No date format is checked. The stored text comes back as it is.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "CompletionDate", index)));
	}

	/// <summary>
	///Returns the first occurence of CompletionDate in this element. This is not the XPath value.
	/// </summary>
	public SchemaString GetCompletionDate() {
		// Optional field. Check HasCompletionDate before reading index 0.
		return GetCompletionDateAt(0);
	}



	/// <summary>
	/// Deletes occurence #i of CompletionDate in this element (i is a zero-based index). Occurences are numbered in document order.
	/// </summary>
	public void RemoveCompletionDateAt(int index) {
		RemoveDomChildAt(NodeType.Element, "", "CompletionDate", index);
	}

	/// <summary>
	/// 	/// Deletes all occurences of CompletionDate in this element.
	/// </summary>
	public void RemoveCompletionDate() {
		while (HasCompletionDate())
			RemoveCompletionDateAt(0);
	}


	/// <summary>
	/// Appends a new occurence of CompletionDate to this element. 
	/// </summary>
	public void AddCompletionDate(SchemaString newValue) {
		// Adding while one exists exceeds the maximum of 1.
		AppendDomChild(NodeType.Element, "", "CompletionDate", newValue.ToString());
	}

	/// <summary>
	/// Inserts a new occurence of CompletionDate to this element as the occurence #i (i is a zero-based index)
	/// </summary>
	public void InsertCompletionDateAt(SchemaString newValue, int index) {
		InsertDomChildAt(NodeType.Element, "", "CompletionDate", index, newValue.ToString());
	}

	/// <summary>
	/// Replaces occurence #i of CompletionDate in this element (i is a zero-based index).
	/// </summary>
	public void ReplaceCompletionDateAt(SchemaString newValue, int index) {
		ReplaceDomChildAt(NodeType.Element, "", "CompletionDate", index, newValue.ToString());
	}
#endregion // CompletionDate accessor methods
	}
}
