/*
 * Wraps one statement-of-reimbursement element in an XML DOM and gives typed get, add, insert,
 * replace and remove access to its attribute and child elements. Each call hands a node kind and a
 * local name to Altova.Node helpers. Simple values pass through Altova schema types as text:
 * getters build a SchemaString, SchemaLong or SchemaBoolean from the node text, and setters write
 * newValue.ToString(). Complex children come back as new FormDescriptor, ContactType, IssuedToType
 * or ReimbursementType wrappers over the same DOM child, not as copies. The occurrence methods
 * pair fixed schema min and max counts with live DOM counts, and each Remove-all loop depends on
 * its Has method to stop. AdjustPrefix walks every field in a fixed order and recurses into the
 * complex children.
 */
using Altova.Types;
using System.Xml;

namespace CaltaDor
{
	/// <summary>
	/// Typed wrapper over one statement-of-reimbursement XML element; every accessor reads or edits
	/// the wrapped DOM node directly, so changes are visible to any other wrapper over the same
	/// node.
	/// </summary>
	public class StatementOfReimbursementType : Altova.Node
	{
		#region Constructors and Destructors
		/// <summary>
		/// The parameterless form passes nothing to the base, and the other three hand a document,
		/// a raw DOM node or another wrapper to the Altova.Node base; every accessor below then
		/// works on whatever node that base keeps.
		/// </summary>
		public StatementOfReimbursementType() {}
		public StatementOfReimbursementType(XmlDocument doc) : base(doc) {}
		/// <summary>
		/// Wrapping an existing XmlNode is the shape this file uses for nested wrappers: each
		/// complex getter and each recursive AdjustPrefix step calls a constructor like this on a
		/// child node.
		/// </summary>
		public StatementOfReimbursementType(XmlNode node) : base(node) {}
		public StatementOfReimbursementType(Altova.Node node) : base(node) {}

		#endregion // Constructors and Destructors

		#region Field Accessor Methods

		/// <summary>
		/// Reads the attribute text through GetDomNodeValue and lets SchemaBoolean interpret it, so
		/// how text other than a boolean literal is treated depends on SchemaBoolean, not on this
		/// method.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
		{
			// Index 0 is the only one the schema allows for this attribute, since its max count is
			// 1.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		/// <summary>
		/// Each parameterless getter in this class is shorthand for its At method with index 0, the
		/// first occurrence of that name.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedForm() { return GetIsConvertedFormAt(0); }
		
		
		/// <summary>
		/// Removes one occurrence by position; RemoveIsConvertedForm below builds on this by
		/// removing at 0 until HasIsConvertedForm is false.
		/// </summary>
		public void RemoveIsConvertedFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}
		
		public void RemoveIsConvertedForm()
		{
			// Always removes index 0 because each removal shifts the rest down; the loop ends when
			// none remain, and does nothing if the attribute is absent.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}
		
		
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
		{
			// Appends without checking the count, so calling it when the attribute already exists
			// can exceed the allowed maximum of 1; remove first to replace.
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}

		/// <summary>
		/// Insert adds a further occurrence at index rather than overwriting, so, as with Add, the
		/// count rises by one; with the attribute already present that goes past its max count of
		/// 1.
		/// </summary>
		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		/// <summary>
		/// Replace targets the occurrence already at index, so ReplaceIsConvertedFormAt(value, 0)
		/// is the call that changes an existing flag instead of adding a second one.
		/// </summary>
		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
				
		/// <summary>
		/// Returns a wrapper over the DOM child; nothing is copied, so edits through it change this
		/// document.
		/// </summary>
		public FormDescriptor GetFormAt(int index)
		{
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		/// <summary>
		/// Form is required once, so index 0 is the occurrence a valid document has.
		/// </summary>
		public FormDescriptor GetForm() { return GetFormAt(0); }
		
		
		/// <summary>
		/// Removing the only Form leaves the element below its min count of 1 until another is
		/// added.
		/// </summary>
		public void RemoveFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}
		
		public void RemoveForm()
		{
			// Same drain pattern as the other Remove methods: removing at 0 until none are left,
			// which is a no-op when Form is absent.
			while (HasForm())
				RemoveFormAt(0);
		}
		
		
		public void AddForm(CaltaDor.FormDescriptor newValue)
		{
			// Appends newValue's content as a Form child; the schema allows exactly one Form, so a
			// second Add breaks the min/max rule reported by GetFormMaxCount.
			AppendDomElement("", "Form", newValue);
		}

		/// <summary>
		/// InsertFormAt places newValue's content among the Form children at index; with one Form
		/// already present, any insert gives two, past the max count of 1.
		/// </summary>
		public void InsertFormAt(CaltaDor.FormDescriptor newValue, int index)
		{
			InsertDomElementAt("", "Form", index, newValue);
		}

		/// <summary>
		/// ReplaceFormAt puts newValue's content at the position of the Form at index, so the
		/// required Form can be swapped without a Remove followed by an Add.
		/// </summary>
		public void ReplaceFormAt(CaltaDor.FormDescriptor newValue, int index)
		{
			ReplaceDomElementAt("", "Form", index, newValue);
		}
				
		/// <summary>
		/// Dates here are kept as plain strings, so no date format is checked on read or write.
		/// </summary>
		public Altova.Types.SchemaString GetIssueDateAt(int index)
		{
			// The element text goes to SchemaString as GetDomNodeValue returns it; this method
			// does no trimming or date parsing of its own.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}

		public Altova.Types.SchemaString GetIssueDate() { return GetIssueDateAt(0); }
		
		
		public void RemoveIssueDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}
		
		/// <summary>
		/// With two IssueDate elements the loop runs twice: the first call removes index 0, the
		/// second element moves up to index 0 and is removed next, then HasIssueDate is false and
		/// the loop ends.
		/// </summary>
		public void RemoveIssueDate()
		{
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}
		
		
		/// <summary>
		/// IssueDate is optional with max 1, so Add suits an element that lacks one; if one already
		/// exists, GetIssueDateCount returns 2 afterwards.
		/// </summary>
		public void AddIssueDate(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}

		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}

