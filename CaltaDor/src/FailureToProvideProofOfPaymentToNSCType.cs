/*
 * Gives typed access to one XML element holding a failure-to-provide-proof-of-payment record. The
 * record has one attribute, IsConvertedForm, and a fixed set of child elements, from Form through
 * contact, contract and issue details to NSCPayment. Each member gets the same family of count,
 * test, get, remove, add, insert and replace methods. Each method is a thin call into the
 * inherited Altova.Node DOM helpers, passing the node kind, the member's local name and an empty
 * namespace string. Simple members travel as text converted through SchemaBoolean, SchemaString or
 * SchemaLong, while complex members are wrapped in their own node types. AdjustPrefix walks the
 * same members in the same order and recurses into each complex child.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using System.Xml.Schema;
	using Altova;
	using Altova.Types;


	/// <summary>
	/// The class declares no fields, so everything it reads or writes is reached through the
	/// inherited DOM helpers acting on the node given to a constructor.
	/// </summary>
	public class FailureToProvideProofOfPaymentToNSCType : Altova.Node
	{
	// IsConvertedForm : SchemaBoolean
	#region IsConvertedForm accessor methods
	public int GetIsConvertedFormMinCount()
	{
		return 1;
	}

	public int GetIsConvertedFormMaxCount()
	{
		return 1;
	}

	public int GetIsConvertedFormCount()
	{
		// The lookup asks for an attribute, not an element, with an empty namespace string. An XML
		// element can carry at most one attribute of a given name, so in a well-formed document
		// this count is 0 or 1.
		return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
	}

	public bool HasIsConvertedForm()
	{
		return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
	}

	public SchemaBoolean GetIsConvertedFormAt(int index)
	{
		// Reads the attribute's text and parses it through SchemaBoolean. Since only one such
		// attribute can exist, index 0 is the only position that can match.
		return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
	}

	public SchemaBoolean GetIsConvertedForm()
	{
		// Shorthand for the first occurrence at index 0. Pair it with HasIsConvertedForm when the
		// node may lack the attribute.
		return GetIsConvertedFormAt(0);
	}

	public void RemoveIsConvertedFormAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
	}

	public void RemoveIsConvertedForm()
	{
		// Clears the member by deleting index 0 repeatedly until HasIsConvertedForm turns false,
		// so it works whatever the starting count. With nothing present the loop body never runs.
		while (HasIsConvertedForm())
			RemoveIsConvertedFormAt(0);
	}

	public void AddIsConvertedForm(SchemaBoolean newValue)
	{
		// Stores the string that SchemaBoolean.ToString produces, which GetIsConvertedFormAt later
		// parses back. Nothing here checks whether the attribute already exists; that case is left
		// to the base helper.
		AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
	}

	public void InsertIsConvertedFormAt(SchemaBoolean newValue, int index)
	{
		// The value comes first and the position second, the reverse of the base helper's order,
		// where the index precedes the text.
		InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
	}

	public void ReplaceIsConvertedFormAt(SchemaBoolean newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
	}
	#endregion

	// Form : FormDescriptor
	#region Form accessor methods
	public int GetFormMinCount()
	{
		// Form is required exactly once and is a complex member typed as FormDescriptor.
		return 1;
	}

	public int GetFormMaxCount()
	{
		return 1;
	}

	public int GetFormCount()
	{
		// From here on, lookups use NodeType.Element, so an attribute named Form would not be
		// counted.
		return DomChildCount(NodeType.Element, "", "Form");
	}

	public bool HasForm()
	{
		return HasDomChild(NodeType.Element, "", "Form");
	}

	public FormDescriptor GetFormAt(int index)
	{
		// Unlike the text members, this getter wraps the child element itself in a FormDescriptor
		// instead of reading its text, so nested content is reached through that wrapper.
		return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
	}

	public FormDescriptor GetForm()
	{
		// Returns the first Form child, the only one the bounds above allow.
		return GetFormAt(0);
	}

	public void RemoveFormAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "Form", index);
	}

	public void RemoveForm()
	{
		while (HasForm())
			RemoveFormAt(0);
	}

	public void AddForm(FormDescriptor newValue)
	{
		// Complex members go through AppendDomElement with the wrapper object instead of a string.
		// That is why Add, Insert and Replace here use the DomElement helpers, not the DomChild
		// ones used for text members.
		AppendDomElement("", "Form", newValue);
	}

	public void InsertFormAt(FormDescriptor newValue, int index)
	{
		InsertDomElementAt("", "Form", index, newValue);
	}

	public void ReplaceFormAt(FormDescriptor newValue, int index)
	{
		ReplaceDomElementAt("", "Form", index, newValue);
	}
	#endregion

	// IssueDate : SchemaString
	#region IssueDate accessor methods
	public int GetIssueDateMinCount()
	{
		// IssueDate is optional, with zero or one occurrence. It is held as a plain SchemaString,
		// so this class imposes no date format on it.
		return 0;
	}

	public int GetIssueDateMaxCount()
	{
		return 1;
	}

	public int GetIssueDateCount()
	{
		return DomChildCount(NodeType.Element, "", "IssueDate");
	}

	public bool HasIssueDate()
	{
		return HasDomChild(NodeType.Element, "", "IssueDate");
	}

	public SchemaString GetIssueDateAt(int index)
	{
		// Reads the element's text value and wraps it in a SchemaString. No parsing happens beyond
		// that wrapping.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
	}

	public SchemaString GetIssueDate()
	{
		return GetIssueDateAt(0);
	}

	public void RemoveIssueDateAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
	}

	public void RemoveIssueDate()
	{
		while (HasIssueDate())
			RemoveIssueDateAt(0);
	}

	public void AddIssueDate(SchemaString newValue)
	{
		// The string from SchemaString.ToString becomes the new element's text. AddIssueDate does
		// not compare GetIssueDateCount with the maximum of 1 first.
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
	#endregion

	// SeqNumber : SchemaLong
	#region SeqNumber accessor methods
	public int GetSeqNumberMinCount()
	{
		// SeqNumber is optional and numeric.
		return 0;
	}

	public int GetSeqNumberMaxCount()
	{
		return 1;
	}

	public int GetSeqNumberCount()
	{
		return DomChildCount(NodeType.Element, "", "SeqNumber");
	}

	public bool HasSeqNumber()
	{
		return HasDomChild(NodeType.Element, "", "SeqNumber");
	}

	public SchemaLong GetSeqNumberAt(int index)
	{
		// The element text is parsed into a SchemaLong. Writes store SchemaLong.ToString, so a
		// value set through Add and read through Get passes through that conversion in both
		// directions.
		return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
	}

	public SchemaLong GetSeqNumber()
	{
		return GetSeqNumberAt(0);
	}

	public void RemoveSeqNumberAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
	}

	public void RemoveSeqNumber()
	{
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
	#endregion

	// IssuedBy : ContactType
	#region IssuedBy accessor methods
	public int GetIssuedByMinCount()
	{
		// IssuedBy is optional, at most once, and shares the ContactType wrapper with Employer,
		// Contractor and Works.
		return 0;
	}

	public int GetIssuedByMaxCount()
	{
		return 1;
	}

	public int GetIssuedByCount()
	{
		return DomChildCount(NodeType.Element, "", "IssuedBy");
	}

	public bool HasIssuedBy()
	{
		return HasDomChild(NodeType.Element, "", "IssuedBy");
	}

	public ContactType GetIssuedByAt(int index)
	{
		// The same ContactType wrapper serves four differently named child elements. Only the
		// element name passed here tells them apart.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
	}

	public ContactType GetIssuedBy()
	{
		return GetIssuedByAt(0);
	}

	public void RemoveIssuedByAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
	}

	public void RemoveIssuedBy()
	{
		while (HasIssuedBy())
			RemoveIssuedByAt(0);
	}

	public void AddIssuedBy(ContactType newValue)
	{
		// The wrapper goes to AppendDomElement under the name IssuedBy, so one ContactType value
		// could be added under any of the four contact names depending on which Add method is
		// called.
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
	#endregion

	// IssuedTo : IssuedToType
	#region IssuedTo accessor methods
	public int GetIssuedToMinCount()
	{
		return 0;
	}

	public int GetIssuedToMaxCount()
	{
		// IssuedTo is the only member whose MaxCount is not 1. Int32.MaxValue leaves room for any
		// number of IssuedTo children.
		return Int32.MaxValue;
	}

	public int GetIssuedToCount()
	{
		return DomChildCount(NodeType.Element, "", "IssuedTo");
	}

	public bool HasIssuedTo()
	{
		return HasDomChild(NodeType.Element, "", "IssuedTo");
	}

	public IssuedToType GetIssuedToAt(int index)
	{
		// The index counts only children named IssuedTo. For example, with three present, indexes
		// 0, 1 and 2 address them, and GetIssuedTo returns the one at 0.
		return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
	}

	public IssuedToType GetIssuedTo()
	{
		return GetIssuedToAt(0);
	}

	public void RemoveIssuedToAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
	}

	public void RemoveIssuedTo()
	{
		// With two IssuedTo children, this loop runs twice, each pass removing whatever is then at
		// index 0. It stops once HasIssuedTo reports none left.
		while (HasIssuedTo())
			RemoveIssuedToAt(0);
	}

	public void AddIssuedTo(IssuedToType newValue)
	{
		// Appends another IssuedTo without comparing the current count against any bound.
		AppendDomElement("", "IssuedTo", newValue);
	}

	public void InsertIssuedToAt(IssuedToType newValue, int index)
	{
		InsertDomElementAt("", "IssuedTo", index, newValue);
	}

	public void ReplaceIssuedToAt(IssuedToType newValue, int index)
	{
		ReplaceDomElementAt("", "IssuedTo", index, newValue);
	}
	#endregion

	// Employer : ContactType
	#region Employer accessor methods
	public int GetEmployerMinCount()
	{
		// Employer is optional and at most once.
		return 0;
	}

	public int GetEmployerMaxCount()
	{
		return 1;
	}

	public int GetEmployerCount()
	{
		return DomChildCount(NodeType.Element, "", "Employer");
	}

	public bool HasEmployer()
	{
		return HasDomChild(NodeType.Element, "", "Employer");
	}

	public ContactType GetEmployerAt(int index)
	{
		// Like the other contact members, this wraps the Employer element node itself instead of
		// copying its text.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
	}

	public ContactType GetEmployer()
	{
		return GetEmployerAt(0);
	}

	public void RemoveEmployerAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "Employer", index);
	}

	public void RemoveEmployer()
	{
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
	#endregion

	// Contractor : ContactType
	#region Contractor accessor methods
	public int GetContractorMinCount()
	{
		// Contractor is optional and at most once.
		return 0;
	}

	public int GetContractorMaxCount()
	{
		return 1;
	}

	public int GetContractorCount()
	{
		return DomChildCount(NodeType.Element, "", "Contractor");
	}

	public bool HasContractor()
	{
		return HasDomChild(NodeType.Element, "", "Contractor");
	}

	public ContactType GetContractorAt(int index)
	{
		// Wraps the Contractor element in a ContactType, just as the IssuedBy and Employer getters
		// do.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
	}

	public ContactType GetContractor()
	{
		return GetContractorAt(0);
	}

	public void RemoveContractorAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
	}

	public void RemoveContractor()
	{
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
	#endregion

	// Works : ContactType
	#region Works accessor methods
	public int GetWorksMinCount()
	{
		// Works is required exactly once, unlike the other three ContactType members, which have a
		// minimum of 0.
		return 1;
	}

	public int GetWorksMaxCount()
	{
		return 1;
	}

	public int GetWorksCount()
	{
		return DomChildCount(NodeType.Element, "", "Works");
	}

	public bool HasWorks()
	{
		return HasDomChild(NodeType.Element, "", "Works");
	}

	public ContactType GetWorksAt(int index)
	{
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
	}

	public ContactType GetWorks()
	{
		return GetWorksAt(0);
	}

	public void RemoveWorksAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "Works", index);
	}

	public void RemoveWorks()
	{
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
	#endregion

	// ContractDated : SchemaString
	#region ContractDated accessor methods
	public int GetContractDatedMinCount()
	{
		// ContractDated, ContractReference and DateCreated are required text members stored as
		// SchemaString. Like IssueDate, their content is not parsed as a date or reference here.
		return 1;
	}

	public int GetContractDatedMaxCount()
	{
		return 1;
	}

	public int GetContractDatedCount()
	{
		return DomChildCount(NodeType.Element, "", "ContractDated");
	}

	public bool HasContractDated()
	{
		return HasDomChild(NodeType.Element, "", "ContractDated");
	}

	public SchemaString GetContractDatedAt(int index)
	{
		// Returns the element's text wrapped in a SchemaString.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
	}

	public SchemaString GetContractDated()
	{
		return GetContractDatedAt(0);
	}

	public void RemoveContractDatedAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
	}

	public void RemoveContractDated()
	{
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
	#endregion

	// ContractReference : SchemaString
	#region ContractReference accessor methods
	public int GetContractReferenceMinCount()
	{
		// ContractReference is required exactly once.
		return 1;
	}

	public int GetContractReferenceMaxCount()
	{
		return 1;
	}

	public int GetContractReferenceCount()
	{
		return DomChildCount(NodeType.Element, "", "ContractReference");
	}

	public bool HasContractReference()
	{
		return HasDomChild(NodeType.Element, "", "ContractReference");
	}

	public SchemaString GetContractReferenceAt(int index)
	{
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
	}

	public SchemaString GetContractReference()
	{
		return GetContractReferenceAt(0);
	}

	public void RemoveContractReferenceAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
	}

	public void RemoveContractReference()
	{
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
	#endregion

	// DateCreated : SchemaString
	#region DateCreated accessor methods
	public int GetDateCreatedMinCount()
	{
		// DateCreated is required exactly once.
		return 1;
	}

	public int GetDateCreatedMaxCount()
	{
		return 1;
	}

	public int GetDateCreatedCount()
	{
		return DomChildCount(NodeType.Element, "", "DateCreated");
	}

	public bool HasDateCreated()
	{
		return HasDomChild(NodeType.Element, "", "DateCreated");
	}

	public SchemaString GetDateCreatedAt(int index)
	{
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
	}

	public SchemaString GetDateCreated()
	{
		return GetDateCreatedAt(0);
	}

	public void RemoveDateCreatedAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
	}

	public void RemoveDateCreated()
	{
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
	#endregion

	// DraftNumber : SchemaLong
	#region DraftNumber accessor methods
	public int GetDraftNumberMinCount()
	{
		// DraftNumber is optional and parsed as SchemaLong, in the same way as SeqNumber.
		return 0;
	}

	public int GetDraftNumberMaxCount()
	{
		return 1;
	}

	public int GetDraftNumberCount()
	{
		return DomChildCount(NodeType.Element, "", "DraftNumber");
	}

	public bool HasDraftNumber()
	{
		return HasDomChild(NodeType.Element, "", "DraftNumber");
	}

	public SchemaLong GetDraftNumberAt(int index)
	{
		// Parses the DraftNumber text through SchemaLong.
		return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
	}

	public SchemaLong GetDraftNumber()
	{
		return GetDraftNumberAt(0);
	}

	public void RemoveDraftNumberAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
	}

	public void RemoveDraftNumber()
	{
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
	#endregion

	// IsIssued : SchemaBoolean
	#region IsIssued accessor methods
	public int GetIsIssuedMinCount()
	{
		// IsIssued is an element, whereas IsConvertedForm is an attribute, although both hold a
		// SchemaBoolean. Its accessors therefore look it up with NodeType.Element.
		return 1;
	}

	public int GetIsIssuedMaxCount()
	{
		return 1;
	}

	public int GetIsIssuedCount()
	{
		return DomChildCount(NodeType.Element, "", "IsIssued");
	}

	public bool HasIsIssued()
	{
		return HasDomChild(NodeType.Element, "", "IsIssued");
	}

	public SchemaBoolean GetIsIssuedAt(int index)
	{
		// Reads the IsIssued element's text and parses it through SchemaBoolean.
		return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
	}

	public SchemaBoolean GetIsIssued()
	{
		return GetIsIssuedAt(0);
	}

	public void RemoveIsIssuedAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
	}

	public void RemoveIsIssued()
	{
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
	#endregion

	// IssueReason : SchemaString
	#region IssueReason accessor methods
	public int GetIssueReasonMinCount()
	{
		// IssueReason is required exactly once and held as plain text.
		return 1;
	}

	public int GetIssueReasonMaxCount()
	{
		return 1;
	}

	public int GetIssueReasonCount()
	{
		return DomChildCount(NodeType.Element, "", "IssueReason");
	}

	public bool HasIssueReason()
	{
		return HasDomChild(NodeType.Element, "", "IssueReason");
	}

	public SchemaString GetIssueReasonAt(int index)
	{
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
	}

	public SchemaString GetIssueReason()
	{
		return GetIssueReasonAt(0);
	}

	public void RemoveIssueReasonAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
	}

	public void RemoveIssueReason()
	{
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
	#endregion

	// IsRIBACrestHidden : SchemaBoolean
	#region IsRIBACrestHidden accessor methods
	public int GetIsRIBACrestHiddenMinCount()
	{
		// IsRIBACrestHidden is an optional boolean element.
		return 0;
	}

	public int GetIsRIBACrestHiddenMaxCount()
	{
		return 1;
	}

	public int GetIsRIBACrestHiddenCount()
	{
		return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
	}

	public bool HasIsRIBACrestHidden()
	{
		return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
	}

	public SchemaBoolean GetIsRIBACrestHiddenAt(int index)
	{
		// Parses the element text through SchemaBoolean, like IsIssued.
		return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
	}

	public SchemaBoolean GetIsRIBACrestHidden()
	{
		return GetIsRIBACrestHiddenAt(0);
	}

	public void RemoveIsRIBACrestHiddenAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
	}

	public void RemoveIsRIBACrestHidden()
	{
		while (HasIsRIBACrestHidden())
			RemoveIsRIBACrestHiddenAt(0);
	}

	public void AddIsRIBACrestHidden(SchemaBoolean newValue)
	{
		AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString());
	}

	public void InsertIsRIBACrestHiddenAt(SchemaBoolean newValue, int index)
	{
		InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
	}

	public void ReplaceIsRIBACrestHiddenAt(SchemaBoolean newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
	}
	#endregion

	// IssuedFormLogoID : SchemaString
	#region IssuedFormLogoID accessor methods
	public int GetIssuedFormLogoIDMinCount()
	{
		// IssuedFormLogoID is optional text.
		return 0;
	}

	public int GetIssuedFormLogoIDMaxCount()
	{
		return 1;
	}

	public int GetIssuedFormLogoIDCount()
	{
		return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
	}

	public bool HasIssuedFormLogoID()
	{
		return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
	}

	public SchemaString GetIssuedFormLogoIDAt(int index)
	{
		// The value is returned as a SchemaString without further interpretation.
		return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
	}

	public SchemaString GetIssuedFormLogoID()
	{
		return GetIssuedFormLogoIDAt(0);
	}

	public void RemoveIssuedFormLogoIDAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
	}

	public void RemoveIssuedFormLogoID()
	{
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
	#endregion

	// NSCPayment : NSCPaymentType
	#region NSCPayment accessor methods
	public int GetNSCPaymentMinCount()
	{
		// NSCPayment is a required complex member wrapped as NSCPaymentType.
		return 1;
	}

	public int GetNSCPaymentMaxCount()
	{
		return 1;
	}

	public int GetNSCPaymentCount()
	{
		return DomChildCount(NodeType.Element, "", "NSCPayment");
	}

	public bool HasNSCPayment()
	{
		return HasDomChild(NodeType.Element, "", "NSCPayment");
	}

	public NSCPaymentType GetNSCPaymentAt(int index)
	{
		// Wraps the NSCPayment element node so that its own members are reached through
		// NSCPaymentType.
		return new NSCPaymentType(GetDomChildAt(NodeType.Element, "", "NSCPayment", index));
	}

	public NSCPaymentType GetNSCPayment()
	{
		return GetNSCPaymentAt(0);
	}

	public void RemoveNSCPaymentAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "NSCPayment", index);
	}

	public void RemoveNSCPayment()
	{
		while (HasNSCPayment())
			RemoveNSCPaymentAt(0);
	}

	public void AddNSCPayment(NSCPaymentType newValue)
	{
		// Like the other complex members, the NSCPaymentType wrapper is appended through
		// AppendDomElement, not converted to text.
		AppendDomElement("", "NSCPayment", newValue);
	}

	public void InsertNSCPaymentAt(NSCPaymentType newValue, int index)
	{
		InsertDomElementAt("", "NSCPayment", index, newValue);
	}

	public void ReplaceNSCPaymentAt(NSCPaymentType newValue, int index)
	{
		ReplaceDomElementAt("", "NSCPayment", index, newValue);
	}
	#endregion

	// Constructors
	public FailureToProvideProofOfPaymentToNSCType() : base() {}
	/// <summary>
	/// Each constructor hands its argument straight to the matching Altova.Node constructor. The
	/// class adds no initialization of its own.
	/// </summary>
	public FailureToProvideProofOfPaymentToNSCType(XmlDocument doc) : base(doc) {}
	public FailureToProvideProofOfPaymentToNSCType(XmlNode node) : base(node) {}
	public FailureToProvideProofOfPaymentToNSCType(Altova.Node node) : base(node) {}

	//AdjustPrefix
	public override void AdjustPrefix()
	{
		// Members are visited in the same order as the accessor regions, with the attribute first.
		// Each loop reads its count once, before it starts.
		int nCount;
	
		nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
			// The attribute is the only node passed with false as the second argument; every
			// element below passes true.
			InternalAdjustPrefix(DOMNode, false);
		}
	
		nCount = DomChildCount(NodeType.Element, "", "Form");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
			InternalAdjustPrefix(DOMNode, true);
			// For a complex member, the node's prefix is adjusted first, then a new FormDescriptor
			// wrapper on the same DOMNode runs its own AdjustPrefix. This lets the walk descend
			// into nested members.
			new FormDescriptor(DOMNode).AdjustPrefix();
		}
	
		nCount = DomChildCount(NodeType.Element, "", "IssueDate");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
			// Text members need only their own node adjusted, since they have no typed children to
			// recurse into.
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
			// IssuedBy, Employer, Contractor and Works all recurse through
			// ContactType.AdjustPrefix.
			new ContactType(DOMNode).AdjustPrefix();
		}
	
		nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
			InternalAdjustPrefix(DOMNode, true);
			// Each IssuedTo child is visited and recursed into, however many the node holds.
			new IssuedToType(DOMNode).AdjustPrefix();
		}
	
		nCount = DomChildCount(NodeType.Element, "", "Employer");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
			InternalAdjustPrefix(DOMNode, true);
			new ContactType(DOMNode).AdjustPrefix();
		}
	
		nCount = DomChildCount(NodeType.Element, "", "Contractor");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
			InternalAdjustPrefix(DOMNode, true);
			new ContactType(DOMNode).AdjustPrefix();
		}
	
		nCount = DomChildCount(NodeType.Element, "", "Works");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Works", i);
			InternalAdjustPrefix(DOMNode, true);
			new ContactType(DOMNode).AdjustPrefix();
		}
	
		nCount = DomChildCount(NodeType.Element, "", "ContractDated");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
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
	
		nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i);
			InternalAdjustPrefix(DOMNode, true);
		}
	
		nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
			InternalAdjustPrefix(DOMNode, true);
		}
	
		// NSCPayment is the last member visited. A member added to this class needs its own loop
		// here, or this walk skips its nodes.
		nCount = DomChildCount(NodeType.Element, "", "NSCPayment");
		for (int i = 0; i < nCount; i++)
		{
			XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "NSCPayment", i);
			InternalAdjustPrefix(DOMNode, true);
			new NSCPaymentType(DOMNode).AdjustPrefix();
		}
	}

}


}
