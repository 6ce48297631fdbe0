/*
 * Wraps an XML element that holds cancellation or non-completion certificate data, with one
 * attribute and nineteen child elements, in a typed object whose accessors read and edit the
 * underlying DOM. Each field has the same set of methods: fixed minimum and maximum counts, a live
 * count and presence test, indexed and first-item getters, and remove, append, insert and replace
 * calls that go through the Altova.Node base helpers. Simple values go in and out as text through
 * SchemaBoolean, SchemaString or SchemaLong. Complex children are handed back as new
 * FormDescriptor, ContactType, IssuedToType or SectionType wrappers around the child node.
 * AdjustPrefix walks every field in the same order and recurses into the complex children.
 */
using System;


namespace CaltaDor
{
	/// <summary>
	/// The object keeps no state of its own beyond what the base Node holds, so every count, read
	/// and edit is worked out fresh from the DOM at the time of the call.
	/// </summary>
	public class CancellationNonCompletionType : Altova.Node
	{
		#region Constructors
		/// <summary>
		/// The four constructors only forward to the base class, so a wrapper can be built empty,
		/// from a whole XmlDocument, from any XmlNode, or from another Altova.Node, for example the
		/// child wrappers that the getters below return.
		/// </summary>
		public CancellationNonCompletionType() : base() {}
		public CancellationNonCompletionType( System.Xml.XmlDocument doc ) : base(doc) {}
		public CancellationNonCompletionType( System.Xml.XmlNode node ) : base(node) {}
		public CancellationNonCompletionType( Altova.Node node ) : base(node) {}
		#endregion // Constructors
		/// <summary>
		/// Visits every attribute and child element this type knows about, in the order the
		/// accessor groups are declared, and fixes each one's prefix; for complex children it also
		/// calls that child type's own AdjustPrefix, so one call on the root fixes the whole
		/// subtree.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// IsConvertedForm is the only attribute, and it is the only call that passes false to
			// InternalAdjustPrefix; every element call passes true.
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i), false);
			}

			nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < nCount; ++i)
			{
				// Form holds nested content, so after its own prefix is adjusted it is wrapped as
				// a FormDescriptor and that wrapper's AdjustPrefix handles the children below it.
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Form", i);

				InternalAdjustPrefix(domNode, true);
				new FormDescriptor( domNode ).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < nCount; ++i)
			{
				// IssueDate and the other text-only elements get a single InternalAdjustPrefix
				// call with no recursion, because the shown accessors read and write them only as
				// plain values.
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SeqNumber", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);

				InternalAdjustPrefix(domNode, true);
				// IssuedBy, Employer, Contractor and Works are all adjusted as ContactType, which
				// matches the type their getters return.
				new ContactType( domNode ).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			// IssuedTo is the one field with no upper bound, so this loop can run many times; with
			// two IssuedTo children nCount is 2, and i takes 0 and then 1, each pass adjusting the
			// node and recursing through IssuedToType.
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);

				InternalAdjustPrefix(domNode, true);
				new IssuedToType( domNode ).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Employer", i);

				InternalAdjustPrefix(domNode, true);
				new ContactType( domNode ).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);

				InternalAdjustPrefix(domNode, true);
				new ContactType( domNode ).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Works", i);

				InternalAdjustPrefix(domNode, true);
				new ContactType( domNode ).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractDated", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractReference", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DateCreated", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DraftNumber", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsIssued", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueReason", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "NonCompCertNo");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "NonCompCertNo", i), true);
			}

			nCount = DomChildCount(NodeType.Element, "", "Section");
			for (int i = 0; i < nCount; ++i)
			{
				// Section is the last complex child in the walk; it recurses through SectionType,
				// and RevCompCertNo after it is text only.
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Section", i);

				InternalAdjustPrefix(domNode, true);
				new SectionType( domNode ).AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "RevCompCertNo");
			for (int i = 0; i < nCount; ++i)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "RevCompCertNo", i), true);
			}

		}

		// IsConvertedForm accessor methods
		public int GetIsConvertedFormMinCount()
		{
			// The Min and Max methods return fixed limits for each field and do not read the DOM;
			// here 1 and 1 mean the attribute is expected exactly once.
			return 1;
		}

		public int GetIsConvertedFormMaxCount()
		{
			// None of the Add, Insert or Replace methods in this class look at these limits, so a
			// caller that appends a second value gets a second node; staying within the limits is
			// up to the caller.
			return 1;
		}

		public int GetIsConvertedFormCount()
		{
			// Gives the number of IsConvertedForm attributes actually present, which can differ
			// from the declared limits when the document was built or edited by hand.
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		public bool HasIsConvertedForm()
		{
			// Callers can test this before GetIsConvertedForm, because that getter always asks for
			// index 0 whether or not the attribute exists.
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}

		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
		{
			// Reads the raw text of the chosen node and parses it into a SchemaBoolean; how badly
			// formed text is handled is decided by SchemaBoolean, not here.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		public Altova.Types.SchemaBoolean GetIsConvertedForm()
		{
			// A shortcut for the first item, which suits fields with a maximum of one.
			return GetIsConvertedFormAt(0);
		}

		public void RemoveIsConvertedFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		public void RemoveIsConvertedForm()
		{
			// Removes at index 0 again and again until none are left, so it ends only if each call
			// takes away one node; when there are none to begin with, nothing happens.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
		{
			// Writes the value with ToString, so what is stored is exactly the text form that
			// SchemaBoolean produces.
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}

		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			// The index picks a place among the IsConvertedForm nodes only, the same counting that
			// GetIsConvertedFormAt uses.
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			// Swaps in new text at an existing position, leaving the count as it was, unlike Add
			// and Insert.
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		// Form accessor methods
		public int GetFormMinCount()
		{
			// Form is required once, like IsConvertedForm, Works, ContractDated,
			// ContractReference, DateCreated, IsIssued, IssueReason, NonCompCertNo and
			// RevCompCertNo; the other ten fields have a minimum of zero.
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
			// Builds a new FormDescriptor around the child node on every call, so two calls give
			// two separate wrapper objects over the same DOM child.
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		public FormDescriptor GetForm()
		{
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
			// Complex children are passed to AppendDomElement as a whole wrapper object, not as
			// text, unlike the simple fields that append newValue.ToString().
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
		// IssueDate accessor methods
		public int GetIssueDateMinCount()
		{
			// A minimum of zero means an IssueDate may be missing, so test HasIssueDate or
			// GetIssueDateCount before calling GetIssueDate.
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

		public Altova.Types.SchemaString GetIssueDateAt(int index)
		{
			// The date is handled as a SchemaString, so the accessor neither parses nor checks its
			// format and gives back exactly the text stored.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}

		public Altova.Types.SchemaString GetIssueDate()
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

		public void AddIssueDate(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}

		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}

		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		// SeqNumber accessor methods
		public int GetSeqNumberMinCount()
		{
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

		public Altova.Types.SchemaLong GetSeqNumberAt(int index)
		{
			// SeqNumber is parsed as a SchemaLong from the node text; AddSeqNumber writes it back
			// through ToString, so a value survives a read and write cycle in the form SchemaLong
			// prints.
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}

		public Altova.Types.SchemaLong GetSeqNumber()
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

		public void AddSeqNumber(Altova.Types.SchemaLong newValue)
		{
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
		// IssuedBy accessor methods
		public int GetIssuedByMinCount()
		{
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
			// IssuedBy comes back as a new ContactType wrapper around the child node, the same
			// shape used for Employer, Contractor and Works.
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
		// IssuedTo accessor methods
		public int GetIssuedToMinCount()
		{
			return 0;
		}

		public int GetIssuedToMaxCount()
		{
			// Int32.MaxValue is used as the no-limit marker; IssuedTo is the only field here that
			// may appear more than once.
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
			// Because IssuedTo can repeat, this indexed getter is the main way to read it; index
			// runs from 0 to GetIssuedToCount() minus 1.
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
			// With three IssuedTo children this removes index 0 three times; the second child
			// moves to the front each time, and after the third call HasIssuedTo is false and the
			// loop stops.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		public void AddIssuedTo(IssuedToType newValue)
		{
			// Each call adds one more IssuedTo at the end; the order of appends is the order that
			// indexed reads and AdjustPrefix later see.
			AppendDomElement("", "IssuedTo", newValue);
		}

		public void InsertIssuedToAt(IssuedToType newValue, int index)
		{
			// Inserts before the IssuedTo that currently sits at index, so the nodes after it move
			// up one position.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		public void ReplaceIssuedToAt(IssuedToType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		// Employer accessor methods
		public int GetEmployerMinCount()
		{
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
		// Contractor accessor methods
		public int GetContractorMinCount()
		{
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
		// Works accessor methods
		public int GetWorksMinCount()
		{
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
			// Works is read and written as a ContactType, the same wrapper as IssuedBy, and it is
			// required exactly once.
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
		// ContractDated accessor methods
		public int GetContractDatedMinCount()
		{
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

		public Altova.Types.SchemaString GetContractDatedAt(int index)
		{
			// ContractDated is required and kept as plain SchemaString text, with no date parsing,
			// like IssueDate and DateCreated.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
		}

		public Altova.Types.SchemaString GetContractDated()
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
		// ContractReference accessor methods
		public int GetContractReferenceMinCount()
		{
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

		public Altova.Types.SchemaString GetContractReferenceAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
		}

		public Altova.Types.SchemaString GetContractReference()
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
		// DateCreated accessor methods
		public int GetDateCreatedMinCount()
		{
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

		public Altova.Types.SchemaString GetDateCreatedAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
		}

		public Altova.Types.SchemaString GetDateCreated()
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
		// DraftNumber accessor methods
		public int GetDraftNumberMinCount()
		{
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

		public Altova.Types.SchemaLong GetDraftNumberAt(int index)
		{
			// DraftNumber is optional and numeric; read it only after HasDraftNumber, since the
			// getter always takes index 0.
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}

		public Altova.Types.SchemaLong GetDraftNumber()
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
		// IsIssued accessor methods
		public int GetIsIssuedMinCount()
		{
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

		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
		{
			// IsIssued is a child element holding boolean text, while IsConvertedForm is an
			// attribute; both are parsed through SchemaBoolean.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}

		public Altova.Types.SchemaBoolean GetIsIssued()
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
		// IssueReason accessor methods
		public int GetIssueReasonMinCount()
		{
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

		public Altova.Types.SchemaString GetIssueReasonAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
		}

		public Altova.Types.SchemaString GetIssueReason()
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
		// IsRIBACrestHidden accessor methods
		public int GetIsRIBACrestHiddenMinCount()
		{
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

		public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index)
		{
			// IsRIBACrestHidden is optional, so when it is absent there is no value to read and
			// callers must choose their own default.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
		}

		public Altova.Types.SchemaBoolean GetIsRIBACrestHidden()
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
		// IssuedFormLogoID accessor methods
		public int GetIssuedFormLogoIDMinCount()
		{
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

		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index)
		{
			// IssuedFormLogoID is optional text and is handled only as a string; nothing here
			// links it to any other field.
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}

		public Altova.Types.SchemaString GetIssuedFormLogoID()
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
		// NonCompCertNo accessor methods
		public int GetNonCompCertNoMinCount()
		{
			return 1;
		}

		public int GetNonCompCertNoMaxCount()
		{
			return 1;
		}

		public int GetNonCompCertNoCount()
		{
			return DomChildCount(NodeType.Element, "", "NonCompCertNo");
		}

		public bool HasNonCompCertNo()
		{
			return HasDomChild(NodeType.Element, "", "NonCompCertNo");
		}

		public Altova.Types.SchemaLong GetNonCompCertNoAt(int index)
		{
			// NonCompCertNo is required once and parsed as a SchemaLong from the element text.
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NonCompCertNo", index)));
		}

		public Altova.Types.SchemaLong GetNonCompCertNo()
		{
			return GetNonCompCertNoAt(0);
		}

		public void RemoveNonCompCertNoAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NonCompCertNo", index);
		}

		public void RemoveNonCompCertNo()
		{
			while (HasNonCompCertNo())
				RemoveNonCompCertNoAt(0);
		}

		public void AddNonCompCertNo(Altova.Types.SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "NonCompCertNo", newValue.ToString());
		}

		public void InsertNonCompCertNoAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "NonCompCertNo", index, newValue.ToString());
		}

		public void ReplaceNonCompCertNoAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "NonCompCertNo", index, newValue.ToString());
		}
		// Section accessor methods
		public int GetSectionMinCount()
		{
			return 0;
		}

		public int GetSectionMaxCount()
		{
			return 1;
		}

		public int GetSectionCount()
		{
			return DomChildCount(NodeType.Element, "", "Section");
		}

		public bool HasSection()
		{
			return HasDomChild(NodeType.Element, "", "Section");
		}

		public SectionType GetSectionAt(int index)
		{
			// Section is optional and returns a new SectionType wrapper; its nested content is
			// reached only through that wrapper.
			return new SectionType(GetDomChildAt(NodeType.Element, "", "Section", index));
		}

		public SectionType GetSection()
		{
			return GetSectionAt(0);
		}

		public void RemoveSectionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Section", index);
		}

		public void RemoveSection()
		{
			while (HasSection())
				RemoveSectionAt(0);
		}

		public void AddSection(SectionType newValue)
		{
			// Appends the whole SectionType wrapper; with the maximum of one, a caller replacing a
			// section uses ReplaceSectionAt with index 0 rather than adding a second one.
			AppendDomElement("", "Section", newValue);
		}

		public void InsertSectionAt(SectionType newValue, int index)
		{
			InsertDomElementAt("", "Section", index, newValue);
		}

		public void ReplaceSectionAt(SectionType newValue, int index)
		{
			ReplaceDomElementAt("", "Section", index, newValue);
		}
		// RevCompCertNo accessor methods
		public int GetRevCompCertNoMinCount()
		{
			return 1;
		}

		public int GetRevCompCertNoMaxCount()
		{
			return 1;
		}

		public int GetRevCompCertNoCount()
		{
			return DomChildCount(NodeType.Element, "", "RevCompCertNo");
		}

		public bool HasRevCompCertNo()
		{
			return HasDomChild(NodeType.Element, "", "RevCompCertNo");
		}

		public Altova.Types.SchemaLong GetRevCompCertNoAt(int index)
		{
			// RevCompCertNo is the last field both here and in AdjustPrefix, and like
			// NonCompCertNo it is required once and read as a SchemaLong.
			return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RevCompCertNo", index)));
		}

		public Altova.Types.SchemaLong GetRevCompCertNo()
		{
			return GetRevCompCertNoAt(0);
		}

		public void RemoveRevCompCertNoAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RevCompCertNo", index);
		}

		public void RemoveRevCompCertNo()
		{
			while (HasRevCompCertNo())
				RemoveRevCompCertNoAt(0);
		}

		public void AddRevCompCertNo(Altova.Types.SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "RevCompCertNo", newValue.ToString());
		}

		public void InsertRevCompCertNoAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "RevCompCertNo", index, newValue.ToString());
		}

		public void ReplaceRevCompCertNoAt(Altova.Types.SchemaLong newValue, int index)
		{
			// Replacing the number keeps its position among RevCompCertNo nodes, so the count
			// stays at one when exactly one is present.
			ReplaceDomChildAt(NodeType.Element, "", "RevCompCertNo", index, newValue.ToString());
		}
	}
}