		/// <summary>
		/// Replace is the way to change an existing IssueDate in place; Remove followed by Add also
		/// works, since the field is optional and may be absent in between.
		/// </summary>
		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
				
		/// <summary>
		/// The value is parsed as a long from the element text; malformed text surfaces when
		/// SchemaLong reads it, not here.
		/// </summary>
		public Altova.Types.SchemaLong GetSeqNumberAt(int index)
		{
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}

		public Altova.Types.SchemaLong GetSeqNumber() { return GetSeqNumberAt(0); }
		
		
		/// <summary>
		/// Like every Remove-at method here, this removes a single occurrence and leaves any later
		/// SeqNumber siblings to move down one index.
		/// </summary>
		public void RemoveSeqNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}
		
		public void RemoveSeqNumber()
		{
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}
		
		
		public void AddSeqNumber(Altova.Types.SchemaLong newValue)
		{
			// The value is stored as its string form, so what ends up in the XML is whatever
			// ToString gives for the schema type.
			AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}

		public void InsertSeqNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}

		public void ReplaceSeqNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
				
		public ContactType GetIssuedByAt(int index)
		{
			// IssuedBy is wrapped as ContactType, the same type used for Employer, Contractor and
			// Works, so code written against ContactType applies to any of the four.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}

		public ContactType GetIssuedBy() { return GetIssuedByAt(0); }
		
		
		public void RemoveIssuedByAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
		}
		
		/// <summary>
		/// IssuedBy is optional, so emptying it with RemoveIssuedBy leaves a document that still
		/// meets its min count of 0.
		/// </summary>
		public void RemoveIssuedBy()
		{
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}
		
		
		public void AddIssuedBy(CaltaDor.ContactType newValue)
		{
			// AppendDomElement takes the wrapper newValue rather than a string, so the nested
			// contact content goes in, not just a text value.
			AppendDomElement("", "IssuedBy", newValue);
		}

		public void InsertIssuedByAt(CaltaDor.ContactType newValue, int index)
		{
			InsertDomElementAt("", "IssuedBy", index, newValue);
		}

		public void ReplaceIssuedByAt(CaltaDor.ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}
				
		/// <summary>
		/// IssuedTo is the only field with no upper bound, so indexes above 0 are meaningful here;
		/// the other fields allow at most one.
		/// </summary>
		public IssuedToType GetIssuedToAt(int index)
		{
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}

		/// <summary>
		/// With three IssuedTo elements, indexes 0 to 2 are valid and GetIssuedToCount returns 3;
		/// this shorthand only reaches the first of them.
		/// </summary>
		public IssuedToType GetIssuedTo() { return GetIssuedToAt(0); }
		
		
		public void RemoveIssuedToAt(int index)
		{
			// Removing index 1 of three moves the former index 2 down to 1, so a loop removing by
			// rising index would skip every other element; RemoveIssuedTo avoids that by always
			// removing at 0.
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}
		
		public void RemoveIssuedTo()
		{
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}
		
		
		public void AddIssuedTo(CaltaDor.IssuedToType newValue)
		{
			// Repeated Adds are valid for IssuedTo and keep document order, with each new one
			// placed after the existing ones.
			AppendDomElement("", "IssuedTo", newValue);
		}

		public void InsertIssuedToAt(CaltaDor.IssuedToType newValue, int index)
		{
			// Because IssuedTo has no upper bound, this is the one Insert that stays within the
			// schema when elements already exist; index 0 targets the start of the IssuedTo list.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		public void ReplaceIssuedToAt(CaltaDor.IssuedToType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
				
		/// <summary>
		/// Employer, Contractor and Works all share ContactType, so the same wrapper code serves
		/// three different parties.
		/// </summary>
		public ContactType GetEmployerAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
		}

		public ContactType GetEmployer() { return GetEmployerAt(0); }
		
		
		public void RemoveEmployerAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Employer", index);
		}
		
		public void RemoveEmployer()
		{
			while (HasEmployer())
				RemoveEmployerAt(0);
		}
		
		
		/// <summary>
		/// Employer is optional with max 1, so Add suits only an element that has none yet.
		/// </summary>
		public void AddEmployer(CaltaDor.ContactType newValue)
		{
			AppendDomElement("", "Employer", newValue);
		}

		public void InsertEmployerAt(CaltaDor.ContactType newValue, int index)
		{
			InsertDomElementAt("", "Employer", index, newValue);
		}

		public void ReplaceEmployerAt(CaltaDor.ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Employer", index, newValue);
		}
				
		/// <summary>
		/// Contractor follows the same optional, single-occurrence rule as Employer and IssuedBy,
		/// and returns the same ContactType wrapper.
		/// </summary>
		public ContactType GetContractorAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
		}

		public ContactType GetContractor() { return GetContractorAt(0); }
		
		
		public void RemoveContractorAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
		}
		
		public void RemoveContractor()
		{
			while (HasContractor())
				RemoveContractorAt(0);
		}
		
		
		public void AddContractor(CaltaDor.ContactType newValue)
		{
			AppendDomElement("", "Contractor", newValue);
		}

		public void InsertContractorAt(CaltaDor.ContactType newValue, int index)
		{
			InsertDomElementAt("", "Contractor", index, newValue);
		}

		public void ReplaceContractorAt(CaltaDor.ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Contractor", index, newValue);
		}
				
		/// <summary>
		/// Works is required (min 1), unlike the other ContactType fields, which are optional.
		/// </summary>
		public ContactType GetWorksAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
		}

		public ContactType GetWorks() { return GetWorksAt(0); }
		
		
		public void RemoveWorksAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Works", index);
		}
		
		public void RemoveWorks()
		{
			// Draining Works leaves the element below its min count of 1; a Works has to be added
			// back before the document meets the schema again.
			while (HasWorks())
				RemoveWorksAt(0);
		}
		
		
		public void AddWorks(CaltaDor.ContactType newValue)
		{
			// A second AddWorks gives two Works elements, past the max count of 1; ReplaceWorksAt
			// with index 0 changes the existing one instead.
			AppendDomElement("", "Works", newValue);
		}

		public void InsertWorksAt(CaltaDor.ContactType newValue, int index)
		{
			InsertDomElementAt("", "Works", index, newValue);
		}

		public void ReplaceWorksAt(CaltaDor.ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Works", index, newValue);
		}
				
		public Altova.Types.SchemaString GetContractDatedAt(int index)
		{
			// ContractDated is required once and, like IssueDate, is read through SchemaString
			// with no date handling in this class.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
		}

		public Altova.Types.SchemaString GetContractDated() { return GetContractDatedAt(0); }
		
		
		public void RemoveContractDatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
		}
		
		public void RemoveContractDated()
		{
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}
		
		
		public void AddContractDated(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
		}

		public void InsertContractDatedAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}

		public void ReplaceContractDatedAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
				
		public Altova.Types.SchemaString GetContractReferenceAt(int index)
		{
			// ContractReference is required once and is read and written only as text.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
		}

		public Altova.Types.SchemaString GetContractReference() { return GetContractReferenceAt(0); }
		
		
		public void RemoveContractReferenceAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
		}
		
		public void RemoveContractReference()
		{
			while (HasContractReference())
				RemoveContractReferenceAt(0);
		}
		
		
		public void AddContractReference(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
		}

		public void InsertContractReferenceAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}

		public void ReplaceContractReferenceAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
				
		public Altova.Types.SchemaString GetDateCreatedAt(int index)
		{
			// DateCreated is required once, unlike the optional IssueDate.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
		}

		public Altova.Types.SchemaString GetDateCreated() { return GetDateCreatedAt(0); }
		
		
		public void RemoveDateCreatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
		}
		
		public void RemoveDateCreated()
		{
			while (HasDateCreated())
				RemoveDateCreatedAt(0);
		}
		
		
		public void AddDateCreated(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
		}

		public void InsertDateCreatedAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}

		public void ReplaceDateCreatedAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
				
		/// <summary>
		/// DraftNumber is optional, while IsIssued and IssueReason below are required.
		/// </summary>
		public Altova.Types.SchemaLong GetDraftNumberAt(int index)
		{
			// A DraftNumber element with empty or non-numeric text still counts for
			// HasDraftNumber; what this getter yields in that case is up to SchemaLong.
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}

		public Altova.Types.SchemaLong GetDraftNumber() { return GetDraftNumberAt(0); }
		
		
		public void RemoveDraftNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
		}
		
		public void RemoveDraftNumber()
		{
			while (HasDraftNumber())
				RemoveDraftNumberAt(0);
		}
		
		
		public void AddDraftNumber(Altova.Types.SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
		}

		public void InsertDraftNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}

		public void ReplaceDraftNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
				
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
		{
			// IsIssued is an element, unlike IsConvertedForm, which is an attribute, though both
			// are read through SchemaBoolean.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}

		public Altova.Types.SchemaBoolean GetIsIssued() { return GetIsIssuedAt(0); }
		
		
		public void RemoveIsIssuedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}
		
		public void RemoveIsIssued()
		{
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}
		
		
		public void AddIsIssued(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
		}

		public void InsertIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}

		public void ReplaceIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
				
		public Altova.Types.SchemaString GetIssueReasonAt(int index)
		{
			// IssueReason is required once and comes back as a SchemaString over the element text.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
		}

		public Altova.Types.SchemaString GetIssueReason() { return GetIssueReasonAt(0); }
		
		
		public void RemoveIssueReasonAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
		}
		
		public void RemoveIssueReason()
		{
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}
		
		
		public void AddIssueReason(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
		}

		public void InsertIssueReasonAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}

		public void ReplaceIssueReasonAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
				
		public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index)
		{
			// Optional boolean element; when it is absent, HasIsRIBACrestHidden is false and
			// RemoveIsRIBACrestHidden does nothing.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
		}

		public Altova.Types.SchemaBoolean GetIsRIBACrestHidden() { return GetIsRIBACrestHiddenAt(0); }
		
		
		public void RemoveIsRIBACrestHiddenAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
		}
		
		public void RemoveIsRIBACrestHidden()
		{
			while (HasIsRIBACrestHidden())
				RemoveIsRIBACrestHiddenAt(0);
		}
		
		
		public void AddIsRIBACrestHidden(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString());
		}

		public void InsertIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}

		public void ReplaceIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}
				
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index)
		{
			// IssuedFormLogoID is kept as text, so this class passes any identifier format through
			// without checking it.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}

		public Altova.Types.SchemaString GetIssuedFormLogoID() { return GetIssuedFormLogoIDAt(0); }
		
		
		public void RemoveIssuedFormLogoIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
		}
		
		public void RemoveIssuedFormLogoID()
		{
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt(0);
		}
		
		
		public void AddIssuedFormLogoID(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
		}

		public void InsertIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}

		public void ReplaceIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
				
		public Altova.Types.SchemaString GetInterimCertNoAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "InterimCertNo", index)));
		}

		public Altova.Types.SchemaString GetInterimCertNo() { return GetInterimCertNoAt(0); }
		
		
		public void RemoveInterimCertNoAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "InterimCertNo", index);
		}
		
		public void RemoveInterimCertNo()
		{
			while (HasInterimCertNo())
				RemoveInterimCertNoAt(0);
		}
		
		
		public void AddInterimCertNo(Altova.Types.SchemaString newValue)
		{
			// Unlike SeqNumber and DraftNumber, the certificate number goes through SchemaString,
			// so the text written is whatever SchemaString's ToString gives for newValue.
			AppendDomChild(NodeType.Element, "", "InterimCertNo", newValue.ToString());
		}

		public void InsertInterimCertNoAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "InterimCertNo", index, newValue.ToString());
		}

		public void ReplaceInterimCertNoAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "InterimCertNo", index, newValue.ToString());
		}
				
		/// <summary>
		/// Reimbursement and Total are both required exactly once.
		/// </summary>
		public ReimbursementType GetReimbursementAt(int index)
		{
			// Returns a ReimbursementType over the Reimbursement child; GetTotalAt uses the same
			// wrapper type and differs only in the element name it looks up.
			return new ReimbursementType(GetDomChildAt(NodeType.Element, "", "Reimbursement", index));
		}

		public ReimbursementType GetReimbursement() { return GetReimbursementAt(0); }
		
		
		public void RemoveReimbursementAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Reimbursement", index);
		}
		
		public void RemoveReimbursement()
		{
			while (HasReimbursement())
				RemoveReimbursementAt(0);
		}
		
		
		public void AddReimbursement(CaltaDor.ReimbursementType newValue)
		{
			// Reimbursement is required once, so Add on an element that already has one leaves
			// two.
			AppendDomElement("", "Reimbursement", newValue);
		}

		public void InsertReimbursementAt(CaltaDor.ReimbursementType newValue, int index)
		{
			InsertDomElementAt("", "Reimbursement", index, newValue);
		}

		public void ReplaceReimbursementAt(CaltaDor.ReimbursementType newValue, int index)
		{
			ReplaceDomElementAt("", "Reimbursement", index, newValue);
		}
				
		public ReimbursementType GetTotalAt(int index)
		{
			return new ReimbursementType(GetDomChildAt(NodeType.Element, "", "Total", index));
		}

		public ReimbursementType GetTotal() { return GetTotalAt(0); }
		
		
		public void RemoveTotalAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Total", index);
		}
		
		public void RemoveTotal()
		{
			while (HasTotal())
				RemoveTotalAt(0);
		}
		
		
		public void AddTotal(CaltaDor.ReimbursementType newValue)
		{
			AppendDomElement("", "Total", newValue);
		}

		public void InsertTotalAt(CaltaDor.ReimbursementType newValue, int index)
		{
			InsertDomElementAt("", "Total", index, newValue);
		}

		/// <summary>
		/// Replacing Total keeps its one required slot filled, whereas RemoveTotal followed by
		/// AddTotal leaves none in between.
		/// </summary>
		public void ReplaceTotalAt(CaltaDor.ReimbursementType newValue, int index)
		{
			ReplaceDomElementAt("", "Total", index, newValue);
		}
				
		#endregion // Field Accessor Methods

		/// <summary>
		/// Walks every known child in a fixed order and normalises its namespace prefix; complex
		/// children are then recursed into through their own wrapper so nested elements are fixed
		/// too.
		/// </summary>
		public override void AdjustPrefix()
		{
			// nCount is reused by every field; each loop reads the count once before it starts, so
			// it relies on prefix work not adding or removing children of that name.
			int nCount;
			
			// IsConvertedForm is an attribute, so it is passed false rather than true, unlike
			// every element below; keep that flag in step with the node kind if the field moves.
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int iIsConvertedForm = 0; iIsConvertedForm < nCount; ++iIsConvertedForm)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", iIsConvertedForm), false);
			}

			nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int iForm = 0; iForm < nCount; ++iForm)
			{
				// The node is fetched once and reused so the prefix fix and the recursive
				// AdjustPrefix act on the same element.
				XmlNode DOMNodeForm = GetDomChildAt(NodeType.Element, "", "Form", iForm);

				// The element's own prefix is fixed before its children, so the nested wrapper
				// starts from an already adjusted parent.
				InternalAdjustPrefix(DOMNodeForm, true);
				(new CaltaDor.FormDescriptor(DOMNodeForm)).AdjustPrefix();
			}

			// Simple-valued elements such as IssueDate have no nested structure here, so only
			// their own prefix is adjusted and there is no recursive call.
			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int iIssueDate = 0; iIssueDate < nCount; ++iIssueDate)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", iIssueDate), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int iSeqNumber = 0; iSeqNumber < nCount; ++iSeqNumber)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SeqNumber", iSeqNumber), true);
			}

			// IssuedBy, Employer, Contractor and Works each recurse through
			// ContactType.AdjustPrefix, so a change there affects all four fields.
			nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int iIssuedBy = 0; iIssuedBy < nCount; ++iIssuedBy)
			{
				XmlNode DOMNodeIssuedBy = GetDomChildAt(NodeType.Element, "", "IssuedBy", iIssuedBy);

				InternalAdjustPrefix(DOMNodeIssuedBy, true);
				(new CaltaDor.ContactType(DOMNodeIssuedBy)).AdjustPrefix();
			}

			// IssuedTo may repeat, so this loop can run any number of times; the single-occurrence
			// fields run at most once in a valid document.
			nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int iIssuedTo = 0; iIssuedTo < nCount; ++iIssuedTo)
			{
				XmlNode DOMNodeIssuedTo = GetDomChildAt(NodeType.Element, "", "IssuedTo", iIssuedTo);

				InternalAdjustPrefix(DOMNodeIssuedTo, true);
				(new CaltaDor.IssuedToType(DOMNodeIssuedTo)).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int iEmployer = 0; iEmployer < nCount; ++iEmployer)
			{
				XmlNode DOMNodeEmployer = GetDomChildAt(NodeType.Element, "", "Employer", iEmployer);

				InternalAdjustPrefix(DOMNodeEmployer, true);
				(new CaltaDor.ContactType(DOMNodeEmployer)).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int iContractor = 0; iContractor < nCount; ++iContractor)
			{
				XmlNode DOMNodeContractor = GetDomChildAt(NodeType.Element, "", "Contractor", iContractor);

				InternalAdjustPrefix(DOMNodeContractor, true);
				(new CaltaDor.ContactType(DOMNodeContractor)).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int iWorks = 0; iWorks < nCount; ++iWorks)
			{
				XmlNode DOMNodeWorks = GetDomChildAt(NodeType.Element, "", "Works", iWorks);

				InternalAdjustPrefix(DOMNodeWorks, true);
				(new CaltaDor.ContactType(DOMNodeWorks)).AdjustPrefix();
			}

			// ContractDated, ContractReference, DateCreated, DraftNumber, IsIssued, IssueReason,
			// IsRIBACrestHidden, IssuedFormLogoID and InterimCertNo below are all simple elements
			// and get the same prefix-only step.
			nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int iContractDated = 0; iContractDated < nCount; ++iContractDated)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractDated", iContractDated), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int iContractReference = 0; iContractReference < nCount; ++iContractReference)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractReference", iContractReference), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int iDateCreated = 0; iDateCreated < nCount; ++iDateCreated)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DateCreated", iDateCreated), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int iDraftNumber = 0; iDraftNumber < nCount; ++iDraftNumber)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DraftNumber", iDraftNumber), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int iIsIssued = 0; iIsIssued < nCount; ++iIsIssued)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsIssued", iIsIssued), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int iIssueReason = 0; iIssueReason < nCount; ++iIssueReason)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueReason", iIssueReason), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int iIsRIBACrestHidden = 0; iIsRIBACrestHidden < nCount; ++iIsRIBACrestHidden)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", iIsRIBACrestHidden), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int iIssuedFormLogoID = 0; iIssuedFormLogoID < nCount; ++iIssuedFormLogoID)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", iIssuedFormLogoID), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "InterimCertNo");
			for (int iInterimCertNo = 0; iInterimCertNo < nCount; ++iInterimCertNo)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "InterimCertNo", iInterimCertNo), true);
			}

			// Reimbursement recurses as ReimbursementType, fixing its own prefix first, in the
			// same order as the other complex fields.
			nCount = DomChildCount(NodeType.Element, "", "Reimbursement");
			for (int iReimbursement = 0; iReimbursement < nCount; ++iReimbursement)
			{
				XmlNode DOMNodeReimbursement = GetDomChildAt(NodeType.Element, "", "Reimbursement", iReimbursement);

				InternalAdjustPrefix(DOMNodeReimbursement, true);
				(new CaltaDor.ReimbursementType(DOMNodeReimbursement)).AdjustPrefix();
			}

			// Total is wrapped as ReimbursementType, the same shape as each Reimbursement line, so
			// it recurses the same way.
			nCount = DomChildCount(NodeType.Element, "", "Total");
			for (int iTotal = 0; iTotal < nCount; ++iTotal)
			{
				XmlNode DOMNodeTotal = GetDomChildAt(NodeType.Element, "", "Total", iTotal);

				InternalAdjustPrefix(DOMNodeTotal, true);
				(new CaltaDor.ReimbursementType(DOMNodeTotal)).AdjustPrefix();
			}
		}
		#region Occurrence Accessor Methods

		/// <summary>
		/// Min and max counts are fixed constants from the schema; the Add and Insert methods do
		/// not enforce them, so callers check them.
		/// </summary>
		public int GetIsConvertedFormMinCount() { return 1; }
		public int GetIsConvertedFormMaxCount() { return 1; }
		public int GetIsConvertedFormCount()
		{
			// Counts the live DOM children on each call, so it reflects Adds and Removes made
			// through any wrapper over this node.
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}
		/// <summary>
		/// True when at least one IsConvertedForm attribute is present; the Remove loop relies on
		/// this becoming false.
		/// </summary>
		public bool HasIsConvertedForm()
		{
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}
		/// <summary>
		/// With min and max both 1, a valid element has GetFormCount() == 1; a result of 0 or 2
		/// means the document is out of step with the schema.
		/// </summary>
		public int GetFormMinCount() { return 1; }
		public int GetFormMaxCount() { return 1; }
		public int GetFormCount()
		{
			return DomChildCount(NodeType.Element, "", "Form");
		}
		public bool HasForm()
		{
			return HasDomChild(NodeType.Element, "", "Form");
		}
		/// <summary>
		/// A min count of 0 marks the field optional; a min count of 1 means a valid document needs
		/// it.
		/// </summary>
		public int GetIssueDateMinCount() { return 0; }
		public int GetIssueDateMaxCount() { return 1; }
		public int GetIssueDateCount()
		{
			return DomChildCount(NodeType.Element, "", "IssueDate");
		}
		public bool HasIssueDate()
		{
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}
		public int GetSeqNumberMinCount() { return 0; }
		public int GetSeqNumberMaxCount() { return 1; }
		public int GetSeqNumberCount()
		{
			return DomChildCount(NodeType.Element, "", "SeqNumber");
		}
		public bool HasSeqNumber()
		{
			return HasDomChild(NodeType.Element, "", "SeqNumber");
		}
		/// <summary>
		/// IssuedBy is optional and single: a count of 0 or 1 is valid.
		/// </summary>
		public int GetIssuedByMinCount() { return 0; }
		public int GetIssuedByMaxCount() { return 1; }
		public int GetIssuedByCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedBy");
		}
		public bool HasIssuedBy()
		{
			return HasDomChild(NodeType.Element, "", "IssuedBy");
		}
		/// <summary>
		/// IssuedTo is optional, so a count of 0 is valid, and any number may follow.
		/// </summary>
		public int GetIssuedToMinCount() { return 0; }
		/// <summary>
		/// Int32.MaxValue stands for no upper limit on IssuedTo.
		/// </summary>
		public int GetIssuedToMaxCount() { return System.Int32.MaxValue; }
		/// <summary>
		/// A check such as GetIssuedToCount() &lt; GetIssuedToMaxCount() holds for any count below
		/// 2147483647, so in practice it never limits IssuedTo.
		/// </summary>
		public int GetIssuedToCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedTo");
		}
		public bool HasIssuedTo()
		{
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}
		/// <summary>
		/// Employer and Contractor are both optional with at most one occurrence each.
		/// </summary>
		public int GetEmployerMinCount() { return 0; }
		public int GetEmployerMaxCount() { return 1; }
		public int GetEmployerCount()
		{
			return DomChildCount(NodeType.Element, "", "Employer");
		}
		public bool HasEmployer()
		{
			return HasDomChild(NodeType.Element, "", "Employer");
		}
		public int GetContractorMinCount() { return 0; }
		public int GetContractorMaxCount() { return 1; }
		public int GetContractorCount()
		{
			return DomChildCount(NodeType.Element, "", "Contractor");
		}
		public bool HasContractor()
		{
			return HasDomChild(NodeType.Element, "", "Contractor");
		}
		/// <summary>
		/// Works must appear exactly once, so callers that build a document need to Add it even
		/// though the other party fields may be left out.
		/// </summary>
		public int GetWorksMinCount() { return 1; }
		public int GetWorksMaxCount() { return 1; }
		public int GetWorksCount()
		{
			return DomChildCount(NodeType.Element, "", "Works");
		}
		public bool HasWorks()
		{
			return HasDomChild(NodeType.Element, "", "Works");
		}
		/// <summary>
		/// ContractDated, ContractReference and DateCreated are each required exactly once.
		/// </summary>
		public int GetContractDatedMinCount() { return 1; }
		public int GetContractDatedMaxCount() { return 1; }
		public int GetContractDatedCount()
		{
			return DomChildCount(NodeType.Element, "", "ContractDated");
		}
		public bool HasContractDated()
		{
			return HasDomChild(NodeType.Element, "", "ContractDated");
		}
		public int GetContractReferenceMinCount() { return 1; }
		public int GetContractReferenceMaxCount() { return 1; }
		public int GetContractReferenceCount()
		{
			return DomChildCount(NodeType.Element, "", "ContractReference");
		}
		public bool HasContractReference()
		{
			return HasDomChild(NodeType.Element, "", "ContractReference");
		}
		public int GetDateCreatedMinCount() { return 1; }
		public int GetDateCreatedMaxCount() { return 1; }
		public int GetDateCreatedCount()
		{
			return DomChildCount(NodeType.Element, "", "DateCreated");
		}
		public bool HasDateCreated()
		{
			return HasDomChild(NodeType.Element, "", "DateCreated");
		}
		/// <summary>
		/// DraftNumber may be left out, but at most one is allowed.
		/// </summary>
		public int GetDraftNumberMinCount() { return 0; }
		public int GetDraftNumberMaxCount() { return 1; }
		public int GetDraftNumberCount()
		{
			return DomChildCount(NodeType.Element, "", "DraftNumber");
		}
		public bool HasDraftNumber()
		{
			return HasDomChild(NodeType.Element, "", "DraftNumber");
		}
		/// <summary>
		/// IsIssued and IssueReason are each required exactly once.
		/// </summary>
		public int GetIsIssuedMinCount() { return 1; }
		public int GetIsIssuedMaxCount() { return 1; }
		public int GetIsIssuedCount()
		{
			return DomChildCount(NodeType.Element, "", "IsIssued");
		}
		public bool HasIsIssued()
		{
			return HasDomChild(NodeType.Element, "", "IsIssued");
		}
		public int GetIssueReasonMinCount() { return 1; }
		public int GetIssueReasonMaxCount() { return 1; }
		public int GetIssueReasonCount()
		{
			return DomChildCount(NodeType.Element, "", "IssueReason");
		}
		public bool HasIssueReason()
		{
			return HasDomChild(NodeType.Element, "", "IssueReason");
		}
		/// <summary>
		/// IsRIBACrestHidden and IssuedFormLogoID are optional single elements.
		/// </summary>
		public int GetIsRIBACrestHiddenMinCount() { return 0; }
		public int GetIsRIBACrestHiddenMaxCount() { return 1; }
		public int GetIsRIBACrestHiddenCount()
		{
			return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		}
		public bool HasIsRIBACrestHidden()
		{
			return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
		}
		public int GetIssuedFormLogoIDMinCount() { return 0; }
		public int GetIssuedFormLogoIDMaxCount() { return 1; }
		public int GetIssuedFormLogoIDCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		}
		public bool HasIssuedFormLogoID()
		{
			return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}
		/// <summary>
		/// InterimCertNo is required once even though it is stored as a string, not a number.
		/// </summary>
		public int GetInterimCertNoMinCount() { return 1; }
		public int GetInterimCertNoMaxCount() { return 1; }
		public int GetInterimCertNoCount()
		{
			return DomChildCount(NodeType.Element, "", "InterimCertNo");
		}
		public bool HasInterimCertNo()
		{
			return HasDomChild(NodeType.Element, "", "InterimCertNo");
		}
		/// <summary>
		/// Reimbursement must appear exactly once.
		/// </summary>
		public int GetReimbursementMinCount() { return 1; }
		public int GetReimbursementMaxCount() { return 1; }
		public int GetReimbursementCount()
		{
			return DomChildCount(NodeType.Element, "", "Reimbursement");
		}
		public bool HasReimbursement()
		{
			return HasDomChild(NodeType.Element, "", "Reimbursement");
		}
		/// <summary>
		/// Exactly one Total is required, alongside the single Reimbursement.
		/// </summary>
		public int GetTotalMinCount() { return 1; }
		public int GetTotalMaxCount() { return 1; }
		public int GetTotalCount()
		{
			return DomChildCount(NodeType.Element, "", "Total");
		}
		/// <summary>
		/// RemoveTotal's loop tests this, so it has to turn false once the last Total is removed or
		/// that loop would not end.
		/// </summary>
		public bool HasTotal()
		{
			return HasDomChild(NodeType.Element, "", "Total");
		}
		#endregion // Occurrence Accessor Methods
	}
}
