using System;
using System.Xml;
using Altova.Xml;

namespace CaltaDor
{
	/// <summary>
	/// Typed view over one direction node. It has one attribute (IsConvertedForm) and a set of
	/// child elements, all looked up by local name with an empty namespace URI. Each field has the
	/// same group of accessors: min/max count, count, has, get, remove, add, insert and replace.
	/// </summary>
	public class ClerkOfWorksDirectionType : Altova.Node	// ClerkOfWorksDirectionType
	{

		#region Constructors and Destructors

		public ClerkOfWorksDirectionType() : base() {}

		public ClerkOfWorksDirectionType(XmlDocument doc) : base(doc) {}
		public ClerkOfWorksDirectionType(XmlNode node) : base(node) {}
		public ClerkOfWorksDirectionType(Altova.Node node) : base(node) {}

		#endregion // Constructors and Destructors
		#region AdjustPrefix

		/// <summary>
		/// Walks every attribute and child element this type knows and fixes its prefix. The
		/// attribute is passed false and the elements true, so the two node kinds must stay apart
		/// if a field is moved from one to the other. Complex children (Form, IssuedBy, IssuedTo,
		/// Employer, Contractor, Works, Items) also call their own wrapper's AdjustPrefix, so the
		/// fix reaches the whole subtree. Simple-valued children are only adjusted themselves.
		/// </summary>
		public override void AdjustPrefix() {
			int nCount;

			// Attribute loop. The second argument to InternalAdjustPrefix is false here, unlike
			// the element loops below.
			nCount = DomChildCount( NodeType.Attribute, "", "IsConvertedForm" );
			for (int i = 0; i < nCount; i++) {
				// The count is read once before the loop. InternalAdjustPrefix is expected to
				// leave the number and order of matching children unchanged, or the index walk
				// would skip or repeat nodes.
				XmlNode domNode = GetDomChildAt( NodeType.Attribute, "", "IsConvertedForm", i );
				InternalAdjustPrefix(domNode, false);
			}
			nCount = DomChildCount( NodeType.Element, "", "Form" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "Form", i );
				InternalAdjustPrefix(domNode, true);
				// Recurses with the FormDescriptor wrapper so the Form subtree's own fields are
				// adjusted too.
				new FormDescriptor(domNode).AdjustPrefix();
			}
			nCount = DomChildCount( NodeType.Element, "", "IssueDate" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "IssueDate", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "SeqNumber" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "SeqNumber", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "IssuedBy" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "IssuedBy", i );
				InternalAdjustPrefix(domNode, true);
				// IssuedBy is typed as ContactType, so its subtree is adjusted with that type's
				// rules.
				new ContactType(domNode).AdjustPrefix();
			}
			nCount = DomChildCount( NodeType.Element, "", "IssuedTo" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "IssuedTo", i );
				InternalAdjustPrefix(domNode, true);
				// IssuedTo has no upper bound, so this loop may visit many children, each adjusted
				// through IssuedToType.
				new IssuedToType(domNode).AdjustPrefix();
			}
			nCount = DomChildCount( NodeType.Element, "", "Employer" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "Employer", i );
				InternalAdjustPrefix(domNode, true);
				// Employer, Contractor and Works all share the ContactType wrapper and so share
				// one subtree adjustment.
				new ContactType(domNode).AdjustPrefix();
			}
			nCount = DomChildCount( NodeType.Element, "", "Contractor" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "Contractor", i );
				InternalAdjustPrefix(domNode, true);
				new ContactType(domNode).AdjustPrefix();
			}
			nCount = DomChildCount( NodeType.Element, "", "Works" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "Works", i );
				InternalAdjustPrefix(domNode, true);
				// Works is read and adjusted as a ContactType, the same as the parties above.
				new ContactType(domNode).AdjustPrefix();
			}
			nCount = DomChildCount( NodeType.Element, "", "ContractDated" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "ContractDated", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "ContractReference" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "ContractReference", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "DateCreated" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "DateCreated", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "DraftNumber" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "DraftNumber", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "IsIssued" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "IsIssued", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "IssueReason" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "IssueReason", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "IsBRIROVIOCrestHidden" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "IsBRIROVIOCrestHidden", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "IssuedFormLogoID" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "IssuedFormLogoID", i );
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount( NodeType.Element, "", "Items" );
			for (int i = 0; i < nCount; i++) {
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "Items", i );
				InternalAdjustPrefix(domNode, true);
				// Items is a single element whose subtree is adjusted through ItemType. This is
				// the last field in the walk.
				new ItemType(domNode).AdjustPrefix();
			}
		}

		#endregion // AdjustPrefix
		#region IsConvertedForm accessor methods

		/// <summary>
		/// Gets minimum count for IsConvertedForm
		/// </summary>
		public int GetIsConvertedFormMinCount() {
			// Min and max of 1 mean the attribute is required and single. These getters only
			// report that rule; Add and Insert below do not check it.
			return 1;
		}

		/// <summary>
		/// Gets maximum count for IsConvertedForm
		/// </summary>
		public int GetIsConvertedFormMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of IsConvertedForm
		/// </summary>
		public int GetIsConvertedFormCount() {
			// Counts attributes named IsConvertedForm with an empty namespace URI. On a
			// well-formed node this is 0 or 1.
			return DomChildCount( NodeType.Attribute, "", "IsConvertedForm" );
		}

		/// <summary>
		/// Checks existence of IsConvertedForm
		/// </summary>
		public bool HasIsConvertedForm() {
			return HasDomChild( NodeType.Attribute, "", "IsConvertedForm" );
		}

		/// <summary>
		/// Get indexed node IsConvertedForm
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index) {
			// The text is parsed into a SchemaBoolean. The index selects among matching attribute
			// nodes, so only 0 is meaningful for a single attribute.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt( NodeType.Attribute, "", "IsConvertedForm", index )));
		}

		/// <summary>
		/// Get indexed node IsConvertedForm. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedForm() {
			return GetIsConvertedFormAt(0);
		}

		/// <summary>
		/// Remove indexed node IsConvertedForm
		/// </summary>
		public void RemoveIsConvertedFormAt(int index) {
			RemoveDomChildAt( NodeType.Attribute, "", "IsConvertedForm", index );
		}

		/// <summary>
		/// Remove all IsConvertedForm nodes
		/// </summary>
		public void RemoveIsConvertedForm() {
			// Removes at index 0 until none are left, because each removal shifts the remaining
			// matches down. If nothing matches, it returns at once.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		/// <summary>
		/// Append new node IsConvertedForm
		/// </summary>
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue) {
			// The value is stored as the text from SchemaBoolean.ToString(). The matching getter
			// parses that same text back.
			AppendDomChild( NodeType.Attribute, "", "IsConvertedForm", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node IsConvertedForm
		/// </summary>
		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt( NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node IsConvertedForm
		/// </summary>
		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt( NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString() );
		}
		#endregion // IsConvertedForm accessor methods
		#region Form accessor methods

		/// <summary>
		/// Gets minimum count for Form
		/// </summary>
		public int GetFormMinCount() {
			// Form is required and single (1..1). The count is reported, not enforced.
			return 1;
		}

		/// <summary>
		/// Gets maximum count for Form
		/// </summary>
		public int GetFormMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of Form
		/// </summary>
		public int GetFormCount() {
			return DomChildCount( NodeType.Element, "", "Form" );
		}

		/// <summary>
		/// Checks existence of Form
		/// </summary>
		public bool HasForm() {
			return HasDomChild( NodeType.Element, "", "Form" );
		}

		/// <summary>
		/// Returns node Form
		/// </summary>
		public FormDescriptor GetFormAt(int index) {
			// A new FormDescriptor wrapper is built on every call over the child found at the
			// index.
			return new FormDescriptor(GetDomChildAt( NodeType.Element, "", "Form", index ));
		}

		/// <summary>
		/// Returns node Form
		/// </summary>
		public FormDescriptor GetForm() {
			return GetFormAt(0);
		}

		/// <summary>
		/// Delete node Form
		/// </summary>
		public void RemoveFormAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "Form", index );
		}

		/// <summary>
		/// Delete node Form
		/// </summary>
		public void RemoveForm() {
			// Loops on index 0 because indices shift after each removal. It is a no-op when no
			// Form exists.
			while (HasForm())
				RemoveFormAt(0);
		}

		/// <summary>
		/// Adds new node Form
		/// </summary>
		public void AddForm(FormDescriptor newValue) {
			// Appends as a new last child of the given name without checking GetFormMaxCount, so
			// calling this when a Form already exists leaves two.
			AppendDomElement("", "Form", newValue);
		}

		/// <summary>
		/// Inserts new Form
		/// </summary>
		public void InsertFormAt(FormDescriptor newValue, int index) {
			// Places the new Form among the existing Form children by index, in contrast to
			// AddForm, which appends.
			InsertDomElementAt("", "Form", index, newValue);
		}

		/// <summary>
		/// Replaces Form
		/// </summary>
		public void ReplaceFormAt(FormDescriptor newValue, int index) {
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		#endregion // Form accessor methods
		#region IssueDate accessor methods

		/// <summary>
		/// Gets minimum count for IssueDate
		/// </summary>
		public int GetIssueDateMinCount() {
			// Optional (0..1). Callers should test HasIssueDate before GetIssueDate.
			return 0;
		}

		/// <summary>
		/// Gets maximum count for IssueDate
		/// </summary>
		public int GetIssueDateMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of IssueDate
		/// </summary>
		public int GetIssueDateCount() {
			return DomChildCount( NodeType.Element, "", "IssueDate" );
		}

		/// <summary>
		/// Checks existence of IssueDate
		/// </summary>
		public bool HasIssueDate() {
			return HasDomChild( NodeType.Element, "", "IssueDate" );
		}

		/// <summary>
		/// Get indexed node IssueDate
		/// </summary>
		public Altova.Types.SchemaString GetIssueDateAt(int index) {
			// Read as a plain SchemaString. No date parsing happens at this layer despite the
			// name.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "IssueDate", index )));
		}

		/// <summary>
		/// Get indexed node IssueDate. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaString GetIssueDate() {
			return GetIssueDateAt(0);
		}

		/// <summary>
		/// Remove indexed node IssueDate
		/// </summary>
		public void RemoveIssueDateAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "IssueDate", index );
		}

		/// <summary>
		/// Remove all IssueDate nodes
		/// </summary>
		public void RemoveIssueDate() {
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}

		/// <summary>
		/// Append new node IssueDate
		/// </summary>
		public void AddIssueDate(Altova.Types.SchemaString newValue) {
			// Appends without a count check. Remove the old value first, or use
			// ReplaceIssueDateAt(…, 0), to keep at most one.
			AppendDomChild( NodeType.Element, "", "IssueDate", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node IssueDate
		/// </summary>
		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "IssueDate", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node IssueDate
		/// </summary>
		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "IssueDate", index, newValue.ToString() );
		}
		#endregion // IssueDate accessor methods
		#region SeqNumber accessor methods

		/// <summary>
		/// Gets minimum count for SeqNumber
		/// </summary>
		public int GetSeqNumberMinCount() {
			// Optional (0..1).
			return 0;
		}

		/// <summary>
		/// Gets maximum count for SeqNumber
		/// </summary>
		public int GetSeqNumberMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of SeqNumber
		/// </summary>
		public int GetSeqNumberCount() {
			return DomChildCount( NodeType.Element, "", "SeqNumber" );
		}

		/// <summary>
		/// Checks existence of SeqNumber
		/// </summary>
		public bool HasSeqNumber() {
			return HasDomChild( NodeType.Element, "", "SeqNumber" );
		}

		/// <summary>
		/// Get indexed node SeqNumber
		/// </summary>
		public Altova.Types.SchemaLong GetSeqNumberAt(int index) {
			// Parsed into SchemaLong from the element text.
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "SeqNumber", index )));
		}

		/// <summary>
		/// Get indexed node SeqNumber. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaLong GetSeqNumber() {
			return GetSeqNumberAt(0);
		}

		/// <summary>
		/// Remove indexed node SeqNumber
		/// </summary>
		public void RemoveSeqNumberAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "SeqNumber", index );
		}

		/// <summary>
		/// Remove all SeqNumber nodes
		/// </summary>
		public void RemoveSeqNumber() {
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}

		/// <summary>
		/// Append new node SeqNumber
		/// </summary>
		public void AddSeqNumber(Altova.Types.SchemaLong newValue) {
			// The text written is SchemaLong.ToString(), which the getter parses back.
			AppendDomChild( NodeType.Element, "", "SeqNumber", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node SeqNumber
		/// </summary>
		public void InsertSeqNumberAt(Altova.Types.SchemaLong newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "SeqNumber", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node SeqNumber
		/// </summary>
		public void ReplaceSeqNumberAt(Altova.Types.SchemaLong newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "SeqNumber", index, newValue.ToString() );
		}
		#endregion // SeqNumber accessor methods
		#region IssuedBy accessor methods

		/// <summary>
		/// Gets minimum count for IssuedBy
		/// </summary>
		public int GetIssuedByMinCount() {
			// Optional (0..1) party.
			return 0;
		}

		/// <summary>
		/// Gets maximum count for IssuedBy
		/// </summary>
		public int GetIssuedByMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of IssuedBy
		/// </summary>
		public int GetIssuedByCount() {
			return DomChildCount( NodeType.Element, "", "IssuedBy" );
		}

		/// <summary>
		/// Checks existence of IssuedBy
		/// </summary>
		public bool HasIssuedBy() {
			return HasDomChild( NodeType.Element, "", "IssuedBy" );
		}

		/// <summary>
		/// Returns node IssuedBy
		/// </summary>
		public ContactType GetIssuedByAt(int index) {
			// The returned ContactType wraps the IssuedBy child itself, built anew on each call.
			return new ContactType(GetDomChildAt( NodeType.Element, "", "IssuedBy", index ));
		}

		/// <summary>
		/// Returns node IssuedBy
		/// </summary>
		public ContactType GetIssuedBy() {
			return GetIssuedByAt(0);
		}

		/// <summary>
		/// Delete node IssuedBy
		/// </summary>
		public void RemoveIssuedByAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "IssuedBy", index );
		}

		/// <summary>
		/// Delete node IssuedBy
		/// </summary>
		public void RemoveIssuedBy() {
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}

		/// <summary>
		/// Adds new node IssuedBy
		/// </summary>
		public void AddIssuedBy(ContactType newValue) {
			// No max-count check. Appending when one is present breaks the 0..1 rule.
			AppendDomElement("", "IssuedBy", newValue);
		}

		/// <summary>
		/// Inserts new IssuedBy
		/// </summary>
		public void InsertIssuedByAt(ContactType newValue, int index) {
			InsertDomElementAt("", "IssuedBy", index, newValue);
		}

		/// <summary>
		/// Replaces IssuedBy
		/// </summary>
		public void ReplaceIssuedByAt(ContactType newValue, int index) {
			ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}
		#endregion // IssuedBy accessor methods
		#region IssuedTo accessor methods

		/// <summary>
		/// Gets minimum count for IssuedTo
		/// </summary>
		public int GetIssuedToMinCount() {
			// Optional and repeatable (0..unbounded).
			return 0;
		}

		/// <summary>
		/// Gets maximum count for IssuedTo
		/// </summary>
		public int GetIssuedToMaxCount() {
			// int.MaxValue stands for "unbounded". Callers comparing a count against it should
			// treat it as no limit.
			return int.MaxValue;
		}

		/// <summary>
		/// Gets count of IssuedTo
		/// </summary>
		public int GetIssuedToCount() {
			return DomChildCount( NodeType.Element, "", "IssuedTo" );
		}

		/// <summary>
		/// Checks existence of IssuedTo
		/// </summary>
		public bool HasIssuedTo() {
			return HasDomChild( NodeType.Element, "", "IssuedTo" );
		}

		/// <summary>
		/// Returns node IssuedTo
		/// </summary>
		public IssuedToType GetIssuedToAt(int index) {
			// Use GetIssuedToCount to bound the index, since any number of recipients may be
			// present.
			return new IssuedToType(GetDomChildAt( NodeType.Element, "", "IssuedTo", index ));
		}

		/// <summary>
		/// Returns node IssuedTo
		/// </summary>
		public IssuedToType GetIssuedTo() {
			// Returns only the first recipient. Use GetIssuedToAt to reach the others.
			return GetIssuedToAt(0);
		}

		/// <summary>
		/// Delete node IssuedTo
		/// </summary>
		public void RemoveIssuedToAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "IssuedTo", index );
		}

		/// <summary>
		/// Delete node IssuedTo
		/// </summary>
		public void RemoveIssuedTo() {
			// Clears every recipient by removing the first match until HasIssuedTo is false.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		/// <summary>
		/// Adds new node IssuedTo
		/// </summary>
		public void AddIssuedTo(IssuedToType newValue) {
			// Adds a recipient at the end. Because there is no upper limit, repeated calls are
			// valid here, unlike the 0..1 fields.
			AppendDomElement("", "IssuedTo", newValue);
		}

		/// <summary>
		/// Inserts new IssuedTo
		/// </summary>
		public void InsertIssuedToAt(IssuedToType newValue, int index) {
			// Inserts a recipient at the given position among the IssuedTo children, keeping the
			// relative order of the rest.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		/// <summary>
		/// Replaces IssuedTo
		/// </summary>
		public void ReplaceIssuedToAt(IssuedToType newValue, int index) {
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		#endregion // IssuedTo accessor methods
		#region Employer accessor methods

		/// <summary>
		/// Gets minimum count for Employer
		/// </summary>
		public int GetEmployerMinCount() {
			// Optional (0..1).
			return 0;
		}

		/// <summary>
		/// Gets maximum count for Employer
		/// </summary>
		public int GetEmployerMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of Employer
		/// </summary>
		public int GetEmployerCount() {
			return DomChildCount( NodeType.Element, "", "Employer" );
		}

		/// <summary>
		/// Checks existence of Employer
		/// </summary>
		public bool HasEmployer() {
			return HasDomChild( NodeType.Element, "", "Employer" );
		}

		/// <summary>
		/// Returns node Employer
		/// </summary>
		public ContactType GetEmployerAt(int index) {
			// Employer is typed as ContactType.
			return new ContactType(GetDomChildAt( NodeType.Element, "", "Employer", index ));
		}

		/// <summary>
		/// Returns node Employer
		/// </summary>
		public ContactType GetEmployer() {
			return GetEmployerAt(0);
		}

		/// <summary>
		/// Delete node Employer
		/// </summary>
		public void RemoveEmployerAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "Employer", index );
		}

		/// <summary>
		/// Delete node Employer
		/// </summary>
		public void RemoveEmployer() {
			while (HasEmployer())
				RemoveEmployerAt(0);
		}

		/// <summary>
		/// Adds new node Employer
		/// </summary>
		public void AddEmployer(ContactType newValue) {
			AppendDomElement("", "Employer", newValue);
		}

		/// <summary>
		/// Inserts new Employer
		/// </summary>
		public void InsertEmployerAt(ContactType newValue, int index) {
			InsertDomElementAt("", "Employer", index, newValue);
		}

		/// <summary>
		/// Replaces Employer
		/// </summary>
		public void ReplaceEmployerAt(ContactType newValue, int index) {
			ReplaceDomElementAt("", "Employer", index, newValue);
		}
		#endregion // Employer accessor methods
		#region Contractor accessor methods

		/// <summary>
		/// Gets minimum count for Contractor
		/// </summary>
		public int GetContractorMinCount() {
			// Optional (0..1).
			return 0;
		}

		/// <summary>
		/// Gets maximum count for Contractor
		/// </summary>
		public int GetContractorMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of Contractor
		/// </summary>
		public int GetContractorCount() {
			return DomChildCount( NodeType.Element, "", "Contractor" );
		}

		/// <summary>
		/// Checks existence of Contractor
		/// </summary>
		public bool HasContractor() {
			return HasDomChild( NodeType.Element, "", "Contractor" );
		}

		/// <summary>
		/// Returns node Contractor
		/// </summary>
		public ContactType GetContractorAt(int index) {
			// Contractor is typed as ContactType.
			return new ContactType(GetDomChildAt( NodeType.Element, "", "Contractor", index ));
		}

		/// <summary>
		/// Returns node Contractor
		/// </summary>
		public ContactType GetContractor() {
			return GetContractorAt(0);
		}

		/// <summary>
		/// Delete node Contractor
		/// </summary>
		public void RemoveContractorAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "Contractor", index );
		}

		/// <summary>
		/// Delete node Contractor
		/// </summary>
		public void RemoveContractor() {
			while (HasContractor())
				RemoveContractorAt(0);
		}

		/// <summary>
		/// Adds new node Contractor
		/// </summary>
		public void AddContractor(ContactType newValue) {
			AppendDomElement("", "Contractor", newValue);
		}

		/// <summary>
		/// Inserts new Contractor
		/// </summary>
		public void InsertContractorAt(ContactType newValue, int index) {
			InsertDomElementAt("", "Contractor", index, newValue);
		}

		/// <summary>
		/// Replaces Contractor
		/// </summary>
		public void ReplaceContractorAt(ContactType newValue, int index) {
			ReplaceDomElementAt("", "Contractor", index, newValue);
		}
		#endregion // Contractor accessor methods
		#region Works accessor methods

		/// <summary>
		/// Gets minimum count for Works
		/// </summary>
		public int GetWorksMinCount() {
			// Required and single (1..1).
			return 1;
		}

		/// <summary>
		/// Gets maximum count for Works
		/// </summary>
		public int GetWorksMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of Works
		/// </summary>
		public int GetWorksCount() {
			return DomChildCount( NodeType.Element, "", "Works" );
		}

		/// <summary>
		/// Checks existence of Works
		/// </summary>
		public bool HasWorks() {
			return HasDomChild( NodeType.Element, "", "Works" );
		}

		/// <summary>
		/// Returns node Works
		/// </summary>
		public ContactType GetWorksAt(int index) {
			// Works uses the ContactType wrapper, the same as the parties.
			return new ContactType(GetDomChildAt( NodeType.Element, "", "Works", index ));
		}

		/// <summary>
		/// Returns node Works
		/// </summary>
		public ContactType GetWorks() {
			return GetWorksAt(0);
		}

		/// <summary>
		/// Delete node Works
		/// </summary>
		public void RemoveWorksAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "Works", index );
		}

		/// <summary>
		/// Delete node Works
		/// </summary>
		public void RemoveWorks() {
			while (HasWorks())
				RemoveWorksAt(0);
		}

		/// <summary>
		/// Adds new node Works
		/// </summary>
		public void AddWorks(ContactType newValue) {
			// No count check. A second call creates a second Works element.
			AppendDomElement("", "Works", newValue);
		}

		/// <summary>
		/// Inserts new Works
		/// </summary>
		public void InsertWorksAt(ContactType newValue, int index) {
			InsertDomElementAt("", "Works", index, newValue);
		}

		/// <summary>
		/// Replaces Works
		/// </summary>
		public void ReplaceWorksAt(ContactType newValue, int index) {
			ReplaceDomElementAt("", "Works", index, newValue);
		}
		#endregion // Works accessor methods
		#region ContractDated accessor methods

		/// <summary>
		/// Gets minimum count for ContractDated
		/// </summary>
		public int GetContractDatedMinCount() {
			// Required (1..1) and held as a string, not as a date type.
			return 1;
		}

		/// <summary>
		/// Gets maximum count for ContractDated
		/// </summary>
		public int GetContractDatedMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of ContractDated
		/// </summary>
		public int GetContractDatedCount() {
			return DomChildCount( NodeType.Element, "", "ContractDated" );
		}

		/// <summary>
		/// Checks existence of ContractDated
		/// </summary>
		public bool HasContractDated() {
			return HasDomChild( NodeType.Element, "", "ContractDated" );
		}

		/// <summary>
		/// Get indexed node ContractDated
		/// </summary>
		public Altova.Types.SchemaString GetContractDatedAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "ContractDated", index )));
		}

		/// <summary>
		/// Get indexed node ContractDated. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaString GetContractDated() {
			return GetContractDatedAt(0);
		}

		/// <summary>
		/// Remove indexed node ContractDated
		/// </summary>
		public void RemoveContractDatedAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "ContractDated", index );
		}

		/// <summary>
		/// Remove all ContractDated nodes
		/// </summary>
		public void RemoveContractDated() {
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}

		/// <summary>
		/// Append new node ContractDated
		/// </summary>
		public void AddContractDated(Altova.Types.SchemaString newValue) {
			AppendDomChild( NodeType.Element, "", "ContractDated", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node ContractDated
		/// </summary>
		public void InsertContractDatedAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "ContractDated", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node ContractDated
		/// </summary>
		public void ReplaceContractDatedAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "ContractDated", index, newValue.ToString() );
		}
		#endregion // ContractDated accessor methods
		#region ContractReference accessor methods

		/// <summary>
		/// Gets minimum count for ContractReference
		/// </summary>
		public int GetContractReferenceMinCount() {
			// Required (1..1).
			return 1;
		}

		/// <summary>
		/// Gets maximum count for ContractReference
		/// </summary>
		public int GetContractReferenceMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of ContractReference
		/// </summary>
		public int GetContractReferenceCount() {
			return DomChildCount( NodeType.Element, "", "ContractReference" );
		}

		/// <summary>
		/// Checks existence of ContractReference
		/// </summary>
		public bool HasContractReference() {
			return HasDomChild( NodeType.Element, "", "ContractReference" );
		}

		/// <summary>
		/// Get indexed node ContractReference
		/// </summary>
		public Altova.Types.SchemaString GetContractReferenceAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "ContractReference", index )));
		}

		/// <summary>
		/// Get indexed node ContractReference. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaString GetContractReference() {
			return GetContractReferenceAt(0);
		}

		/// <summary>
		/// Remove indexed node ContractReference
		/// </summary>
		public void RemoveContractReferenceAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "ContractReference", index );
		}

		/// <summary>
		/// Remove all ContractReference nodes
		/// </summary>
		public void RemoveContractReference() {
			while (HasContractReference())
				RemoveContractReferenceAt(0);
		}

		/// <summary>
		/// Append new node ContractReference
		/// </summary>
		public void AddContractReference(Altova.Types.SchemaString newValue) {
			AppendDomChild( NodeType.Element, "", "ContractReference", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node ContractReference
		/// </summary>
		public void InsertContractReferenceAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "ContractReference", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node ContractReference
		/// </summary>
		public void ReplaceContractReferenceAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "ContractReference", index, newValue.ToString() );
		}
		#endregion // ContractReference accessor methods
		#region DateCreated accessor methods

		/// <summary>
		/// Gets minimum count for DateCreated
		/// </summary>
		public int GetDateCreatedMinCount() {
			// Required (1..1), held as a string.
			return 1;
		}

		/// <summary>
		/// Gets maximum count for DateCreated
		/// </summary>
		public int GetDateCreatedMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of DateCreated
		/// </summary>
		public int GetDateCreatedCount() {
			return DomChildCount( NodeType.Element, "", "DateCreated" );
		}

		/// <summary>
		/// Checks existence of DateCreated
		/// </summary>
		public bool HasDateCreated() {
			return HasDomChild( NodeType.Element, "", "DateCreated" );
		}

		/// <summary>
		/// Get indexed node DateCreated
		/// </summary>
		public Altova.Types.SchemaString GetDateCreatedAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "DateCreated", index )));
		}

		/// <summary>
		/// Get indexed node DateCreated. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaString GetDateCreated() {
			return GetDateCreatedAt(0);
		}

		/// <summary>
		/// Remove indexed node DateCreated
		/// </summary>
		public void RemoveDateCreatedAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "DateCreated", index );
		}

		/// <summary>
		/// Remove all DateCreated nodes
		/// </summary>
		public void RemoveDateCreated() {
			while (HasDateCreated())
				RemoveDateCreatedAt(0);
		}

		/// <summary>
		/// Append new node DateCreated
		/// </summary>
		public void AddDateCreated(Altova.Types.SchemaString newValue) {
			AppendDomChild( NodeType.Element, "", "DateCreated", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node DateCreated
		/// </summary>
		public void InsertDateCreatedAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "DateCreated", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node DateCreated
		/// </summary>
		public void ReplaceDateCreatedAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "DateCreated", index, newValue.ToString() );
		}
		#endregion // DateCreated accessor methods
		#region DraftNumber accessor methods

		/// <summary>
		/// Gets minimum count for DraftNumber
		/// </summary>
		public int GetDraftNumberMinCount() {
			// Optional (0..1). Parsed as SchemaLong when read.
			return 0;
		}

		/// <summary>
		/// Gets maximum count for DraftNumber
		/// </summary>
		public int GetDraftNumberMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of DraftNumber
		/// </summary>
		public int GetDraftNumberCount() {
			return DomChildCount( NodeType.Element, "", "DraftNumber" );
		}

		/// <summary>
		/// Checks existence of DraftNumber
		/// </summary>
		public bool HasDraftNumber() {
			return HasDomChild( NodeType.Element, "", "DraftNumber" );
		}

		/// <summary>
		/// Get indexed node DraftNumber
		/// </summary>
		public Altova.Types.SchemaLong GetDraftNumberAt(int index) {
			// Text to SchemaLong. Test HasDraftNumber first, because the element may be absent.
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "DraftNumber", index )));
		}

		/// <summary>
		/// Get indexed node DraftNumber. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaLong GetDraftNumber() {
			return GetDraftNumberAt(0);
		}

		/// <summary>
		/// Remove indexed node DraftNumber
		/// </summary>
		public void RemoveDraftNumberAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "DraftNumber", index );
		}

		/// <summary>
		/// Remove all DraftNumber nodes
		/// </summary>
		public void RemoveDraftNumber() {
			while (HasDraftNumber())
				RemoveDraftNumberAt(0);
		}

		/// <summary>
		/// Append new node DraftNumber
		/// </summary>
		public void AddDraftNumber(Altova.Types.SchemaLong newValue) {
			AppendDomChild( NodeType.Element, "", "DraftNumber", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node DraftNumber
		/// </summary>
		public void InsertDraftNumberAt(Altova.Types.SchemaLong newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "DraftNumber", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node DraftNumber
		/// </summary>
		public void ReplaceDraftNumberAt(Altova.Types.SchemaLong newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "DraftNumber", index, newValue.ToString() );
		}
		#endregion // DraftNumber accessor methods
		#region IsIssued accessor methods

		/// <summary>
		/// Gets minimum count for IsIssued
		/// </summary>
		public int GetIsIssuedMinCount() {
			// Required (1..1) boolean element. Note that it is an element, while IsConvertedForm
			// is an attribute.
			return 1;
		}

		/// <summary>
		/// Gets maximum count for IsIssued
		/// </summary>
		public int GetIsIssuedMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of IsIssued
		/// </summary>
		public int GetIsIssuedCount() {
			return DomChildCount( NodeType.Element, "", "IsIssued" );
		}

		/// <summary>
		/// Checks existence of IsIssued
		/// </summary>
		public bool HasIsIssued() {
			return HasDomChild( NodeType.Element, "", "IsIssued" );
		}

		/// <summary>
		/// Get indexed node IsIssued
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index) {
			// SchemaBoolean parsed from the element text.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "IsIssued", index )));
		}

		/// <summary>
		/// Get indexed node IsIssued. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsIssued() {
			return GetIsIssuedAt(0);
		}

		/// <summary>
		/// Remove indexed node IsIssued
		/// </summary>
		public void RemoveIsIssuedAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "IsIssued", index );
		}

		/// <summary>
		/// Remove all IsIssued nodes
		/// </summary>
		public void RemoveIsIssued() {
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}

		/// <summary>
		/// Append new node IsIssued
		/// </summary>
		public void AddIsIssued(Altova.Types.SchemaBoolean newValue) {
			// Writes SchemaBoolean.ToString() as the element text. No check is made against an
			// existing IsIssued.
			AppendDomChild( NodeType.Element, "", "IsIssued", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node IsIssued
		/// </summary>
		public void InsertIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "IsIssued", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node IsIssued
		/// </summary>
		public void ReplaceIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "IsIssued", index, newValue.ToString() );
		}
		#endregion // IsIssued accessor methods
		#region IssueReason accessor methods

		/// <summary>
		/// Gets minimum count for IssueReason
		/// </summary>
		public int GetIssueReasonMinCount() {
			// Required (1..1), held as a string.
			return 1;
		}

		/// <summary>
		/// Gets maximum count for IssueReason
		/// </summary>
		public int GetIssueReasonMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of IssueReason
		/// </summary>
		public int GetIssueReasonCount() {
			return DomChildCount( NodeType.Element, "", "IssueReason" );
		}

		/// <summary>
		/// Checks existence of IssueReason
		/// </summary>
		public bool HasIssueReason() {
			return HasDomChild( NodeType.Element, "", "IssueReason" );
		}

		/// <summary>
		/// Get indexed node IssueReason
		/// </summary>
		public Altova.Types.SchemaString GetIssueReasonAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "IssueReason", index )));
		}

		/// <summary>
		/// Get indexed node IssueReason. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaString GetIssueReason() {
			return GetIssueReasonAt(0);
		}

		/// <summary>
		/// Remove indexed node IssueReason
		/// </summary>
		public void RemoveIssueReasonAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "IssueReason", index );
		}

		/// <summary>
		/// Remove all IssueReason nodes
		/// </summary>
		public void RemoveIssueReason() {
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}

		/// <summary>
		/// Append new node IssueReason
		/// </summary>
		public void AddIssueReason(Altova.Types.SchemaString newValue) {
			AppendDomChild( NodeType.Element, "", "IssueReason", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node IssueReason
		/// </summary>
		public void InsertIssueReasonAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "IssueReason", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node IssueReason
		/// </summary>
		public void ReplaceIssueReasonAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "IssueReason", index, newValue.ToString() );
		}
		#endregion // IssueReason accessor methods
		#region IsBRIROVIOCrestHidden accessor methods

		/// <summary>
		/// Gets minimum count for IsBRIROVIOCrestHidden
		/// </summary>
		public int GetIsBRIROVIOCrestHiddenMinCount() {
			// Optional (0..1) boolean element.
			return 0;
		}

		/// <summary>
		/// Gets maximum count for IsBRIROVIOCrestHidden
		/// </summary>
		public int GetIsBRIROVIOCrestHiddenMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of IsBRIROVIOCrestHidden
		/// </summary>
		public int GetIsBRIROVIOCrestHiddenCount() {
			return DomChildCount( NodeType.Element, "", "IsBRIROVIOCrestHidden" );
		}

		/// <summary>
		/// Checks existence of IsBRIROVIOCrestHidden
		/// </summary>
		public bool HasIsBRIROVIOCrestHidden() {
			return HasDomChild( NodeType.Element, "", "IsBRIROVIOCrestHidden" );
		}

		/// <summary>
		/// Get indexed node IsBRIROVIOCrestHidden
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsBRIROVIOCrestHiddenAt(int index) {
			// Parsed into SchemaBoolean. Test HasIsBRIROVIOCrestHidden first, because it may be
			// absent.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "IsBRIROVIOCrestHidden", index )));
		}

		/// <summary>
		/// Get indexed node IsBRIROVIOCrestHidden. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsBRIROVIOCrestHidden() {
			return GetIsBRIROVIOCrestHiddenAt(0);
		}

		/// <summary>
		/// Remove indexed node IsBRIROVIOCrestHidden
		/// </summary>
		public void RemoveIsBRIROVIOCrestHiddenAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "IsBRIROVIOCrestHidden", index );
		}

		/// <summary>
		/// Remove all IsBRIROVIOCrestHidden nodes
		/// </summary>
		public void RemoveIsBRIROVIOCrestHidden() {
			while (HasIsBRIROVIOCrestHidden())
				RemoveIsBRIROVIOCrestHiddenAt(0);
		}

		/// <summary>
		/// Append new node IsBRIROVIOCrestHidden
		/// </summary>
		public void AddIsBRIROVIOCrestHidden(Altova.Types.SchemaBoolean newValue) {
			AppendDomChild( NodeType.Element, "", "IsBRIROVIOCrestHidden", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node IsBRIROVIOCrestHidden
		/// </summary>
		public void InsertIsBRIROVIOCrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "IsBRIROVIOCrestHidden", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node IsBRIROVIOCrestHidden
		/// </summary>
		public void ReplaceIsBRIROVIOCrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "IsBRIROVIOCrestHidden", index, newValue.ToString() );
		}
		#endregion // IsBRIROVIOCrestHidden accessor methods
		#region IssuedFormLogoID accessor methods

		/// <summary>
		/// Gets minimum count for IssuedFormLogoID
		/// </summary>
		public int GetIssuedFormLogoIDMinCount() {
			// Optional (0..1), held as a string. It is not parsed as a number here.
			return 0;
		}

		/// <summary>
		/// Gets maximum count for IssuedFormLogoID
		/// </summary>
		public int GetIssuedFormLogoIDMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of IssuedFormLogoID
		/// </summary>
		public int GetIssuedFormLogoIDCount() {
			return DomChildCount( NodeType.Element, "", "IssuedFormLogoID" );
		}

		/// <summary>
		/// Checks existence of IssuedFormLogoID
		/// </summary>
		public bool HasIssuedFormLogoID() {
			return HasDomChild( NodeType.Element, "", "IssuedFormLogoID" );
		}

		/// <summary>
		/// Get indexed node IssuedFormLogoID
		/// </summary>
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index) {
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt( NodeType.Element, "", "IssuedFormLogoID", index )));
		}

		/// <summary>
		/// Get indexed node IssuedFormLogoID. The index is assumed to be 0.
		/// </summary>
		public Altova.Types.SchemaString GetIssuedFormLogoID() {
			return GetIssuedFormLogoIDAt(0);
		}

		/// <summary>
		/// Remove indexed node IssuedFormLogoID
		/// </summary>
		public void RemoveIssuedFormLogoIDAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "IssuedFormLogoID", index );
		}

		/// <summary>
		/// Remove all IssuedFormLogoID nodes
		/// </summary>
		public void RemoveIssuedFormLogoID() {
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt(0);
		}

		/// <summary>
		/// Append new node IssuedFormLogoID
		/// </summary>
		public void AddIssuedFormLogoID(Altova.Types.SchemaString newValue) {
			AppendDomChild( NodeType.Element, "", "IssuedFormLogoID", newValue.ToString() );
		}

		/// <summary>
		/// Insert new node IssuedFormLogoID
		/// </summary>
		public void InsertIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt( NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString() );
		}

		/// <summary>
		/// Replace indexed node IssuedFormLogoID
		/// </summary>
		public void ReplaceIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt( NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString() );
		}
		#endregion // IssuedFormLogoID accessor methods
		#region Items accessor methods

		/// <summary>
		/// Gets minimum count for Items
		/// </summary>
		public int GetItemsMinCount() {
			// Required and single (1..1). Despite the plural name, Items is one element typed
			// ItemType.
			return 1;
		}

		/// <summary>
		/// Gets maximum count for Items
		/// </summary>
		public int GetItemsMaxCount() {
			return 1;
		}

		/// <summary>
		/// Gets count of Items
		/// </summary>
		public int GetItemsCount() {
			return DomChildCount( NodeType.Element, "", "Items" );
		}

		/// <summary>
		/// Checks existence of Items
		/// </summary>
		public bool HasItems() {
			return HasDomChild( NodeType.Element, "", "Items" );
		}

		/// <summary>
		/// Returns node Items
		/// </summary>
		public ItemType GetItemsAt(int index) {
			// Wraps the single Items child in an ItemType. Any list inside it is reached through
			// that wrapper.
			return new ItemType(GetDomChildAt( NodeType.Element, "", "Items", index ));
		}

		/// <summary>
		/// Returns node Items
		/// </summary>
		public ItemType GetItems() {
			return GetItemsAt(0);
		}

		/// <summary>
		/// Delete node Items
		/// </summary>
		public void RemoveItemsAt(int index) {
			RemoveDomChildAt( NodeType.Element, "", "Items", index );
		}

		/// <summary>
		/// Delete node Items
		/// </summary>
		public void RemoveItems() {
			// Removes every Items element, which leaves the node below its required minimum of 1
			// until one is added again.
			while (HasItems())
				RemoveItemsAt(0);
		}

		/// <summary>
		/// Adds new node Items
		/// </summary>
		public void AddItems(ItemType newValue) {
			// Appends without a count check. With one already present, the result holds two Items
			// elements.
			AppendDomElement("", "Items", newValue);
		}

		/// <summary>
		/// Inserts new Items
		/// </summary>
		public void InsertItemsAt(ItemType newValue, int index) {
			InsertDomElementAt("", "Items", index, newValue);
		}

		/// <summary>
		/// Replaces Items
		/// </summary>
		public void ReplaceItemsAt(ItemType newValue, int index) {
			// Replaces the Items child at the index with the given ItemType, keeping its position
			// among siblings.
			ReplaceDomElementAt("", "Items", index, newValue);
		}
		#endregion // Items accessor methods
	} // ClerkOfWorksDirectionType
} // CaltaDor
