/*
 * Wraps one XML element of a certificate record and gives typed, index-based access to its
 * IsConvertedForm attribute and its named child elements, each looked up with an empty namespace
 * argument. The class declares no fields of its own, so every accessor reads and writes the live
 * DOM through the Altova.Node base calls. Plain values go in and out as text, converted through
 * SchemaString, SchemaLong or SchemaBoolean. Structured children come back as new wrapper objects
 * around the child node that GetDomChildAt returns. AdjustPrefix walks the attribute and every
 * child kind in a fixed order and recurses into each structured child's own AdjustPrefix.
 */
namespace CaltaDor {

	/** Class for CertificateOfCompletionOfMakingGoodDefectsType.*/
	public class CertificateOfCompletionOfMakingGoodDefectsType : Altova.Node {
		#region Constructors
		/// <summary>
		/// Every overload passes its argument unchanged to the matching Altova.Node constructor and
		/// sets nothing else, so an instance is only a view over whatever document or node the base
		/// holds.
		/// </summary>
		public CertificateOfCompletionOfMakingGoodDefectsType() : base() {}
		public CertificateOfCompletionOfMakingGoodDefectsType(System.Xml.XmlDocument doc) : base(doc) {}
		public CertificateOfCompletionOfMakingGoodDefectsType(System.Xml.XmlNode node) : base(node) {}
		public CertificateOfCompletionOfMakingGoodDefectsType(Altova.Node node) : base(node) {}
		#endregion // Constructors

