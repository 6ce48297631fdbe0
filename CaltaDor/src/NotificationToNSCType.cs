/*
 * Gives typed read and write access to one notification record held in an XML DOM node: one
 * IsConvertedForm attribute and a fixed set of child elements, from Form down to NSCPayment. Each
 * child kind gets the same group of accessors: constant min and max counts, count, presence test,
 * get by index, remove, append, insert and replace. Each group delegates to base-class DOM helpers
 * keyed by node type, an empty namespace and the child's local name. Simple values go in and out
 * as text wrapped in SchemaBoolean, SchemaString or SchemaLong. Structured children are wrapped in
 * FormDescriptor, ContactType, IssuedToType or NSCPaymentType. AdjustPrefix walks every child kind
 * in that same order and recurses into the structured ones.
 */
using System;
using System.Xml;
using Altova;
using Altova.Types;

namespace CaltaDor
{

	/// <summary>
	/// Declares no fields of its own, so all state is reached through the base class's DOM helpers;
	/// a maintainer adding a child kind must touch both its accessor group and the matching loop in
	/// AdjustPrefix.
	/// </summary>
	public class NotificationToNSCType : Altova.Node
	{
		#region Constructors
		/// <summary>
		/// All four constructors only forward their argument to the base class, so which document
		/// or node ends up wrapped is decided there, not here.
		/// </summary>
		public NotificationToNSCType() : base()
		{
		}

		public NotificationToNSCType(XmlDocument doc) : base(doc)
		{
		}

		public NotificationToNSCType(XmlNode node) : base(node)
		{
		}

		/// <summary>
		/// Lets a wrapper of another generated type be reused as this type, as the getters below do
		/// in the other direction when they wrap child nodes.
		/// </summary>
		public NotificationToNSCType(Altova.Node node) : base(node)
		{
		}

