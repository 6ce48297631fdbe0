/*
 * Wraps one XML element and gives typed read and write access to its IsConvertedForm attribute and
 * its child elements, each found by local name in the empty namespace. Each accessor group hands
 * its work to a base-class DOM helper inherited from Altova.Node, passing the node kind, an empty
 * namespace URI and the child's name. Simple values go through SchemaString, SchemaLong or
 * SchemaBoolean and are written back as text from ToString. Complex children are returned inside
 * wrapper classes such as ContactType or FormDescriptor built over the child node. AdjustPrefix
 * visits every listed child and recurses into the complex ones.
 */
using System;
using Altova;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// Declares no fields, so nothing is cached: every count, read and edit calls a base helper
	/// keyed by a child name. Each Get...MinCount and Get...MaxCount method returns a fixed
	/// constant. The Add and Insert methods never call them, so keeping a member to its limit, or
	/// making sure a required member exists, is up to the caller.
	/// </summary>
	public class RevisionToCompletionDateSectionType : Altova.Node
	{
		#region Forward constructors

		/// <summary>
		/// Each constructor only forwards to the matching Altova.Node constructor. AdjustPrefix
		/// below uses the XmlNode form of other wrapper types in the same way, to wrap a child node
		/// it has just found.
		/// </summary>
		public RevisionToCompletionDateSectionType() : base() { }
		public RevisionToCompletionDateSectionType(System.Xml.XmlDocument doc) : base(doc) { }
		public RevisionToCompletionDateSectionType(System.Xml.XmlNode node) : base(node) { }
		public RevisionToCompletionDateSectionType(Altova.Node node) : base(node) { }

		#endregion // Forward constructors

		/// <summary>
		/// Visits the attribute and then every known child element by name, in the same order as
		/// the accessor groups, and calls InternalAdjustPrefix on each match. The flag is false
		/// only for the IsConvertedForm attribute and true for every element. For complex children,
		/// the child's own prefix is adjusted first. A wrapper is then built over that same node so
		/// its AdjustPrefix carries on into grandchildren, which makes the whole call a depth-first
		/// pass. A name with a count of zero just skips its loop, and children with names not
		/// listed here are not touched.
		/// </summary>
		public override void AdjustPrefix()
		{
			// Holds the loop bound for each name in turn. It is assigned again right before every
			// loop, so no count carries over from one name to the next.
			int nCount;

			// Attributes are counted with the same helper as elements. Because XML allows a given
			// attribute name at most once on an element, this loop runs either zero times or once.
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i), false);

			// Form is a complex child: besides the element's own prefix, its descendants are
			// handled by FormDescriptor.AdjustPrefix inside the loop.
			nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < nCount; i++)
			{
				// The node is fetched once and used for both steps, so the nested pass runs on the
				// same element whose prefix was just adjusted.
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				InternalAdjustPrefix(DomNode, true);
				new FormDescriptor(DomNode).AdjustPrefix();
			}

			// Text-only elements such as IssueDate need no wrapper; a single InternalAdjustPrefix
			// call per match is all they get.
			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", i), true);

			// SeqNumber, like the other scalar members below, is handled by the one-line loop form
			// with no recursion.
			nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SeqNumber", i), true);

			// IssuedBy, Employer, Contractor and Works all use ContactType, so the same nested
			// adjustment runs for each of these four names, each in its own loop.
			nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
				InternalAdjustPrefix(DomNode, true);
				new ContactType(DomNode).AdjustPrefix();
			}

			// IssuedTo is the only member here allowed to repeat without a fixed limit, so this
			// loop can run many times, wrapping each match as IssuedToType.
			nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
				InternalAdjustPrefix(DomNode, true);
				new IssuedToType(DomNode).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
				InternalAdjustPrefix(DomNode, true);
				new ContactType(DomNode).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
				InternalAdjustPrefix(DomNode, true);
				new ContactType(DomNode).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				InternalAdjustPrefix(DomNode, true);
				new ContactType(DomNode).AdjustPrefix();
			}

			// The run of scalar members from ContractDated to IssuedFormLogoID gets no nested
			// pass, since their accessors treat them as plain text values.
			nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractDated", i), true);

			nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractReference", i), true);

			nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DateCreated", i), true);

			nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DraftNumber", i), true);

			nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsIssued", i), true);

			nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueReason", i), true);

			nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i), true);

			nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i), true);

			// Section gets the nested pass through SectionType, like the other complex members.
			nCount = DomChildCount(NodeType.Element, "", "Section");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "Section", i);
				InternalAdjustPrefix(DomNode, true);
				new SectionType(DomNode).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "OrigCompDate");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "OrigCompDate", i), true);

			nCount = DomChildCount(NodeType.Element, "", "IsLater");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsLater", i), true);

			nCount = DomChildCount(NodeType.Element, "", "IsEarlier");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsEarlier", i), true);

			nCount = DomChildCount(NodeType.Element, "", "IsConfirmed");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsConfirmed", i), true);

			nCount = DomChildCount(NodeType.Element, "", "NewCompDate");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "NewCompDate", i), true);

			// IsRelEventSection is a complex element, not a boolean, in spite of its name: it is
			// wrapped in IsRelEventSectionType and recursed into.
			nCount = DomChildCount(NodeType.Element, "", "IsRelEventSection");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "IsRelEventSection", i);
				InternalAdjustPrefix(DomNode, true);
				new IsRelEventSectionType(DomNode).AdjustPrefix();
			}

			// IsInstructionSection is handled the same way as IsRelEventSection, through its own
			// wrapper type.
			nCount = DomChildCount(NodeType.Element, "", "IsInstructionSection");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DomNode = GetDomChildAt(NodeType.Element, "", "IsInstructionSection", i);
				InternalAdjustPrefix(DomNode, true);
				new IsInstructionSectionType(DomNode).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "IsReviewed");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsReviewed", i), true);

			// Notes is the last name visited. A new child name added to this class needs its own
			// loop here, or its prefix is never adjusted.
			nCount = DomChildCount(NodeType.Element, "", "Notes");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Notes", i), true);
		}

		// IsConvertedForm accessor methods
		public int GetIsConvertedFormMinCount() { return 1; }
		/// <summary>
		/// Min and max are both 1, so this attribute is expected exactly once. This is the only
		/// group that passes NodeType.Attribute; every other group works on elements.
		/// </summary>
		public int GetIsConvertedFormMaxCount() { return 1; }
		/// <summary>
		/// Counts attributes with this name, which can only be 0 or 1 on one element.
		/// </summary>
		public int GetIsConvertedFormCount() { return DomChildCount(NodeType.Attribute, "", "IsConvertedForm"); }
		public bool HasIsConvertedForm() { return HasDomChild(NodeType.Attribute, "", "IsConvertedForm"); }
		/// <summary>
		/// Reads the attribute's text through GetDomNodeValue and builds a SchemaBoolean from it,
		/// so how the text becomes a boolean is decided by that type.
		/// </summary>
		public SchemaBoolean GetIsConvertedFormAt(int index) { return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index))); }
		public SchemaBoolean GetIsConvertedForm() { return GetIsConvertedFormAt(0); }
		public void RemoveIsConvertedFormAt(int index) { RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index); }
		/// <summary>
		/// Removes at index 0 until HasIsConvertedForm is false, which clears every match; for an
		/// attribute that means at most one pass.
		/// </summary>
		public void RemoveIsConvertedForm() { while (HasIsConvertedForm()) RemoveIsConvertedFormAt(0); }
		/// <summary>
		/// Stores newValue.ToString() as the attribute text. A null newValue throws
		/// NullReferenceException before the base helper is reached.
		/// </summary>
		public void AddIsConvertedForm(SchemaBoolean newValue) { AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString()); }
		public void InsertIsConvertedFormAt(SchemaBoolean newValue, int index) { InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString()); }
		public void ReplaceIsConvertedFormAt(SchemaBoolean newValue, int index) { ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString()); }

		// Form accessor methods
		public int GetFormMinCount() { return 1; }
		/// <summary>
		/// Form is required exactly once, since both its min and max are 1.
		/// </summary>
		public int GetFormMaxCount() { return 1; }
		public int GetFormCount() { return DomChildCount(NodeType.Element, "", "Form"); }
		public bool HasForm() { return HasDomChild(NodeType.Element, "", "Form"); }
		/// <summary>
		/// Builds a new FormDescriptor on every call, so two calls give two wrapper objects around
		/// whatever GetDomChildAt returns for that index.
		/// </summary>
		public FormDescriptor GetFormAt(int index) { return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index)); }
		/// <summary>
		/// Same as GetFormAt(0); call HasForm first when the element may be missing.
		/// </summary>
		public FormDescriptor GetForm() { return GetFormAt(0); }
		public void RemoveFormAt(int index) { RemoveDomChildAt(NodeType.Element, "", "Form", index); }
		/// <summary>
		/// Each RemoveFormAt(0) moves any later Form elements down one place, so repeating it at
		/// index 0 clears them all. With two Form elements, the loop body runs twice.
		/// </summary>
		public void RemoveForm() { while (HasForm()) RemoveFormAt(0); }
		/// <summary>
		/// Complex members are added by handing the wrapper itself to AppendDomElement, while
		/// simple members elsewhere in this class are added as strings through AppendDomChild.
		/// </summary>
		public void AddForm(FormDescriptor newValue) { AppendDomElement("", "Form", newValue); }
		public void InsertFormAt(FormDescriptor newValue, int index) { InsertDomElementAt("", "Form", index, newValue); }
		public void ReplaceFormAt(FormDescriptor newValue, int index) { ReplaceDomElementAt("", "Form", index, newValue); }

		// IssueDate accessor methods
		public int GetIssueDateMinCount() { return 0; }
		/// <summary>
		/// IssueDate is optional, with min 0 and max 1. Its text is typed as SchemaString, so this
		/// class does no date parsing or date checks.
		/// </summary>
		public int GetIssueDateMaxCount() { return 1; }
		public int GetIssueDateCount() { return DomChildCount(NodeType.Element, "", "IssueDate"); }
		public bool HasIssueDate() { return HasDomChild(NodeType.Element, "", "IssueDate"); }
		/// <summary>
		/// GetDomNodeValue supplies the element's text, and SchemaString wraps it with no
		/// conversion step in this class.
		/// </summary>
		public SchemaString GetIssueDateAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index))); }
		public SchemaString GetIssueDate() { return GetIssueDateAt(0); }
		public void RemoveIssueDateAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IssueDate", index); }
		public void RemoveIssueDate() { while (HasIssueDate()) RemoveIssueDateAt(0); }
		/// <summary>
		/// Appends whether or not an IssueDate already exists. Calling it twice leaves two
		/// IssueDate elements, more than the max count of 1.
		/// </summary>
		public void AddIssueDate(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString()); }
		public void InsertIssueDateAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString()); }
		public void ReplaceIssueDateAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString()); }

		// SeqNumber accessor methods
		public int GetSeqNumberMinCount() { return 0; }
		/// <summary>
		/// Optional single value, read and written as SchemaLong.
		/// </summary>
		public int GetSeqNumberMaxCount() { return 1; }
		public int GetSeqNumberCount() { return DomChildCount(NodeType.Element, "", "SeqNumber"); }
		public bool HasSeqNumber() { return HasDomChild(NodeType.Element, "", "SeqNumber"); }
		/// <summary>
		/// The element text is handed to SchemaLong, so what happens with text that is not a whole
		/// number is decided by that type, not here.
		/// </summary>
		public SchemaLong GetSeqNumberAt(int index) { return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index))); }
		public SchemaLong GetSeqNumber() { return GetSeqNumberAt(0); }
		public void RemoveSeqNumberAt(int index) { RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index); }
		public void RemoveSeqNumber() { while (HasSeqNumber()) RemoveSeqNumberAt(0); }
		/// <summary>
		/// Written back as newValue.ToString(), so the stored text form of the number comes from
		/// SchemaLong.
		/// </summary>
		public void AddSeqNumber(SchemaLong newValue) { AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString()); }
		public void InsertSeqNumberAt(SchemaLong newValue, int index) { InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString()); }
		public void ReplaceSeqNumberAt(SchemaLong newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString()); }

		// IssuedBy accessor methods
		public int GetIssuedByMinCount() { return 0; }
		/// <summary>
		/// Optional single contact. It is wrapped as ContactType, the same wrapper type used by
		/// Employer, Contractor and Works.
		/// </summary>
		public int GetIssuedByMaxCount() { return 1; }
		public int GetIssuedByCount() { return DomChildCount(NodeType.Element, "", "IssuedBy"); }
		public bool HasIssuedBy() { return HasDomChild(NodeType.Element, "", "IssuedBy"); }
		/// <summary>
		/// Returns a new ContactType around the IssuedBy child at the given index among IssuedBy
		/// children only.
		/// </summary>
		public ContactType GetIssuedByAt(int index) { return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index)); }
		public ContactType GetIssuedBy() { return GetIssuedByAt(0); }
		public void RemoveIssuedByAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index); }
		/// <summary>
		/// Clears every IssuedBy child by removing index 0 until none remain.
		/// </summary>
		public void RemoveIssuedBy() { while (HasIssuedBy()) RemoveIssuedByAt(0); }
		public void AddIssuedBy(ContactType newValue) { AppendDomElement("", "IssuedBy", newValue); }
		public void InsertIssuedByAt(ContactType newValue, int index) { InsertDomElementAt("", "IssuedBy", index, newValue); }
		public void ReplaceIssuedByAt(ContactType newValue, int index) { ReplaceDomElementAt("", "IssuedBy", index, newValue); }

		// IssuedTo accessor methods
		public int GetIssuedToMinCount() { return 0; }
		/// <summary>
		/// IssuedTo has a max count of Int32.MaxValue, so it is effectively unbounded. To reach
		/// every recipient, loop over indexes from 0 to GetIssuedToCount() minus 1.
		/// </summary>
		public int GetIssuedToMaxCount() { return Int32.MaxValue; }
		public int GetIssuedToCount() { return DomChildCount(NodeType.Element, "", "IssuedTo"); }
		public bool HasIssuedTo() { return HasDomChild(NodeType.Element, "", "IssuedTo"); }
		public IssuedToType GetIssuedToAt(int index) { return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index)); }
		/// <summary>
		/// Returns only the first recipient; use GetIssuedToAt with a lower index than
		/// GetIssuedToCount() for the others.
		/// </summary>
		public IssuedToType GetIssuedTo() { return GetIssuedToAt(0); }
		public void RemoveIssuedToAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index); }
		public void RemoveIssuedTo() { while (HasIssuedTo()) RemoveIssuedToAt(0); }
		public void AddIssuedTo(IssuedToType newValue) { AppendDomElement("", "IssuedTo", newValue); }
		/// <summary>
		/// The index is passed straight to InsertDomElementAt together with the name IssuedTo. Like
		/// every ...At method here, it therefore counts only children with that name, not all
		/// children of the element.
		/// </summary>
		public void InsertIssuedToAt(IssuedToType newValue, int index) { InsertDomElementAt("", "IssuedTo", index, newValue); }
		public void ReplaceIssuedToAt(IssuedToType newValue, int index) { ReplaceDomElementAt("", "IssuedTo", index, newValue); }

		// Employer accessor methods
		public int GetEmployerMinCount() { return 0; }
		/// <summary>
		/// Optional single ContactType, handled like IssuedBy but under the name Employer, so the
		/// two are never counted or indexed together.
		/// </summary>
		public int GetEmployerMaxCount() { return 1; }
		public int GetEmployerCount() { return DomChildCount(NodeType.Element, "", "Employer"); }
		public bool HasEmployer() { return HasDomChild(NodeType.Element, "", "Employer"); }
		public ContactType GetEmployerAt(int index) { return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index)); }
		public ContactType GetEmployer() { return GetEmployerAt(0); }
		public void RemoveEmployerAt(int index) { RemoveDomChildAt(NodeType.Element, "", "Employer", index); }
		/// <summary>
		/// Clears every Employer child by repeated removal at index 0.
		/// </summary>
		public void RemoveEmployer() { while (HasEmployer()) RemoveEmployerAt(0); }
		public void AddEmployer(ContactType newValue) { AppendDomElement("", "Employer", newValue); }
		public void InsertEmployerAt(ContactType newValue, int index) { InsertDomElementAt("", "Employer", index, newValue); }
		public void ReplaceEmployerAt(ContactType newValue, int index) { ReplaceDomElementAt("", "Employer", index, newValue); }

		// Contractor accessor methods
		public int GetContractorMinCount() { return 0; }
		/// <summary>
		/// Optional, at most one, and handled with the same pattern as Employer.
		/// </summary>
		public int GetContractorMaxCount() { return 1; }
		public int GetContractorCount() { return DomChildCount(NodeType.Element, "", "Contractor"); }
		public bool HasContractor() { return HasDomChild(NodeType.Element, "", "Contractor"); }
		public ContactType GetContractorAt(int index) { return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index)); }
		public ContactType GetContractor() { return GetContractorAt(0); }
		public void RemoveContractorAt(int index) { RemoveDomChildAt(NodeType.Element, "", "Contractor", index); }
		public void RemoveContractor() { while (HasContractor()) RemoveContractorAt(0); }
		public void AddContractor(ContactType newValue) { AppendDomElement("", "Contractor", newValue); }
		public void InsertContractorAt(ContactType newValue, int index) { InsertDomElementAt("", "Contractor", index, newValue); }
		/// <summary>
		/// Replaces by name and index, so index 0 means the first Contractor even if children with
		/// other names come before it.
		/// </summary>
		public void ReplaceContractorAt(ContactType newValue, int index) { ReplaceDomElementAt("", "Contractor", index, newValue); }

		// Works accessor methods
		public int GetWorksMinCount() { return 1; }
		/// <summary>
		/// Works is required exactly once, unlike the three other ContactType members, which are
		/// optional.
		/// </summary>
		public int GetWorksMaxCount() { return 1; }
		public int GetWorksCount() { return DomChildCount(NodeType.Element, "", "Works"); }
		public bool HasWorks() { return HasDomChild(NodeType.Element, "", "Works"); }
		public ContactType GetWorksAt(int index) { return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index)); }
		public ContactType GetWorks() { return GetWorksAt(0); }
		public void RemoveWorksAt(int index) { RemoveDomChildAt(NodeType.Element, "", "Works", index); }
		/// <summary>
		/// After RemoveWorks, this element lacks its required Works child until AddWorks is called
		/// again.
		/// </summary>
		public void RemoveWorks() { while (HasWorks()) RemoveWorksAt(0); }
		public void AddWorks(ContactType newValue) { AppendDomElement("", "Works", newValue); }
		public void InsertWorksAt(ContactType newValue, int index) { InsertDomElementAt("", "Works", index, newValue); }
		public void ReplaceWorksAt(ContactType newValue, int index) { ReplaceDomElementAt("", "Works", index, newValue); }

		// ContractDated accessor methods
		public int GetContractDatedMinCount() { return 1; }
		/// <summary>
		/// Required single value, kept as text in a SchemaString.
		/// </summary>
		public int GetContractDatedMaxCount() { return 1; }
		public int GetContractDatedCount() { return DomChildCount(NodeType.Element, "", "ContractDated"); }
		public bool HasContractDated() { return HasDomChild(NodeType.Element, "", "ContractDated"); }
		public SchemaString GetContractDatedAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index))); }
		public SchemaString GetContractDated() { return GetContractDatedAt(0); }
		public void RemoveContractDatedAt(int index) { RemoveDomChildAt(NodeType.Element, "", "ContractDated", index); }
		public void RemoveContractDated() { while (HasContractDated()) RemoveContractDatedAt(0); }
		/// <summary>
		/// Stores the text from newValue.ToString() in a new ContractDated element appended after
		/// any existing ones.
		/// </summary>
		public void AddContractDated(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString()); }
		public void InsertContractDatedAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString()); }
		public void ReplaceContractDatedAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString()); }

		// ContractReference accessor methods
		public int GetContractReferenceMinCount() { return 1; }
		/// <summary>
		/// Required single SchemaString, with the same read and write path as ContractDated.
		/// </summary>
		public int GetContractReferenceMaxCount() { return 1; }
		public int GetContractReferenceCount() { return DomChildCount(NodeType.Element, "", "ContractReference"); }
		public bool HasContractReference() { return HasDomChild(NodeType.Element, "", "ContractReference"); }
		public SchemaString GetContractReferenceAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index))); }
		public SchemaString GetContractReference() { return GetContractReferenceAt(0); }
		public void RemoveContractReferenceAt(int index) { RemoveDomChildAt(NodeType.Element, "", "ContractReference", index); }
		public void RemoveContractReference() { while (HasContractReference()) RemoveContractReferenceAt(0); }
		public void AddContractReference(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString()); }
		public void InsertContractReferenceAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString()); }
		public void ReplaceContractReferenceAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString()); }

		// DateCreated accessor methods
		public int GetDateCreatedMinCount() { return 1; }
		/// <summary>
		/// Required single text value. Like the other dates in this class, it is a SchemaString
		/// rather than a date type.
		/// </summary>
		public int GetDateCreatedMaxCount() { return 1; }
		public int GetDateCreatedCount() { return DomChildCount(NodeType.Element, "", "DateCreated"); }
		public bool HasDateCreated() { return HasDomChild(NodeType.Element, "", "DateCreated"); }
		public SchemaString GetDateCreatedAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index))); }
		public SchemaString GetDateCreated() { return GetDateCreatedAt(0); }
		public void RemoveDateCreatedAt(int index) { RemoveDomChildAt(NodeType.Element, "", "DateCreated", index); }
		public void RemoveDateCreated() { while (HasDateCreated()) RemoveDateCreatedAt(0); }
		public void AddDateCreated(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString()); }
		public void InsertDateCreatedAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString()); }
		public void ReplaceDateCreatedAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString()); }

		// DraftNumber accessor methods
		public int GetDraftNumberMinCount() { return 0; }
		/// <summary>
		/// Optional whole-number value through SchemaLong, read and written the same way as
		/// SeqNumber.
		/// </summary>
		public int GetDraftNumberMaxCount() { return 1; }
		public int GetDraftNumberCount() { return DomChildCount(NodeType.Element, "", "DraftNumber"); }
		public bool HasDraftNumber() { return HasDomChild(NodeType.Element, "", "DraftNumber"); }
		public SchemaLong GetDraftNumberAt(int index) { return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index))); }
		public SchemaLong GetDraftNumber() { return GetDraftNumberAt(0); }
		public void RemoveDraftNumberAt(int index) { RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index); }
		public void RemoveDraftNumber() { while (HasDraftNumber()) RemoveDraftNumberAt(0); }
		public void AddDraftNumber(SchemaLong newValue) { AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString()); }
		public void InsertDraftNumberAt(SchemaLong newValue, int index) { InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString()); }
		public void ReplaceDraftNumberAt(SchemaLong newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString()); }

		// IsIssued accessor methods
		public int GetIsIssuedMinCount() { return 1; }
		/// <summary>
		/// Required boolean element, with min and max both 1, converted through SchemaBoolean.
		/// </summary>
		public int GetIsIssuedMaxCount() { return 1; }
		public int GetIsIssuedCount() { return DomChildCount(NodeType.Element, "", "IsIssued"); }
		public bool HasIsIssued() { return HasDomChild(NodeType.Element, "", "IsIssued"); }
		/// <summary>
		/// Reads the element's text and builds a SchemaBoolean from it on every call; nothing is
		/// cached.
		/// </summary>
		public SchemaBoolean GetIsIssuedAt(int index) { return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index))); }
		public SchemaBoolean GetIsIssued() { return GetIsIssuedAt(0); }
		public void RemoveIsIssuedAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsIssued", index); }
		public void RemoveIsIssued() { while (HasIsIssued()) RemoveIsIssuedAt(0); }
		public void AddIsIssued(SchemaBoolean newValue) { AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString()); }
		public void InsertIsIssuedAt(SchemaBoolean newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString()); }
		public void ReplaceIsIssuedAt(SchemaBoolean newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString()); }

		// IssueReason accessor methods
		public int GetIssueReasonMinCount() { return 1; }
		/// <summary>
		/// Required single SchemaString.
		/// </summary>
		public int GetIssueReasonMaxCount() { return 1; }
		public int GetIssueReasonCount() { return DomChildCount(NodeType.Element, "", "IssueReason"); }
		public bool HasIssueReason() { return HasDomChild(NodeType.Element, "", "IssueReason"); }
		public SchemaString GetIssueReasonAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index))); }
		public SchemaString GetIssueReason() { return GetIssueReasonAt(0); }
		public void RemoveIssueReasonAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IssueReason", index); }
		public void RemoveIssueReason() { while (HasIssueReason()) RemoveIssueReasonAt(0); }
		public void AddIssueReason(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString()); }
		public void InsertIssueReasonAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString()); }
		public void ReplaceIssueReasonAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString()); }

		// IsRIBACrestHidden accessor methods
		public int GetIsRIBACrestHiddenMinCount() { return 0; }
		/// <summary>
		/// Optional boolean element. When it is absent, HasIsRIBACrestHidden returns false, so
		/// callers can tell a missing element apart from a stored false.
		/// </summary>
		public int GetIsRIBACrestHiddenMaxCount() { return 1; }
		public int GetIsRIBACrestHiddenCount() { return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden"); }
		public bool HasIsRIBACrestHidden() { return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden"); }
		public SchemaBoolean GetIsRIBACrestHiddenAt(int index) { return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index))); }
		public SchemaBoolean GetIsRIBACrestHidden() { return GetIsRIBACrestHiddenAt(0); }
		public void RemoveIsRIBACrestHiddenAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index); }
		public void RemoveIsRIBACrestHidden() { while (HasIsRIBACrestHidden()) RemoveIsRIBACrestHiddenAt(0); }
		public void AddIsRIBACrestHidden(SchemaBoolean newValue) { AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString()); }
		public void InsertIsRIBACrestHiddenAt(SchemaBoolean newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString()); }
		public void ReplaceIsRIBACrestHiddenAt(SchemaBoolean newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString()); }

		// IssuedFormLogoID accessor methods
		public int GetIssuedFormLogoIDMinCount() { return 0; }
		/// <summary>
		/// Optional value kept as text in a SchemaString, even though the name suggests an
		/// identifier.
		/// </summary>
		public int GetIssuedFormLogoIDMaxCount() { return 1; }
		public int GetIssuedFormLogoIDCount() { return DomChildCount(NodeType.Element, "", "IssuedFormLogoID"); }
		public bool HasIssuedFormLogoID() { return HasDomChild(NodeType.Element, "", "IssuedFormLogoID"); }
		public SchemaString GetIssuedFormLogoIDAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index))); }
		public SchemaString GetIssuedFormLogoID() { return GetIssuedFormLogoIDAt(0); }
		public void RemoveIssuedFormLogoIDAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index); }
		public void RemoveIssuedFormLogoID() { while (HasIssuedFormLogoID()) RemoveIssuedFormLogoIDAt(0); }
		public void AddIssuedFormLogoID(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString()); }
		public void InsertIssuedFormLogoIDAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString()); }
		public void ReplaceIssuedFormLogoIDAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString()); }

		// Section accessor methods
		public int GetSectionMinCount() { return 0; }
		/// <summary>
		/// Optional single child, wrapped in SectionType.
		/// </summary>
		public int GetSectionMaxCount() { return 1; }
		public int GetSectionCount() { return DomChildCount(NodeType.Element, "", "Section"); }
		public bool HasSection() { return HasDomChild(NodeType.Element, "", "Section"); }
		/// <summary>
		/// Returns a new SectionType around the Section child at the given index.
		/// </summary>
		public SectionType GetSectionAt(int index) { return new SectionType(GetDomChildAt(NodeType.Element, "", "Section", index)); }
		public SectionType GetSection() { return GetSectionAt(0); }
		public void RemoveSectionAt(int index) { RemoveDomChildAt(NodeType.Element, "", "Section", index); }
		public void RemoveSection() { while (HasSection()) RemoveSectionAt(0); }
		public void AddSection(SectionType newValue) { AppendDomElement("", "Section", newValue); }
		public void InsertSectionAt(SectionType newValue, int index) { InsertDomElementAt("", "Section", index, newValue); }
		public void ReplaceSectionAt(SectionType newValue, int index) { ReplaceDomElementAt("", "Section", index, newValue); }

		// OrigCompDate accessor methods
		public int GetOrigCompDateMinCount() { return 1; }
		/// <summary>
		/// Required single text value.
		/// </summary>
		public int GetOrigCompDateMaxCount() { return 1; }
		public int GetOrigCompDateCount() { return DomChildCount(NodeType.Element, "", "OrigCompDate"); }
		public bool HasOrigCompDate() { return HasDomChild(NodeType.Element, "", "OrigCompDate"); }
		public SchemaString GetOrigCompDateAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "OrigCompDate", index))); }
		public SchemaString GetOrigCompDate() { return GetOrigCompDateAt(0); }
		public void RemoveOrigCompDateAt(int index) { RemoveDomChildAt(NodeType.Element, "", "OrigCompDate", index); }
		public void RemoveOrigCompDate() { while (HasOrigCompDate()) RemoveOrigCompDateAt(0); }
		public void AddOrigCompDate(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "OrigCompDate", newValue.ToString()); }
		public void InsertOrigCompDateAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "OrigCompDate", index, newValue.ToString()); }
		public void ReplaceOrigCompDateAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "OrigCompDate", index, newValue.ToString()); }

		// IsLater accessor methods
		public int GetIsLaterMinCount() { return 0; }
		/// <summary>
		/// Optional boolean. IsLater, IsEarlier and IsConfirmed are separate elements with their
		/// own counts, and nothing in this class ties their values to one another.
		/// </summary>
		public int GetIsLaterMaxCount() { return 1; }
		public int GetIsLaterCount() { return DomChildCount(NodeType.Element, "", "IsLater"); }
		public bool HasIsLater() { return HasDomChild(NodeType.Element, "", "IsLater"); }
		public SchemaBoolean GetIsLaterAt(int index) { return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsLater", index))); }
		public SchemaBoolean GetIsLater() { return GetIsLaterAt(0); }
		public void RemoveIsLaterAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsLater", index); }
		public void RemoveIsLater() { while (HasIsLater()) RemoveIsLaterAt(0); }
		public void AddIsLater(SchemaBoolean newValue) { AppendDomChild(NodeType.Element, "", "IsLater", newValue.ToString()); }
		public void InsertIsLaterAt(SchemaBoolean newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IsLater", index, newValue.ToString()); }
		public void ReplaceIsLaterAt(SchemaBoolean newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IsLater", index, newValue.ToString()); }

		// IsEarlier accessor methods
		public int GetIsEarlierMinCount() { return 0; }
		/// <summary>
		/// Optional boolean with min 0 and max 1, using the same SchemaBoolean path as IsLater.
		/// </summary>
		public int GetIsEarlierMaxCount() { return 1; }
		public int GetIsEarlierCount() { return DomChildCount(NodeType.Element, "", "IsEarlier"); }
		public bool HasIsEarlier() { return HasDomChild(NodeType.Element, "", "IsEarlier"); }
		public SchemaBoolean GetIsEarlierAt(int index) { return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsEarlier", index))); }
		public SchemaBoolean GetIsEarlier() { return GetIsEarlierAt(0); }
		public void RemoveIsEarlierAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsEarlier", index); }
		public void RemoveIsEarlier() { while (HasIsEarlier()) RemoveIsEarlierAt(0); }
		public void AddIsEarlier(SchemaBoolean newValue) { AppendDomChild(NodeType.Element, "", "IsEarlier", newValue.ToString()); }
		public void InsertIsEarlierAt(SchemaBoolean newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IsEarlier", index, newValue.ToString()); }
		public void ReplaceIsEarlierAt(SchemaBoolean newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IsEarlier", index, newValue.ToString()); }

		// IsConfirmed accessor methods
		public int GetIsConfirmedMinCount() { return 0; }
		/// <summary>
		/// Optional boolean, handled the same way as IsLater and IsEarlier.
		/// </summary>
		public int GetIsConfirmedMaxCount() { return 1; }
		public int GetIsConfirmedCount() { return DomChildCount(NodeType.Element, "", "IsConfirmed"); }
		public bool HasIsConfirmed() { return HasDomChild(NodeType.Element, "", "IsConfirmed"); }
		public SchemaBoolean GetIsConfirmedAt(int index) { return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsConfirmed", index))); }
		public SchemaBoolean GetIsConfirmed() { return GetIsConfirmedAt(0); }
		public void RemoveIsConfirmedAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsConfirmed", index); }
		public void RemoveIsConfirmed() { while (HasIsConfirmed()) RemoveIsConfirmedAt(0); }
		public void AddIsConfirmed(SchemaBoolean newValue) { AppendDomChild(NodeType.Element, "", "IsConfirmed", newValue.ToString()); }
		public void InsertIsConfirmedAt(SchemaBoolean newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IsConfirmed", index, newValue.ToString()); }
		public void ReplaceIsConfirmedAt(SchemaBoolean newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IsConfirmed", index, newValue.ToString()); }

		// NewCompDate accessor methods
		public int GetNewCompDateMinCount() { return 1; }
		/// <summary>
		/// Required single text value, stored apart from OrigCompDate; this class does not compare
		/// the two values.
		/// </summary>
		public int GetNewCompDateMaxCount() { return 1; }
		public int GetNewCompDateCount() { return DomChildCount(NodeType.Element, "", "NewCompDate"); }
		public bool HasNewCompDate() { return HasDomChild(NodeType.Element, "", "NewCompDate"); }
		public SchemaString GetNewCompDateAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NewCompDate", index))); }
		public SchemaString GetNewCompDate() { return GetNewCompDateAt(0); }
		public void RemoveNewCompDateAt(int index) { RemoveDomChildAt(NodeType.Element, "", "NewCompDate", index); }
		public void RemoveNewCompDate() { while (HasNewCompDate()) RemoveNewCompDateAt(0); }
		public void AddNewCompDate(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "NewCompDate", newValue.ToString()); }
		public void InsertNewCompDateAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "NewCompDate", index, newValue.ToString()); }
		public void ReplaceNewCompDateAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "NewCompDate", index, newValue.ToString()); }

		// IsRelEventSection accessor methods
		public int GetIsRelEventSectionMinCount() { return 0; }
		/// <summary>
		/// Optional and at most one. Although named like a flag, it is a complex element wrapped in
		/// IsRelEventSectionType.
		/// </summary>
		public int GetIsRelEventSectionMaxCount() { return 1; }
		public int GetIsRelEventSectionCount() { return DomChildCount(NodeType.Element, "", "IsRelEventSection"); }
		public bool HasIsRelEventSection() { return HasDomChild(NodeType.Element, "", "IsRelEventSection"); }
		/// <summary>
		/// Returns a new IsRelEventSectionType around the child at the given index, not a boolean.
		/// </summary>
		public IsRelEventSectionType GetIsRelEventSectionAt(int index) { return new IsRelEventSectionType(GetDomChildAt(NodeType.Element, "", "IsRelEventSection", index)); }
		public IsRelEventSectionType GetIsRelEventSection() { return GetIsRelEventSectionAt(0); }
		public void RemoveIsRelEventSectionAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsRelEventSection", index); }
		public void RemoveIsRelEventSection() { while (HasIsRelEventSection()) RemoveIsRelEventSectionAt(0); }
		public void AddIsRelEventSection(IsRelEventSectionType newValue) { AppendDomElement("", "IsRelEventSection", newValue); }
		public void InsertIsRelEventSectionAt(IsRelEventSectionType newValue, int index) { InsertDomElementAt("", "IsRelEventSection", index, newValue); }
		public void ReplaceIsRelEventSectionAt(IsRelEventSectionType newValue, int index) { ReplaceDomElementAt("", "IsRelEventSection", index, newValue); }

		// IsInstructionSection accessor methods
		public int GetIsInstructionSectionMinCount() { return 0; }
		/// <summary>
		/// Optional and at most one; a complex element wrapped in IsInstructionSectionType.
		/// </summary>
		public int GetIsInstructionSectionMaxCount() { return 1; }
		public int GetIsInstructionSectionCount() { return DomChildCount(NodeType.Element, "", "IsInstructionSection"); }
		public bool HasIsInstructionSection() { return HasDomChild(NodeType.Element, "", "IsInstructionSection"); }
		public IsInstructionSectionType GetIsInstructionSectionAt(int index) { return new IsInstructionSectionType(GetDomChildAt(NodeType.Element, "", "IsInstructionSection", index)); }
		public IsInstructionSectionType GetIsInstructionSection() { return GetIsInstructionSectionAt(0); }
		public void RemoveIsInstructionSectionAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsInstructionSection", index); }
		/// <summary>
		/// Clears every IsInstructionSection child by repeated removal at index 0.
		/// </summary>
		public void RemoveIsInstructionSection() { while (HasIsInstructionSection()) RemoveIsInstructionSectionAt(0); }
		public void AddIsInstructionSection(IsInstructionSectionType newValue) { AppendDomElement("", "IsInstructionSection", newValue); }
		public void InsertIsInstructionSectionAt(IsInstructionSectionType newValue, int index) { InsertDomElementAt("", "IsInstructionSection", index, newValue); }
		public void ReplaceIsInstructionSectionAt(IsInstructionSectionType newValue, int index) { ReplaceDomElementAt("", "IsInstructionSection", index, newValue); }

		// IsReviewed accessor methods
		public int GetIsReviewedMinCount() { return 0; }
		/// <summary>
		/// Optional boolean, read and written through SchemaBoolean.
		/// </summary>
		public int GetIsReviewedMaxCount() { return 1; }
		public int GetIsReviewedCount() { return DomChildCount(NodeType.Element, "", "IsReviewed"); }
		public bool HasIsReviewed() { return HasDomChild(NodeType.Element, "", "IsReviewed"); }
		public SchemaBoolean GetIsReviewedAt(int index) { return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsReviewed", index))); }
		public SchemaBoolean GetIsReviewed() { return GetIsReviewedAt(0); }
		public void RemoveIsReviewedAt(int index) { RemoveDomChildAt(NodeType.Element, "", "IsReviewed", index); }
		public void RemoveIsReviewed() { while (HasIsReviewed()) RemoveIsReviewedAt(0); }
		public void AddIsReviewed(SchemaBoolean newValue) { AppendDomChild(NodeType.Element, "", "IsReviewed", newValue.ToString()); }
		public void InsertIsReviewedAt(SchemaBoolean newValue, int index) { InsertDomChildAt(NodeType.Element, "", "IsReviewed", index, newValue.ToString()); }
		public void ReplaceIsReviewedAt(SchemaBoolean newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "IsReviewed", index, newValue.ToString()); }

		// Notes accessor methods
		public int GetNotesMinCount() { return 0; }
		/// <summary>
		/// Optional free text with at most one element, stored as a SchemaString.
		/// </summary>
		public int GetNotesMaxCount() { return 1; }
		public int GetNotesCount() { return DomChildCount(NodeType.Element, "", "Notes"); }
		public bool HasNotes() { return HasDomChild(NodeType.Element, "", "Notes"); }
		public SchemaString GetNotesAt(int index) { return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Notes", index))); }
		public SchemaString GetNotes() { return GetNotesAt(0); }
		public void RemoveNotesAt(int index) { RemoveDomChildAt(NodeType.Element, "", "Notes", index); }
		/// <summary>
		/// Repeats removal at index 0 until HasNotes is false. With no Notes present, the loop does
		/// not run.
		/// </summary>
		public void RemoveNotes() { while (HasNotes()) RemoveNotesAt(0); }
		public void AddNotes(SchemaString newValue) { AppendDomChild(NodeType.Element, "", "Notes", newValue.ToString()); }
		public void InsertNotesAt(SchemaString newValue, int index) { InsertDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString()); }
		public void ReplaceNotesAt(SchemaString newValue, int index) { ReplaceDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString()); }

	}
}