		/// <summary>
		/// Visits the IsConvertedForm attribute first and then each child element kind in the fixed
		/// order below, calling InternalAdjustPrefix on every matching node. The flag is false for
		/// the attribute and true for every element. Form, IssuedBy, IssuedTo, Employer,
		/// Contractor, Works, Section and the three certificate references are also wrapped and
		/// have their own AdjustPrefix called, so the pass reaches down through the whole subtree,
		/// each parent node before its children.
		/// </summary>
		public override void AdjustPrefix() {
			{
				// The count is read once before the loop, and each node is then fetched by index
				// from 0 to count minus 1 for this one name. When the attribute is absent the
				// count is zero and the loop body never runs.
				int count = base.DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
				for (int i = 0; i < count; i++) {
					// Attributes get false as the flag, unlike every element block below, and
					// there is nothing beneath an attribute to recurse into.
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i), false);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "Form");
				for (int i = 0; i < count; i++) {
					// The node is fetched once into a local, so the same node is both adjusted
					// here and wrapped for the recursive call.
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "Form", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					// FormDescriptor has its own AdjustPrefix, so the Form element is adjusted
					// first and its contents after it.
					FormDescriptor tmp = new FormDescriptor(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IssueDate");
				for (int i = 0; i < count; i++) {
					// IssueDate holds only text, so it gets the element-level adjustment with no
					// wrapper and no recursion. Every other plain-value kind below follows this
					// same two-line pattern.
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "IssueDate", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "SeqNumber");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "SeqNumber", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IssuedBy");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					// IssuedBy is wrapped as ContactType, the same wrapper used for Employer,
					// Contractor and Works, so all four get the same recursive adjustment.
					var tmp = new ContactType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IssuedTo");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					// IssuedTo is the only kind in this class whose maximum count is not one, so
					// this loop can visit many nodes, adjusting and recursing into each in index
					// order.
					IssuedToType tmp = new IssuedToType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "Employer");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "Employer", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					var tmp = new ContactType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "Contractor");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "Contractor", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					var tmp = new ContactType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "Works");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "Works", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					// Works is wrapped as ContactType here, matching the type that GetWorksAt
					// returns further down.
					var tmp = new ContactType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "ContractDated");
				for (int i = 0; i < count; i++) {
					// This pass does not check the minimum count of one that ContractDated
					// reports; it simply runs for whatever count DomChildCount gives.
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "ContractDated", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "ContractReference");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "ContractReference", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "DateCreated");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "DateCreated", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "DraftNumber");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "DraftNumber", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IsIssued");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "IsIssued", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IssueReason");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "IssueReason", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IsBRIROVIOCrestHidden");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IsWorks");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "IsWorks", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "Section");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "Section", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					// Section recurses through SectionType's own AdjustPrefix.
					var tmp = new SectionType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "IsPartOfWorks");
				for (int i = 0; i < count; i++) {
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "IsPartOfWorks", i), true);
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "WorksCert");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "WorksCert", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					// WorksCert, SectionCert and PartOfWorksCert all share CertRefType, so a
					// change to CertRefType's AdjustPrefix affects all three references.
					var tmp = new CertRefType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "SectionCert");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "SectionCert", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					var tmp = new CertRefType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "PartOfWorksCert");
				for (int i = 0; i < count; i++) {
					System.Xml.XmlNode DOMNode = base.GetDomChildAt(NodeType.Element, "", "PartOfWorksCert", i);
					Altova.Node.InternalAdjustPrefix(DOMNode, true);
					var tmp = new CertRefType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			{
				int count = base.DomChildCount(NodeType.Element, "", "CompletionDate");
				for (int i = 0; i < count; i++) {
					// CompletionDate is the last kind visited. A child kind added to this class
					// needs its own block here too, or its nodes are skipped by this pass.
					Altova.Node.InternalAdjustPrefix(base.GetDomChildAt(NodeType.Element, "", "CompletionDate", i), true);
				}
			}
		}

		// IsConvertedForm accessor methods
		public int GetIsConvertedFormMinCount() { return 1; } 
		/// <summary>
		/// Min and max are fixed constants, here one and one. They are only reported, and the
		/// writers below do not consult them.
		/// </summary>
		public int GetIsConvertedFormMaxCount() { return 1; } 
		public int GetIsConvertedFormCount() {
			// Counts attribute nodes named IsConvertedForm. XML allows one attribute of a given
			// name per element, so this is 0 or 1.
			return base.DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		} 
		public bool HasIsConvertedForm() {
			// RemoveIsConvertedForm uses this test to decide when to stop looping.
			return base.HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index) {
			// Reads the attribute's text through GetDomNodeValue and parses it into a new
			// SchemaBoolean on each call, so nothing is cached between reads.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}
		public Altova.Types.SchemaBoolean GetIsConvertedForm() {
			// Shortcut for index 0, the only position this attribute can have. What happens when
			// it is absent depends on GetDomChildAt, so call HasIsConvertedForm first when it may
			// be missing.
			return GetIsConvertedFormAt(0);
		}
		public void RemoveIsConvertedFormAt(int index) {
			base.RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}
		public void RemoveIsConvertedForm() {
			// Removes index 0 until HasIsConvertedForm is false, which clears every match without
			// tracking a count. For this attribute that means at most one pass.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue) {
			// The value is stored as the string from SchemaBoolean.ToString, and
			// GetIsConvertedFormAt parses that same text back, so a round trip goes through this
			// text form.
			base.AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}
		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) {
			// Insert and Replace take the value first and the index second. GetAt and RemoveAt
			// take only the index.
			base.InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		// Form accessor methods
		public int GetFormMinCount() { return 1; } 
		/// <summary>
		/// Form is a required single child: its minimum and maximum counts are both one.
		/// </summary>
		public int GetFormMaxCount() { return 1; } 
		public int GetFormCount() {
			// Counts only elements named Form, looked up with the empty namespace argument.
			// Elements of any other name are ignored.
			return base.DomChildCount(NodeType.Element, "", "Form");
		} 
		public bool HasForm() {
			return base.HasDomChild(NodeType.Element, "", "Form");
		}
		public FormDescriptor GetFormAt(int index) {
			// Builds a new FormDescriptor around the indexed child node on each call, so two calls
			// give two wrapper objects rather than one shared instance.
			return new FormDescriptor(base.GetDomChildAt(NodeType.Element, "", "Form", index));
		}
		public FormDescriptor GetForm() {
			return GetFormAt(0);
		}
		public void RemoveFormAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}
		public void RemoveForm() {
			while (HasForm())
				RemoveFormAt(0);
		}
		public void AddForm(FormDescriptor newValue) {
			// Structured children are added through AppendDomElement with the wrapper object
			// itself. The text-valued kinds pass newValue.ToString() to AppendDomChild instead.
			base.AppendDomElement("", "Form", newValue);
		}
		public void InsertFormAt(FormDescriptor newValue, int index) {
			base.InsertDomElementAt("", "Form", index, newValue);
		}
		public void ReplaceFormAt(FormDescriptor newValue, int index) {
			base.ReplaceDomElementAt("", "Form", index, newValue);
		}

		// IssueDate accessor methods
		public int GetIssueDateMinCount() { return 0; } 
		/// <summary>
		/// IssueDate is optional: zero or one element.
		/// </summary>
		public int GetIssueDateMaxCount() { return 1; } 
		public int GetIssueDateCount() {
			return base.DomChildCount(NodeType.Element, "", "IssueDate");
		} 
		public bool HasIssueDate() {
			return base.HasDomChild(NodeType.Element, "", "IssueDate");
		}
		public Altova.Types.SchemaString GetIssueDateAt(int index) {
			// The text is wrapped as SchemaString without parsing, so IssueDate is kept as plain
			// text and no date format is checked here.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}
		public Altova.Types.SchemaString GetIssueDate() {
			return GetIssueDateAt(0);
		}
		public void RemoveIssueDateAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}
		public void RemoveIssueDate() {
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}
		public void AddIssueDate(Altova.Types.SchemaString newValue) {
			// Writes newValue.ToString() as the text of a new IssueDate element appended after any
			// existing ones.
			base.AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}
		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}

		// SeqNumber accessor methods
		public int GetSeqNumberMinCount() { return 0; } 
		/// <summary>
		/// SeqNumber is optional and single, like IssueDate.
		/// </summary>
		public int GetSeqNumberMaxCount() { return 1; } 
		public int GetSeqNumberCount() {
			return base.DomChildCount(NodeType.Element, "", "SeqNumber");
		} 
		public bool HasSeqNumber() {
			return base.HasDomChild(NodeType.Element, "", "SeqNumber");
		}
		public Altova.Types.SchemaLong GetSeqNumberAt(int index) {
			// Parses the element text into a SchemaLong. Text that is not a valid number is dealt
			// with by the SchemaLong constructor, not by this method.
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}
		public Altova.Types.SchemaLong GetSeqNumber() {
			return GetSeqNumberAt(0);
		}
		public void RemoveSeqNumberAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}
		public void RemoveSeqNumber() {
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}
		public void AddSeqNumber(Altova.Types.SchemaLong newValue) {
			// The long is written back as its ToString text, so GetSeqNumberAt reads it through
			// the same conversion.
			base.AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}
		public void InsertSeqNumberAt(Altova.Types.SchemaLong newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		public void ReplaceSeqNumberAt(Altova.Types.SchemaLong newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}

		// IssuedBy accessor methods
		public int GetIssuedByMinCount() { return 0; } 
		public int GetIssuedByMaxCount() { return 1; } 
		public int GetIssuedByCount() {
			return base.DomChildCount(NodeType.Element, "", "IssuedBy");
		} 
		public bool HasIssuedBy() {
			return base.HasDomChild(NodeType.Element, "", "IssuedBy");
		}
		public ContactType GetIssuedByAt(int index) {
			// Wraps the child as ContactType, the same wrapper that Employer, Contractor and Works
			// return, so code written against ContactType works for all four.
			return new ContactType(base.GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}
		public ContactType GetIssuedBy() {
			return GetIssuedByAt(0);
		}
		public void RemoveIssuedByAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
		}
		public void RemoveIssuedBy() {
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}
		public void AddIssuedBy(ContactType newValue) {
			base.AppendDomElement("", "IssuedBy", newValue);
		}
		public void InsertIssuedByAt(ContactType newValue, int index) {
			base.InsertDomElementAt("", "IssuedBy", index, newValue);
		}
		public void ReplaceIssuedByAt(ContactType newValue, int index) {
			base.ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}

		// IssuedTo accessor methods
		public int GetIssuedToMinCount() { return 0; } 
		/// <summary>
		/// int.MaxValue is returned as the upper bound here, so IssuedTo is the only child kind in
		/// this class that may repeat.
		/// </summary>
		public int GetIssuedToMaxCount() { return int.MaxValue; } 
		public int GetIssuedToCount() {
			return base.DomChildCount(NodeType.Element, "", "IssuedTo");
		} 
		public bool HasIssuedTo() {
			return base.HasDomChild(NodeType.Element, "", "IssuedTo");
		}
		public IssuedToType GetIssuedToAt(int index) {
			// The index counts IssuedTo elements only. With three present, the valid indices are
			// 0, 1 and 2.
			return new IssuedToType(base.GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}
		public IssuedToType GetIssuedTo() {
			// Returns only the first IssuedTo. To see them all, loop from 0 to GetIssuedToCount()
			// minus 1.
			return GetIssuedToAt(0);
		}
		public void RemoveIssuedToAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}
		public void RemoveIssuedTo() {
			// With three IssuedTo elements, the first pass removes index 0 and the other two
			// become indices 0 and 1. Two more passes at index 0 clear them, and then HasIssuedTo
			// is false.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}
		public void AddIssuedTo(IssuedToType newValue) {
			// Appends after the existing IssuedTo elements. InsertIssuedToAt places a new one at a
			// chosen index instead.
			base.AppendDomElement("", "IssuedTo", newValue);
		}
		public void InsertIssuedToAt(IssuedToType newValue, int index) {
			base.InsertDomElementAt("", "IssuedTo", index, newValue);
		}
		public void ReplaceIssuedToAt(IssuedToType newValue, int index) {
			base.ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}

		// Employer accessor methods
		public int GetEmployerMinCount() { return 0; } 
		/// <summary>
		/// Employer is optional and single.
		/// </summary>
		public int GetEmployerMaxCount() { return 1; } 
		public int GetEmployerCount() {
			return base.DomChildCount(NodeType.Element, "", "Employer");
		} 
		public bool HasEmployer() {
			return base.HasDomChild(NodeType.Element, "", "Employer");
		}
		public ContactType GetEmployerAt(int index) {
			// Returns a new ContactType view over the indexed Employer element.
			return new ContactType(base.GetDomChildAt(NodeType.Element, "", "Employer", index));
		}
		public ContactType GetEmployer() {
			return GetEmployerAt(0);
		}
		public void RemoveEmployerAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "Employer", index);
		}
		public void RemoveEmployer() {
			while (HasEmployer())
				RemoveEmployerAt(0);
		}
		public void AddEmployer(ContactType newValue) {
			base.AppendDomElement("", "Employer", newValue);
		}
		public void InsertEmployerAt(ContactType newValue, int index) {
			base.InsertDomElementAt("", "Employer", index, newValue);
		}
		public void ReplaceEmployerAt(ContactType newValue, int index) {
			base.ReplaceDomElementAt("", "Employer", index, newValue);
		}

		// Contractor accessor methods
		public int GetContractorMinCount() { return 0; } 
		/// <summary>
		/// Contractor has the same bounds and wrapper type as Employer.
		/// </summary>
		public int GetContractorMaxCount() { return 1; } 
		public int GetContractorCount() {
			return base.DomChildCount(NodeType.Element, "", "Contractor");
		} 
		public bool HasContractor() {
			return base.HasDomChild(NodeType.Element, "", "Contractor");
		}
		public ContactType GetContractorAt(int index) {
			// Same wrapping pattern as GetEmployerAt, with Contractor as the element name.
			return new ContactType(base.GetDomChildAt(NodeType.Element, "", "Contractor", index));
		}
		public ContactType GetContractor() {
			return GetContractorAt(0);
		}
		public void RemoveContractorAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
		}
		public void RemoveContractor() {
			while (HasContractor())
				RemoveContractorAt(0);
		}
		public void AddContractor(ContactType newValue) {
			base.AppendDomElement("", "Contractor", newValue);
		}
		public void InsertContractorAt(ContactType newValue, int index) {
			base.InsertDomElementAt("", "Contractor", index, newValue);
		}
		public void ReplaceContractorAt(ContactType newValue, int index) {
			base.ReplaceDomElementAt("", "Contractor", index, newValue);
		}

		// Works accessor methods
		public int GetWorksMinCount() { return 1; } 
		/// <summary>
		/// Works is required exactly once, the same bounds as Form.
		/// </summary>
		public int GetWorksMaxCount() { return 1; } 
		public int GetWorksCount() {
			return base.DomChildCount(NodeType.Element, "", "Works");
		} 
		public bool HasWorks() {
			return base.HasDomChild(NodeType.Element, "", "Works");
		}
		public ContactType GetWorksAt(int index) {
			// Works is returned as ContactType, the same wrapper used for the party children
			// above.
			return new ContactType(base.GetDomChildAt(NodeType.Element, "", "Works", index));
		}
		public ContactType GetWorks() {
			return GetWorksAt(0);
		}
		public void RemoveWorksAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "Works", index);
		}
		public void RemoveWorks() {
			while (HasWorks())
				RemoveWorksAt(0);
		}
		public void AddWorks(ContactType newValue) {
			base.AppendDomElement("", "Works", newValue);
		}
		public void InsertWorksAt(ContactType newValue, int index) {
			base.InsertDomElementAt("", "Works", index, newValue);
		}
		public void ReplaceWorksAt(ContactType newValue, int index) {
			base.ReplaceDomElementAt("", "Works", index, newValue);
		}

		// ContractDated accessor methods
		public int GetContractDatedMinCount() { return 1; } 
		/// <summary>
		/// ContractDated is required exactly once and is read and written as plain SchemaString
		/// text.
		/// </summary>
		public int GetContractDatedMaxCount() { return 1; } 
		public int GetContractDatedCount() {
			return base.DomChildCount(NodeType.Element, "", "ContractDated");
		} 
		public bool HasContractDated() {
			return base.HasDomChild(NodeType.Element, "", "ContractDated");
		}
		public Altova.Types.SchemaString GetContractDatedAt(int index) {
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
		}
		public Altova.Types.SchemaString GetContractDated() {
			return GetContractDatedAt(0);
		}
		public void RemoveContractDatedAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
		}
		public void RemoveContractDated() {
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}
		public void AddContractDated(Altova.Types.SchemaString newValue) {
			// As with IssueDate, the date is stored as whatever text SchemaString.ToString gives,
			// with no format applied here.
			base.AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
		}
		public void InsertContractDatedAt(Altova.Types.SchemaString newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		public void ReplaceContractDatedAt(Altova.Types.SchemaString newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}

		// ContractReference accessor methods
		public int GetContractReferenceMinCount() { return 1; } 
		public int GetContractReferenceMaxCount() { return 1; } 
		public int GetContractReferenceCount() {
			return base.DomChildCount(NodeType.Element, "", "ContractReference");
		} 
		public bool HasContractReference() {
			return base.HasDomChild(NodeType.Element, "", "ContractReference");
		}
		public Altova.Types.SchemaString GetContractReferenceAt(int index) {
			// ContractReference is also plain text, required once.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
		}
		public Altova.Types.SchemaString GetContractReference() {
			return GetContractReferenceAt(0);
		}
		public void RemoveContractReferenceAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
		}
		public void RemoveContractReference() {
			while (HasContractReference())
				RemoveContractReferenceAt(0);
		}
		public void AddContractReference(Altova.Types.SchemaString newValue) {
			base.AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
		}
		public void InsertContractReferenceAt(Altova.Types.SchemaString newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		public void ReplaceContractReferenceAt(Altova.Types.SchemaString newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}

		// DateCreated accessor methods
		public int GetDateCreatedMinCount() { return 1; } 
		public int GetDateCreatedMaxCount() { return 1; } 
		public int GetDateCreatedCount() {
			return base.DomChildCount(NodeType.Element, "", "DateCreated");
		} 
		public bool HasDateCreated() {
			return base.HasDomChild(NodeType.Element, "", "DateCreated");
		}
		public Altova.Types.SchemaString GetDateCreatedAt(int index) {
			// DateCreated is required once and held as text, the same as the other date fields.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
		}
		public Altova.Types.SchemaString GetDateCreated() {
			return GetDateCreatedAt(0);
		}
		public void RemoveDateCreatedAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
		}
		public void RemoveDateCreated() {
			while (HasDateCreated())
				RemoveDateCreatedAt(0);
		}
		public void AddDateCreated(Altova.Types.SchemaString newValue) {
			base.AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
		}
		public void InsertDateCreatedAt(Altova.Types.SchemaString newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		public void ReplaceDateCreatedAt(Altova.Types.SchemaString newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}

		// DraftNumber accessor methods
		public int GetDraftNumberMinCount() { return 0; } 
		/// <summary>
		/// DraftNumber is optional and single.
		/// </summary>
		public int GetDraftNumberMaxCount() { return 1; } 
		public int GetDraftNumberCount() {
			return base.DomChildCount(NodeType.Element, "", "DraftNumber");
		} 
		public bool HasDraftNumber() {
			return base.HasDomChild(NodeType.Element, "", "DraftNumber");
		}
		public Altova.Types.SchemaLong GetDraftNumberAt(int index) {
			// Parses the text as SchemaLong, the same conversion SeqNumber uses.
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}
		public Altova.Types.SchemaLong GetDraftNumber() {
			return GetDraftNumberAt(0);
		}
		public void RemoveDraftNumberAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
		}
		public void RemoveDraftNumber() {
			while (HasDraftNumber())
				RemoveDraftNumberAt(0);
		}
		public void AddDraftNumber(Altova.Types.SchemaLong newValue) {
			base.AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
		}
		public void InsertDraftNumberAt(Altova.Types.SchemaLong newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		public void ReplaceDraftNumberAt(Altova.Types.SchemaLong newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}

		// IsIssued accessor methods
		public int GetIsIssuedMinCount() { return 1; } 
		/// <summary>
		/// IsIssued is a required boolean held as a child element, while IsConvertedForm is held as
		/// an attribute.
		/// </summary>
		public int GetIsIssuedMaxCount() { return 1; } 
		public int GetIsIssuedCount() {
			return base.DomChildCount(NodeType.Element, "", "IsIssued");
		} 
		public bool HasIsIssued() {
			return base.HasDomChild(NodeType.Element, "", "IsIssued");
		}
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index) {
			// Element text is parsed by SchemaBoolean in the same way as the attribute value
			// above.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}
		public Altova.Types.SchemaBoolean GetIsIssued() {
			return GetIsIssuedAt(0);
		}
		public void RemoveIsIssuedAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}
		public void RemoveIsIssued() {
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}
		public void AddIsIssued(Altova.Types.SchemaBoolean newValue) {
			base.AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
		}
		public void InsertIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		public void ReplaceIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}

		// IssueReason accessor methods
		public int GetIssueReasonMinCount() { return 1; } 
		/// <summary>
		/// IssueReason is required once and held as text.
		/// </summary>
		public int GetIssueReasonMaxCount() { return 1; } 
		public int GetIssueReasonCount() {
			return base.DomChildCount(NodeType.Element, "", "IssueReason");
		} 
		public bool HasIssueReason() {
			return base.HasDomChild(NodeType.Element, "", "IssueReason");
		}
		public Altova.Types.SchemaString GetIssueReasonAt(int index) {
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
		}
		public Altova.Types.SchemaString GetIssueReason() {
			return GetIssueReasonAt(0);
		}
		public void RemoveIssueReasonAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
		}
		public void RemoveIssueReason() {
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}
		public void AddIssueReason(Altova.Types.SchemaString newValue) {
			base.AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
		}
		public void InsertIssueReasonAt(Altova.Types.SchemaString newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		public void ReplaceIssueReasonAt(Altova.Types.SchemaString newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}

		// IsBRIROVIOCrestHidden accessor methods
		public int GetIsBRIROVIOCrestHiddenMinCount() { return 0; } 
		public int GetIsBRIROVIOCrestHiddenMaxCount() { return 1; } 
		public int GetIsBRIROVIOCrestHiddenCount() {
			return base.DomChildCount(NodeType.Element, "", "IsBRIROVIOCrestHidden");
		} 
		public bool HasIsBRIROVIOCrestHidden() {
			return base.HasDomChild(NodeType.Element, "", "IsBRIROVIOCrestHidden");
		}
		public Altova.Types.SchemaBoolean GetIsBRIROVIOCrestHiddenAt(int index) {
			// Parsed as SchemaBoolean like the other flag elements. This one is optional, so check
			// Has first.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index)));
		}
		public Altova.Types.SchemaBoolean GetIsBRIROVIOCrestHidden() {
			return GetIsBRIROVIOCrestHiddenAt(0);
		}
		public void RemoveIsBRIROVIOCrestHiddenAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index);
		}
		public void RemoveIsBRIROVIOCrestHidden() {
			while (HasIsBRIROVIOCrestHidden())
				RemoveIsBRIROVIOCrestHiddenAt(0);
		}
		public void AddIsBRIROVIOCrestHidden(Altova.Types.SchemaBoolean newValue) {
			base.AppendDomChild(NodeType.Element, "", "IsBRIROVIOCrestHidden", newValue.ToString());
		}
		public void InsertIsBRIROVIOCrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index, newValue.ToString());
		}
		public void ReplaceIsBRIROVIOCrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "IsBRIROVIOCrestHidden", index, newValue.ToString());
		}

		// IssuedFormLogoID accessor methods
		public int GetIssuedFormLogoIDMinCount() { return 0; } 
		public int GetIssuedFormLogoIDMaxCount() { return 1; } 
		public int GetIssuedFormLogoIDCount() {
			return base.DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		} 
		public bool HasIssuedFormLogoID() {
			return base.HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index) {
			// IssuedFormLogoID is read as SchemaString text, not as a number.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}
		public Altova.Types.SchemaString GetIssuedFormLogoID() {
			return GetIssuedFormLogoIDAt(0);
		}
		public void RemoveIssuedFormLogoIDAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
		}
		public void RemoveIssuedFormLogoID() {
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt(0);
		}
		public void AddIssuedFormLogoID(Altova.Types.SchemaString newValue) {
			base.AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
		}
		public void InsertIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		public void ReplaceIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}

		// IsWorks accessor methods
		public int GetIsWorksMinCount() { return 0; } 
		public int GetIsWorksMaxCount() { return 1; } 
		public int GetIsWorksCount() {
			return base.DomChildCount(NodeType.Element, "", "IsWorks");
		} 
		public bool HasIsWorks() {
			return base.HasDomChild(NodeType.Element, "", "IsWorks");
		}
		public Altova.Types.SchemaBoolean GetIsWorksAt(int index) {
			// IsWorks is an optional boolean element.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "IsWorks", index)));
		}
		public Altova.Types.SchemaBoolean GetIsWorks() {
			return GetIsWorksAt(0);
		}
		public void RemoveIsWorksAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IsWorks", index);
		}
		public void RemoveIsWorks() {
			while (HasIsWorks())
				RemoveIsWorksAt(0);
		}
		public void AddIsWorks(Altova.Types.SchemaBoolean newValue) {
			base.AppendDomChild(NodeType.Element, "", "IsWorks", newValue.ToString());
		}
		public void InsertIsWorksAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "IsWorks", index, newValue.ToString());
		}
		public void ReplaceIsWorksAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "IsWorks", index, newValue.ToString());
		}

		// Section accessor methods
		public int GetSectionMinCount() { return 0; } 
		/// <summary>
		/// Section is optional and single.
		/// </summary>
		public int GetSectionMaxCount() { return 1; } 
		public int GetSectionCount() {
			return base.DomChildCount(NodeType.Element, "", "Section");
		} 
		public bool HasSection() {
			return base.HasDomChild(NodeType.Element, "", "Section");
		}
		public SectionType GetSectionAt(int index) {
			// Returns a new SectionType view, the same type that AdjustPrefix wraps for its
			// recursion.
			return new SectionType(base.GetDomChildAt(NodeType.Element, "", "Section", index));
		}
		public SectionType GetSection() {
			return GetSectionAt(0);
		}
		public void RemoveSectionAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "Section", index);
		}
		public void RemoveSection() {
			while (HasSection())
				RemoveSectionAt(0);
		}
		public void AddSection(SectionType newValue) {
			base.AppendDomElement("", "Section", newValue);
		}
		public void InsertSectionAt(SectionType newValue, int index) {
			base.InsertDomElementAt("", "Section", index, newValue);
		}
		public void ReplaceSectionAt(SectionType newValue, int index) {
			base.ReplaceDomElementAt("", "Section", index, newValue);
		}

		// IsPartOfWorks accessor methods
		public int GetIsPartOfWorksMinCount() { return 0; } 
		public int GetIsPartOfWorksMaxCount() { return 1; } 
		public int GetIsPartOfWorksCount() {
			return base.DomChildCount(NodeType.Element, "", "IsPartOfWorks");
		} 
		public bool HasIsPartOfWorks() {
			return base.HasDomChild(NodeType.Element, "", "IsPartOfWorks");
		}
		public Altova.Types.SchemaBoolean GetIsPartOfWorksAt(int index) {
			// IsPartOfWorks is an optional boolean element read like IsWorks.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "IsPartOfWorks", index)));
		}
		public Altova.Types.SchemaBoolean GetIsPartOfWorks() {
			return GetIsPartOfWorksAt(0);
		}
		public void RemoveIsPartOfWorksAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "IsPartOfWorks", index);
		}
		public void RemoveIsPartOfWorks() {
			while (HasIsPartOfWorks())
				RemoveIsPartOfWorksAt(0);
		}
		public void AddIsPartOfWorks(Altova.Types.SchemaBoolean newValue) {
			base.AppendDomChild(NodeType.Element, "", "IsPartOfWorks", newValue.ToString());
		}
		public void InsertIsPartOfWorksAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "IsPartOfWorks", index, newValue.ToString());
		}
		public void ReplaceIsPartOfWorksAt(Altova.Types.SchemaBoolean newValue, int index) {
			base.ReplaceDomChildAt(NodeType.Element, "", "IsPartOfWorks", index, newValue.ToString());
		}

		// WorksCert accessor methods
		public int GetWorksCertMinCount() { return 0; } 
		public int GetWorksCertMaxCount() { return 1; } 
		public int GetWorksCertCount() {
			return base.DomChildCount(NodeType.Element, "", "WorksCert");
		} 
		public bool HasWorksCert() {
			return base.HasDomChild(NodeType.Element, "", "WorksCert");
		}
		public CertRefType GetWorksCertAt(int index) {
			// Returns a CertRefType view. SectionCert and PartOfWorksCert return the same type.
			return new CertRefType(base.GetDomChildAt(NodeType.Element, "", "WorksCert", index));
		}
		public CertRefType GetWorksCert() {
			return GetWorksCertAt(0);
		}
		public void RemoveWorksCertAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "WorksCert", index);
		}
		public void RemoveWorksCert() {
			while (HasWorksCert())
				RemoveWorksCertAt(0);
		}
		public void AddWorksCert(CertRefType newValue) {
			// The CertRefType wrapper itself is passed to AppendDomElement, the same as for the
			// other structured children.
			base.AppendDomElement("", "WorksCert", newValue);
		}
		public void InsertWorksCertAt(CertRefType newValue, int index) {
			base.InsertDomElementAt("", "WorksCert", index, newValue);
		}
		public void ReplaceWorksCertAt(CertRefType newValue, int index) {
			base.ReplaceDomElementAt("", "WorksCert", index, newValue);
		}

		// SectionCert accessor methods
		public int GetSectionCertMinCount() { return 0; } 
		public int GetSectionCertMaxCount() { return 1; } 
		public int GetSectionCertCount() {
			return base.DomChildCount(NodeType.Element, "", "SectionCert");
		} 
		public bool HasSectionCert() {
			return base.HasDomChild(NodeType.Element, "", "SectionCert");
		}
		public CertRefType GetSectionCertAt(int index) {
			// Same CertRefType wrapping as WorksCert, under the SectionCert element name.
			return new CertRefType(base.GetDomChildAt(NodeType.Element, "", "SectionCert", index));
		}
		public CertRefType GetSectionCert() {
			return GetSectionCertAt(0);
		}
		public void RemoveSectionCertAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "SectionCert", index);
		}
		public void RemoveSectionCert() {
			while (HasSectionCert())
				RemoveSectionCertAt(0);
		}
		public void AddSectionCert(CertRefType newValue) {
			base.AppendDomElement("", "SectionCert", newValue);
		}
		public void InsertSectionCertAt(CertRefType newValue, int index) {
			base.InsertDomElementAt("", "SectionCert", index, newValue);
		}
		public void ReplaceSectionCertAt(CertRefType newValue, int index) {
			base.ReplaceDomElementAt("", "SectionCert", index, newValue);
		}

		// PartOfWorksCert accessor methods
		public int GetPartOfWorksCertMinCount() { return 0; } 
		public int GetPartOfWorksCertMaxCount() { return 1; } 
		public int GetPartOfWorksCertCount() {
			return base.DomChildCount(NodeType.Element, "", "PartOfWorksCert");
		} 
		public bool HasPartOfWorksCert() {
			return base.HasDomChild(NodeType.Element, "", "PartOfWorksCert");
		}
		public CertRefType GetPartOfWorksCertAt(int index) {
			// Same CertRefType wrapping, under the PartOfWorksCert element name.
			return new CertRefType(base.GetDomChildAt(NodeType.Element, "", "PartOfWorksCert", index));
		}
		public CertRefType GetPartOfWorksCert() {
			return GetPartOfWorksCertAt(0);
		}
		public void RemovePartOfWorksCertAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "PartOfWorksCert", index);
		}
		public void RemovePartOfWorksCert() {
			while (HasPartOfWorksCert())
				RemovePartOfWorksCertAt(0);
		}
		public void AddPartOfWorksCert(CertRefType newValue) {
			base.AppendDomElement("", "PartOfWorksCert", newValue);
		}
		public void InsertPartOfWorksCertAt(CertRefType newValue, int index) {
			base.InsertDomElementAt("", "PartOfWorksCert", index, newValue);
		}
		public void ReplacePartOfWorksCertAt(CertRefType newValue, int index) {
			base.ReplaceDomElementAt("", "PartOfWorksCert", index, newValue);
		}

		// CompletionDate accessor methods
		public int GetCompletionDateMinCount() { return 1; } 
		/// <summary>
		/// CompletionDate is required exactly once.
		/// </summary>
		public int GetCompletionDateMaxCount() { return 1; } 
		public int GetCompletionDateCount() {
			return base.DomChildCount(NodeType.Element, "", "CompletionDate");
		} 
		public bool HasCompletionDate() {
			return base.HasDomChild(NodeType.Element, "", "CompletionDate");
		}
		public Altova.Types.SchemaString GetCompletionDateAt(int index) {
			// Text is returned as SchemaString with no date parsing.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(base.GetDomChildAt(NodeType.Element, "", "CompletionDate", index)));
		}
		public Altova.Types.SchemaString GetCompletionDate() {
			return GetCompletionDateAt(0);
		}
		public void RemoveCompletionDateAt(int index) {
			base.RemoveDomChildAt(NodeType.Element, "", "CompletionDate", index);
		}
		public void RemoveCompletionDate() {
			// Loops at index 0 until no CompletionDate element remains. That takes the element
			// below its minimum of one, which nothing here prevents.
			while (HasCompletionDate())
				RemoveCompletionDateAt(0);
		}
		public void AddCompletionDate(Altova.Types.SchemaString newValue) {
			base.AppendDomChild(NodeType.Element, "", "CompletionDate", newValue.ToString());
		}
		public void InsertCompletionDateAt(Altova.Types.SchemaString newValue, int index) {
			base.InsertDomChildAt(NodeType.Element, "", "CompletionDate", index, newValue.ToString());
		}
		public void ReplaceCompletionDateAt(Altova.Types.SchemaString newValue, int index) {
			// Replaces the indexed CompletionDate with the ToString text of the new value. Like
			// every writer in this class, it does not check the min or max counts.
			base.ReplaceDomChildAt(NodeType.Element, "", "CompletionDate", index, newValue.ToString());
		}
	} // CertificateOfCompletionOfMakingGoodDefectsType
} // namespace CaltaDor