		#endregion // Constructors
		/// <summary>
		/// Runs one pass over every child kind in the same order the accessor groups appear. Each
		/// matching DOM node goes to InternalAdjustPrefix, and structured children then get their
		/// own AdjustPrefix so their subtrees are handled too. A child kind left out of this method
		/// is skipped when prefixes are adjusted.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// Attributes are handed over with false as the second argument, while every element
			// loop below passes true; keep that split if a new attribute or element is added.
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			// With zero matches the count is 0 and the loop body never runs, so a missing
			// attribute or element is simply skipped.
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i), false);
			}
			// Form is structured, so besides adjusting its own node it is wrapped and asked to
			// adjust its descendants.
			nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				Node.InternalAdjustPrefix(domNode, true);
				
				// The FormDescriptor exists only to reach the nested AdjustPrefix; it is dropped
				// at the end of each pass of the loop.
				FormDescriptor tmp = new FormDescriptor(domNode);
				tmp.AdjustPrefix();
			}
			// Simple-valued elements such as IssueDate hold only text, so the single
			// InternalAdjustPrefix call is all they need and no wrapper is made.
			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SeqNumber", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < nCount; ++i)
			{
				// IssuedBy is treated as a ContactType, so ContactType's own AdjustPrefix handles
				// its nested elements.
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
				Node.InternalAdjustPrefix(domNode, true);
				
				ContactType tmp = new ContactType(domNode);
				tmp.AdjustPrefix();
			}
			// IssuedTo is the one child kind whose max count is unbounded. The loop visits every
			// occurrence, for example indexes 0, 1 and 2 when three are present.
			nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
				Node.InternalAdjustPrefix(domNode, true);
				
				IssuedToType tmp = new IssuedToType(domNode);
				tmp.AdjustPrefix();
			}
			// Employer, Contractor and Works below all reuse ContactType for their nested content,
			// just as IssuedBy does.
			nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
				Node.InternalAdjustPrefix(domNode, true);
				
				ContactType tmp = new ContactType(domNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
				Node.InternalAdjustPrefix(domNode, true);
				
				ContactType tmp = new ContactType(domNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				Node.InternalAdjustPrefix(domNode, true);
				
				ContactType tmp = new ContactType(domNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractDated", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractReference", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DateCreated", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DraftNumber", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsIssued", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueReason", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < nCount; ++i)
			{
				Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i), true);
			}
			// NSCPayment is handled last, matching its place among the accessor groups, and
			// recurses through NSCPaymentType.
			nCount = DomChildCount(NodeType.Element, "", "NSCPayment");
			for (int i = 0; i < nCount; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NSCPayment", i);
				Node.InternalAdjustPrefix(domNode, true);
				
				NSCPaymentType tmp = new NSCPaymentType(domNode);
				tmp.AdjustPrefix();
			}
		}


		// IsConvertedForm Accessor Methods
		public int GetIsConvertedFormMinCount()
		{
			// The min and max getters are constants; the Add and Insert methods in this class do
			// not consult them, so keeping within 1..1 is up to the caller.
			return 1;
		}

		public int GetIsConvertedFormMaxCount()
		{
			return 1;
		}

		/// <summary>
		/// Counts attributes named IsConvertedForm on this element; XML allows at most one
		/// attribute of a given name per element, so the result is 0 or 1.
		/// </summary>
		public int GetIsConvertedFormCount()
		{
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		public bool HasIsConvertedForm()
		{
			// Use this before the plain getter when the attribute may be absent, because the
			// getter does no presence check of its own.
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}

		public SchemaBoolean GetIsConvertedFormAt(int index)
		{
			// Takes the attribute at the given index, reads its text through GetDomNodeValue, and
			// leaves parsing to the SchemaBoolean constructor.
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		public SchemaBoolean GetIsConvertedForm()
		{
			// Shorthand for index 0, the only valid index for a 1..1 item.
			return GetIsConvertedFormAt(0);
		}

		public void RemoveIsConvertedFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		public void RemoveIsConvertedForm()
		{
			// Removes at index 0 until none is left; each removal shifts later items down, so
			// index 0 reaches them all, and with none present the loop does not run.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		public void AddIsConvertedForm(SchemaBoolean newValue)
		{
			// The value is stored as the text from newValue.ToString(), which is what
			// GetIsConvertedFormAt reads back later.
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}

		public void InsertIsConvertedFormAt(SchemaBoolean newValue, int index)
		{
			// Same text conversion as the add, but the new node goes at the given index.
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		public void ReplaceIsConvertedFormAt(SchemaBoolean newValue, int index)
		{
			// Replaces the item at index with the text of newValue; unlike the add, it changes no
			// count.
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		// Form Accessor Methods
		public int GetFormMinCount()
		{
			// Form is required exactly once by these constants.
			return 1;
		}

		public int GetFormMaxCount()
		{
			return 1;
		}

		public int GetFormCount()
		{
			return DomChildCount(NodeType.Element, "", "Form");
		}

		public bool HasForm()
		{
			return HasDomChild(NodeType.Element, "", "Form");
		}

		public FormDescriptor GetFormAt(int index)
		{
			// Unlike the simple getters, this returns a wrapper around the child element itself
			// rather than a value parsed from its text.
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		public FormDescriptor GetForm()
		{
			// Reads the first Form; check HasForm first if the element might be missing.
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
			// Structured children are added with AppendDomElement and the wrapper itself, not with
			// AppendDomChild and ToString text as the simple values are.
			AppendDomElement("", "Form", newValue);
		}

		public void InsertFormAt(FormDescriptor newValue, int index)
		{
			// Insert and replace for structured children likewise take the whole wrapper.
			InsertDomElementAt("", "Form", index, newValue);
		}

		public void ReplaceFormAt(FormDescriptor newValue, int index)
		{
			ReplaceDomElementAt("", "Form", index, newValue);
		}

		// IssueDate Accessor Methods
		public int GetIssueDateMinCount()
		{
			// A min count of 0 marks IssueDate as optional, unlike Form and the attribute.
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
			// IssueDate is read as plain SchemaString text; no date parsing takes place here.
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
			// The usual remove-all loop; with at most one IssueDate present, it runs at most once
			// in well-formed data.
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}

		public void AddIssueDate(SchemaString newValue)
		{
			// Writes newValue's ToString text as the element's content.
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

		// SeqNumber Accessor Methods
		public int GetSeqNumberMinCount()
		{
			// SeqNumber is optional: 0..1.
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
			// The element's text is handed to the SchemaLong constructor, so any numeric
			// conversion happens there.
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
			// Stores the SchemaLong as its ToString text, the same form the getter parses back.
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

		// IssuedBy Accessor Methods
		public int GetIssuedByMinCount()
		{
			// IssuedBy is optional, 0..1.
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
			// Wraps the IssuedBy element as a ContactType; edits made through the returned wrapper
			// go through ContactType's own methods.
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
			// Appends the ContactType wrapper as a new IssuedBy element.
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

		// IssuedTo Accessor Methods
		public int GetIssuedToMinCount()
		{
			// IssuedTo is optional and may repeat.
			return 0;
		}

		public int GetIssuedToMaxCount()
		{
			// Int32.MaxValue is the largest int, so any number of IssuedTo children stays within
			// this max.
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
			// Index selects among IssuedTo children only; for example, index 1 is the second
			// IssuedTo element, whatever other children lie between.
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
			// With three IssuedTo children, RemoveIssuedToAt(0) runs three times, and HasIssuedTo
			// then returns false and ends the loop.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		public void AddIssuedTo(IssuedToType newValue)
		{
			// Appends one more IssuedTo; no check against the count is made first.
			AppendDomElement("", "IssuedTo", newValue);
		}

		public void InsertIssuedToAt(IssuedToType newValue, int index)
		{
			// Inserts a new IssuedTo at the given index among its siblings of the same name.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		public void ReplaceIssuedToAt(IssuedToType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}

		// Employer Accessor Methods
		public int GetEmployerMinCount()
		{
			// Employer is optional, 0..1, and shares the ContactType shape with IssuedBy,
			// Contractor and Works.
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
			// Wraps the Employer element as a ContactType.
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

		// Contractor Accessor Methods
		public int GetContractorMinCount()
		{
			// Contractor is optional, 0..1.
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
			// Wraps the Contractor element as a ContactType.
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

		// Works Accessor Methods
		public int GetWorksMinCount()
		{
			// Works is required exactly once, yet it is wrapped as the same ContactType as the
			// optional contact children.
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
			// Returns a ContactType around the Works element.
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

		// ContractDated Accessor Methods
		public int GetContractDatedMinCount()
		{
			// ContractDated is required, 1..1.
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
			// ContractDated comes back as raw SchemaString text with no date parsing.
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

		// ContractReference Accessor Methods
		public int GetContractReferenceMinCount()
		{
			// ContractReference is required, 1..1.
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
			// Reads the reference text as a SchemaString.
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

		// DateCreated Accessor Methods
		public int GetDateCreatedMinCount()
		{
			// DateCreated is required, 1..1.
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
			// Like the other date fields here, DateCreated is plain string text.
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

		// DraftNumber Accessor Methods
		public int GetDraftNumberMinCount()
		{
			// DraftNumber is optional, 0..1.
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
			// Parsed through SchemaLong, like SeqNumber.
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
			// Stored as the ToString text of the SchemaLong.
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

		// IsIssued Accessor Methods
		public int GetIsIssuedMinCount()
		{
			// IsIssued is required, 1..1, and is an element, unlike the IsConvertedForm attribute.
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
			// The element's text is passed to SchemaBoolean for conversion.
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
			// Written back as the SchemaBoolean's ToString text.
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

		// IssueReason Accessor Methods
		public int GetIssueReasonMinCount()
		{
			// IssueReason is required, 1..1.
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
			// Read as a SchemaString with no further checks.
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

		// IsRIBACrestHidden Accessor Methods
		public int GetIsRIBACrestHiddenMinCount()
		{
			// IsRIBACrestHidden is optional, 0..1.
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
			// Read through SchemaBoolean, like IsIssued.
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
			// Clears every IsRIBACrestHidden element by removing at index 0 until none remains.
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

		// IssuedFormLogoID Accessor Methods
		public int GetIssuedFormLogoIDMinCount()
		{
			// IssuedFormLogoID is optional, 0..1.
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
			// The logo identifier is taken as string text, not a number.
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
			// Appends the identifier as element text.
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

		// NSCPayment Accessor Methods
		public int GetNSCPaymentMinCount()
		{
			// NSCPayment is required, 1..1, and is the last child kind both here and in
			// AdjustPrefix.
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
			// Wraps the NSCPayment element as an NSCPaymentType, whose own accessors reach its
			// nested content.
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
			// Removes every NSCPayment with the same index-0 loop the other groups use.
			while (HasNSCPayment())
				RemoveNSCPaymentAt(0);
		}

		public void AddNSCPayment(NSCPaymentType newValue)
		{
			// Appends the wrapper as a structured NSCPayment element.
			AppendDomElement("", "NSCPayment", newValue);
		}

		public void InsertNSCPaymentAt(NSCPaymentType newValue, int index)
		{
			InsertDomElementAt("", "NSCPayment", index, newValue);
		}

		public void ReplaceNSCPaymentAt(NSCPaymentType newValue, int index)
		{
			// Replaces the NSCPayment at index with the given wrapper's element.
			ReplaceDomElementAt("", "NSCPayment", index, newValue);
		}

	} // end of class NotificationToNSCType
} // end of namespace CaltaDor
