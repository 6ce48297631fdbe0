namespace CaltaDor {
	using System;
	using System.Xml;
	using Altova;
	using Altova.Types;

	/// <summary>
	/// Wraps one practical completion certificate node and reads or edits its children by local
	/// name in the empty namespace. The Min/Max methods report schema occurrence limits, but none
	/// of the Add, Insert, Replace or Remove methods check them, so callers must keep required
	/// items present and single items single.
	/// </summary>
	public class PracticalCompletionNSCWorksType : Altova.Node
	{
		// Define constructors according to the organization of the xs:sequence/xs:choice of the complex type.
		public PracticalCompletionNSCWorksType() : base() {}
		public PracticalCompletionNSCWorksType(XmlDocument doc) : base(doc) {}
		public PracticalCompletionNSCWorksType(XmlNode node) : base(node) {}
		public PracticalCompletionNSCWorksType(Altova.Node node) : base(node) {}

		/// <summary>
		/// Walks every attribute and child element this type knows, in declaration order, and sets
		/// each one's prefix. Complex children are then wrapped in their own type so their subtrees
		/// are walked as well. A child whose name is not listed here is left untouched, so a new
		/// field must get its own loop here too.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// IsConvertedForm is an attribute, so it is passed with false while every element
			// below is passed with true. Swapping the flag would treat the attribute as an
			// element.
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int i = 0; i < nCount; i++)
			{
				// The loop runs over the count, not just index 0, so prefixes are fixed on every
				// copy of the attribute even though the schema allows one.
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i), false);
			}
			nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < nCount; i++)
			{
				// The prefix of the Form element is set before the wrapper is built, and the
				// wrapper then handles the Form's own descendants. Skipping the recursive call
				// would leave the inner nodes with their old prefixes.
				XmlNode theNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				InternalAdjustPrefix(theNode, true);
				// The wrapper shares theNode, so its AdjustPrefix edits this same document.
				FormDescriptor tmp = new FormDescriptor(theNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SeqNumber", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < nCount; i++)
			{
				// IssuedBy, Employer, Contractor and Works all share ContactType, so one change to
				// that type's AdjustPrefix affects all four parties.
				XmlNode theNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
				InternalAdjustPrefix(theNode, true);
				ContactType tmp = new ContactType(theNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode theNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
				InternalAdjustPrefix(theNode, true);
				// IssuedTo may repeat without limit, so every copy gets its own wrapper and
				// recursive pass.
				IssuedToType tmp = new IssuedToType(theNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode theNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
				InternalAdjustPrefix(theNode, true);
				ContactType tmp = new ContactType(theNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode theNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
				InternalAdjustPrefix(theNode, true);
				ContactType tmp = new ContactType(theNode);
				tmp.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; i++)
			{
				// Works is wrapped as ContactType, the same as the parties, not as a type of its
				// own. Its children are therefore walked by ContactType's rules.
				XmlNode theNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				InternalAdjustPrefix(theNode, true);
				ContactType tmp = new ContactType(theNode);
				tmp.AdjustPrefix();
			}
			// ContractDated, IssueDate and DateCreated are plain text elements with no children,
			// so only their own prefix needs setting.
			nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractDated", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractReference", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DateCreated", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DraftNumber", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsIssued", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueReason", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i), true);
			}
			nCount = DomChildCount(NodeType.Element, "", "PracticalComp");
			for (int i = 0; i < nCount; i++)
			{
				// PracticalComp holds the completion details, and PracCompType walks its inner
				// elements.
				XmlNode theNode = GetDomChildAt(NodeType.Element, "", "PracticalComp", i);
				InternalAdjustPrefix(theNode, true);
				PracCompType tmp = new PracCompType(theNode);
				tmp.AdjustPrefix();
			}
		}
		// IsConvertedForm accessor methods
		// Method to get minimum occurrence of IsConvertedForm
		public int GetIsConvertedFormMinCount()
		{
			// A minimum of 1 means the schema requires the attribute. Nothing in this class adds
			// it automatically when a node is created.
			return 1;
		}

		// Method to get maximum occurrence of IsConvertedForm
		public int GetIsConvertedFormMaxCount()
		{
			return 1;
		}

		// Method to get a count of IsConvertedForm
		public int GetIsConvertedFormCount()
		{
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		// Method to check existence of IsConvertedForm
		public bool HasIsConvertedForm()
		{
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}

		// Method to get content of IsConvertedForm at given index
		public SchemaBoolean GetIsConvertedFormAt(int index)
		{
			// The attribute text is parsed as a SchemaBoolean. The result for text that is not a
			// boolean depends on SchemaBoolean.
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		// Method to get content of IsConvertedForm
		public SchemaBoolean GetIsConvertedForm()
		{
			// Reads index 0 only and does not check HasIsConvertedForm first. Callers should test
			// for presence before reading a missing attribute.
			return GetIsConvertedFormAt(0);
		}

		// Method to remove IsConvertedForm at given index
		public void RemoveIsConvertedFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		// Method to remove IsConvertedForm
		public void RemoveIsConvertedForm()
		{
			// Index 0 is removed again and again until none remain. This clears every copy no
			// matter how many there are, and it stops at once when there are none.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		// Method to add IsConvertedForm
		public void AddIsConvertedForm(SchemaBoolean newValue)
		{
			// The value is stored as its ToString text. Adding when one is already present gives a
			// second copy, beyond the maximum of 1.
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}
		// Method to insert IsConvertedForm at given index
		public void InsertIsConvertedFormAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		// Method to replace IsConvertedForm at given index
		public void ReplaceIsConvertedFormAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		// Form accessor methods
		// Method to get minimum occurrence of Form
		public int GetFormMinCount()
		{
			return 1;
		}

		// Method to get maximum occurrence of Form
		public int GetFormMaxCount()
		{
			return 1;
		}

		// Method to get a count of Form
		public int GetFormCount()
		{
			return DomChildCount(NodeType.Element, "", "Form");
		}

		// Method to check existence of Form
		public bool HasForm()
		{
			return HasDomChild(NodeType.Element, "", "Form");
		}

		// Method to get content of Form at given index
		public FormDescriptor GetFormAt(int index)
		{
			// The returned wrapper refers to the live child node, so changes made through it edit
			// this document.
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		// Method to get content of Form
		public FormDescriptor GetForm()
		{
			return GetFormAt(0);
		}


		// Method to remove Form at given index
		public void RemoveFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}

		// Method to remove Form
		public void RemoveForm()
		{
			while (HasForm())
				RemoveFormAt(0);
		}

		// Method to add Form
		public void AddForm(FormDescriptor newValue)
		{
			// AppendDomElement places the new Form after any existing children named Form. The
			// shown code does not reorder it against the other elements of the sequence.
			AppendDomElement("", "Form", newValue);
		}
		// Method to insert Form at given index
		public void InsertFormAt(FormDescriptor newValue, int index)
		{
			InsertDomElementAt("", "Form", index, newValue);
		}

		// Method to replace Form at given index
		public void ReplaceFormAt(FormDescriptor newValue, int index)
		{
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		// IssueDate accessor methods
		// Method to get minimum occurrence of IssueDate
		public int GetIssueDateMinCount()
		{
			// IssueDate is optional: it may be absent (0) or present once (1).
			return 0;
		}

		// Method to get maximum occurrence of IssueDate
		public int GetIssueDateMaxCount()
		{
			return 1;
		}

		// Method to get a count of IssueDate
		public int GetIssueDateCount()
		{
			return DomChildCount(NodeType.Element, "", "IssueDate");
		}

		// Method to check existence of IssueDate
		public bool HasIssueDate()
		{
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}

		// Method to get content of IssueDate at given index
		public SchemaString GetIssueDateAt(int index)
		{
			// The date is kept as a SchemaString, so its text is not parsed or checked as a date
			// here.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}

		// Method to get content of IssueDate
		public SchemaString GetIssueDate()
		{
			// Reads the first IssueDate. Test HasIssueDate first, because the element is optional.
			return GetIssueDateAt(0);
		}

		// Method to remove IssueDate at given index
		public void RemoveIssueDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}

		// Method to remove IssueDate
		public void RemoveIssueDate()
		{
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}

		// Method to add IssueDate
		public void AddIssueDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}
		// Method to insert IssueDate at given index
		public void InsertIssueDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}

		// Method to replace IssueDate at given index
		public void ReplaceIssueDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		// SeqNumber accessor methods
		// Method to get minimum occurrence of SeqNumber
		public int GetSeqNumberMinCount()
		{
			return 0;
		}

		// Method to get maximum occurrence of SeqNumber
		public int GetSeqNumberMaxCount()
		{
			return 1;
		}

		// Method to get a count of SeqNumber
		public int GetSeqNumberCount()
		{
			return DomChildCount(NodeType.Element, "", "SeqNumber");
		}

		// Method to check existence of SeqNumber
		public bool HasSeqNumber()
		{
			return HasDomChild(NodeType.Element, "", "SeqNumber");
		}

		// Method to get content of SeqNumber at given index
		public SchemaLong GetSeqNumberAt(int index)
		{
			// SeqNumber is parsed as a SchemaLong, which is a 64-bit value, not an int.
			return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}

		// Method to get content of SeqNumber
		public SchemaLong GetSeqNumber()
		{
			// SeqNumber is optional, so test HasSeqNumber before reading.
			return GetSeqNumberAt(0);
		}

		// Method to remove SeqNumber at given index
		public void RemoveSeqNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}

		// Method to remove SeqNumber
		public void RemoveSeqNumber()
		{
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}

		// Method to add SeqNumber
		public void AddSeqNumber(SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}
		// Method to insert SeqNumber at given index
		public void InsertSeqNumberAt(SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}

		// Method to replace SeqNumber at given index
		public void ReplaceSeqNumberAt(SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		// IssuedBy accessor methods
		// Method to get minimum occurrence of IssuedBy
		public int GetIssuedByMinCount()
		{
			return 0;
		}

		// Method to get maximum occurrence of IssuedBy
		public int GetIssuedByMaxCount()
		{
			return 1;
		}

		// Method to get a count of IssuedBy
		public int GetIssuedByCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedBy");
		}

		// Method to check existence of IssuedBy
		public bool HasIssuedBy()
		{
			return HasDomChild(NodeType.Element, "", "IssuedBy");
		}

		// Method to get content of IssuedBy at given index
		public ContactType GetIssuedByAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}

		// Method to get content of IssuedBy
		public ContactType GetIssuedBy()
		{
			return GetIssuedByAt(0);
		}


		// Method to remove IssuedBy at given index
		public void RemoveIssuedByAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
		}

		// Method to remove IssuedBy
		public void RemoveIssuedBy()
		{
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}

		// Method to add IssuedBy
		public void AddIssuedBy(ContactType newValue)
		{
			AppendDomElement("", "IssuedBy", newValue);
		}
		// Method to insert IssuedBy at given index
		public void InsertIssuedByAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "IssuedBy", index, newValue);
		}

		// Method to replace IssuedBy at given index
		public void ReplaceIssuedByAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}
		// IssuedTo accessor methods
		// Method to get minimum occurrence of IssuedTo
		public int GetIssuedToMinCount()
		{
			return 0;
		}

		// Method to get maximum occurrence of IssuedTo
		public int GetIssuedToMaxCount()
		{
			// int.MaxValue stands for an unbounded maximum. Any number of IssuedTo elements,
			// including none, is allowed.
			return int.MaxValue;
		}

		// Method to get a count of IssuedTo
		public int GetIssuedToCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedTo");
		}

		// Method to check existence of IssuedTo
		public bool HasIssuedTo()
		{
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}

		// Method to get content of IssuedTo at given index
		public IssuedToType GetIssuedToAt(int index)
		{
			// The index counts only IssuedTo elements, not every child. For example, with three
			// recipients, index 2 is the third IssuedTo even if other elements come between them.
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}

		// Method to get content of IssuedTo
		public IssuedToType GetIssuedTo()
		{
			// Returns only the first recipient. Use GetIssuedToCount and GetIssuedToAt to reach
			// the others.
			return GetIssuedToAt(0);
		}


		// Method to remove IssuedTo at given index
		public void RemoveIssuedToAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}

		// Method to remove IssuedTo
		public void RemoveIssuedTo()
		{
			// Clears all recipients, which is valid because the minimum is 0.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		// Method to add IssuedTo
		public void AddIssuedTo(IssuedToType newValue)
		{
			AppendDomElement("", "IssuedTo", newValue);
		}
		// Method to insert IssuedTo at given index
		public void InsertIssuedToAt(IssuedToType newValue, int index)
		{
			// The index is a position among the existing IssuedTo elements.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		// Method to replace IssuedTo at given index
		public void ReplaceIssuedToAt(IssuedToType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		// Employer accessor methods
		// Method to get minimum occurrence of Employer
		public int GetEmployerMinCount()
		{
			return 0;
		}

		// Method to get maximum occurrence of Employer
		public int GetEmployerMaxCount()
		{
			return 1;
		}

		// Method to get a count of Employer
		public int GetEmployerCount()
		{
			return DomChildCount(NodeType.Element, "", "Employer");
		}

		// Method to check existence of Employer
		public bool HasEmployer()
		{
			return HasDomChild(NodeType.Element, "", "Employer");
		}

		// Method to get content of Employer at given index
		public ContactType GetEmployerAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
		}

		// Method to get content of Employer
		public ContactType GetEmployer()
		{
			return GetEmployerAt(0);
		}


		// Method to remove Employer at given index
		public void RemoveEmployerAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Employer", index);
		}

		// Method to remove Employer
		public void RemoveEmployer()
		{
			while (HasEmployer())
				RemoveEmployerAt(0);
		}

		// Method to add Employer
		public void AddEmployer(ContactType newValue)
		{
			AppendDomElement("", "Employer", newValue);
		}
		// Method to insert Employer at given index
		public void InsertEmployerAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Employer", index, newValue);
		}

		// Method to replace Employer at given index
		public void ReplaceEmployerAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Employer", index, newValue);
		}
		// Contractor accessor methods
		// Method to get minimum occurrence of Contractor
		public int GetContractorMinCount()
		{
			return 0;
		}

		// Method to get maximum occurrence of Contractor
		public int GetContractorMaxCount()
		{
			return 1;
		}

		// Method to get a count of Contractor
		public int GetContractorCount()
		{
			return DomChildCount(NodeType.Element, "", "Contractor");
		}

		// Method to check existence of Contractor
		public bool HasContractor()
		{
			return HasDomChild(NodeType.Element, "", "Contractor");
		}

		// Method to get content of Contractor at given index
		public ContactType GetContractorAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
		}

		// Method to get content of Contractor
		public ContactType GetContractor()
		{
			return GetContractorAt(0);
		}


		// Method to remove Contractor at given index
		public void RemoveContractorAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
		}

		// Method to remove Contractor
		public void RemoveContractor()
		{
			while (HasContractor())
				RemoveContractorAt(0);
		}

		// Method to add Contractor
		public void AddContractor(ContactType newValue)
		{
			AppendDomElement("", "Contractor", newValue);
		}
		// Method to insert Contractor at given index
		public void InsertContractorAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Contractor", index, newValue);
		}

		// Method to replace Contractor at given index
		public void ReplaceContractorAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Contractor", index, newValue);
		}
		// Works accessor methods
		// Method to get minimum occurrence of Works
		public int GetWorksMinCount()
		{
			// Works is required exactly once.
			return 1;
		}

		// Method to get maximum occurrence of Works
		public int GetWorksMaxCount()
		{
			return 1;
		}

		// Method to get a count of Works
		public int GetWorksCount()
		{
			return DomChildCount(NodeType.Element, "", "Works");
		}

		// Method to check existence of Works
		public bool HasWorks()
		{
			return HasDomChild(NodeType.Element, "", "Works");
		}

		// Method to get content of Works at given index
		public ContactType GetWorksAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
		}

		// Method to get content of Works
		public ContactType GetWorks()
		{
			return GetWorksAt(0);
		}


		// Method to remove Works at given index
		public void RemoveWorksAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Works", index);
		}

		// Method to remove Works
		public void RemoveWorks()
		{
			// Removing Works leaves the document below its required minimum of 1 until a new one
			// is added.
			while (HasWorks())
				RemoveWorksAt(0);
		}

		// Method to add Works
		public void AddWorks(ContactType newValue)
		{
			AppendDomElement("", "Works", newValue);
		}
		// Method to insert Works at given index
		public void InsertWorksAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Works", index, newValue);
		}

		// Method to replace Works at given index
		public void ReplaceWorksAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Works", index, newValue);
		}
		// ContractDated accessor methods
		// Method to get minimum occurrence of ContractDated
		public int GetContractDatedMinCount()
		{
			// ContractDated is required exactly once and is stored as text, not as a date type.
			return 1;
		}

		// Method to get maximum occurrence of ContractDated
		public int GetContractDatedMaxCount()
		{
			return 1;
		}

		// Method to get a count of ContractDated
		public int GetContractDatedCount()
		{
			return DomChildCount(NodeType.Element, "", "ContractDated");
		}

		// Method to check existence of ContractDated
		public bool HasContractDated()
		{
			return HasDomChild(NodeType.Element, "", "ContractDated");
		}

		// Method to get content of ContractDated at given index
		public SchemaString GetContractDatedAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
		}

		// Method to get content of ContractDated
		public SchemaString GetContractDated()
		{
			return GetContractDatedAt(0);
		}

		// Method to remove ContractDated at given index
		public void RemoveContractDatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
		}

		// Method to remove ContractDated
		public void RemoveContractDated()
		{
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}

		// Method to add ContractDated
		public void AddContractDated(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
		}
		// Method to insert ContractDated at given index
		public void InsertContractDatedAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}

		// Method to replace ContractDated at given index
		public void ReplaceContractDatedAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		// ContractReference accessor methods
		// Method to get minimum occurrence of ContractReference
		public int GetContractReferenceMinCount()
		{
			// ContractReference is required exactly once.
			return 1;
		}

		// Method to get maximum occurrence of ContractReference
		public int GetContractReferenceMaxCount()
		{
			return 1;
		}

		// Method to get a count of ContractReference
		public int GetContractReferenceCount()
		{
			return DomChildCount(NodeType.Element, "", "ContractReference");
		}

		// Method to check existence of ContractReference
		public bool HasContractReference()
		{
			return HasDomChild(NodeType.Element, "", "ContractReference");
		}

		// Method to get content of ContractReference at given index
		public SchemaString GetContractReferenceAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
		}

		// Method to get content of ContractReference
		public SchemaString GetContractReference()
		{
			return GetContractReferenceAt(0);
		}

		// Method to remove ContractReference at given index
		public void RemoveContractReferenceAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
		}

		// Method to remove ContractReference
		public void RemoveContractReference()
		{
			while (HasContractReference())
				RemoveContractReferenceAt(0);
		}

		// Method to add ContractReference
		public void AddContractReference(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
		}
		// Method to insert ContractReference at given index
		public void InsertContractReferenceAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}

		// Method to replace ContractReference at given index
		public void ReplaceContractReferenceAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		// DateCreated accessor methods
		// Method to get minimum occurrence of DateCreated
		public int GetDateCreatedMinCount()
		{
			// DateCreated is required exactly once and is kept as free text, the same as the other
			// dates.
			return 1;
		}

		// Method to get maximum occurrence of DateCreated
		public int GetDateCreatedMaxCount()
		{
			return 1;
		}

		// Method to get a count of DateCreated
		public int GetDateCreatedCount()
		{
			return DomChildCount(NodeType.Element, "", "DateCreated");
		}

		// Method to check existence of DateCreated
		public bool HasDateCreated()
		{
			return HasDomChild(NodeType.Element, "", "DateCreated");
		}

		// Method to get content of DateCreated at given index
		public SchemaString GetDateCreatedAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
		}

		// Method to get content of DateCreated
		public SchemaString GetDateCreated()
		{
			return GetDateCreatedAt(0);
		}


		// Method to remove DateCreated at given index
		public void RemoveDateCreatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
		}

		// Method to remove DateCreated
		public void RemoveDateCreated()
		{
			while (HasDateCreated())
				RemoveDateCreatedAt(0);
		}

		// Method to add DateCreated
		public void AddDateCreated(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
		}
		// Method to insert DateCreated at given index
		public void InsertDateCreatedAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}

		// Method to replace DateCreated at given index
		public void ReplaceDateCreatedAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		// DraftNumber accessor methods
		// Method to get minimum occurrence of DraftNumber
		public int GetDraftNumberMinCount()
		{
			// DraftNumber is optional, unlike IsIssued and IssueReason, which are required.
			return 0;
		}

		// Method to get maximum occurrence of DraftNumber
		public int GetDraftNumberMaxCount()
		{
			return 1;
		}

		// Method to get a count of DraftNumber
		public int GetDraftNumberCount()
		{
			return DomChildCount(NodeType.Element, "", "DraftNumber");
		}

		// Method to check existence of DraftNumber
		public bool HasDraftNumber()
		{
			return HasDomChild(NodeType.Element, "", "DraftNumber");
		}

		// Method to get content of DraftNumber at given index
		public SchemaLong GetDraftNumberAt(int index)
		{
			// DraftNumber is parsed as a SchemaLong.
			return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}

		// Method to get content of DraftNumber
		public SchemaLong GetDraftNumber()
		{
			return GetDraftNumberAt(0);
		}

		// Method to remove DraftNumber at given index
		public void RemoveDraftNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
		}

		// Method to remove DraftNumber
		public void RemoveDraftNumber()
		{
			while (HasDraftNumber())
				RemoveDraftNumberAt(0);
		}

		// Method to add DraftNumber
		public void AddDraftNumber(SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
		}
		// Method to insert DraftNumber at given index
		public void InsertDraftNumberAt(SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}

		// Method to replace DraftNumber at given index
		public void ReplaceDraftNumberAt(SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		// IsIssued accessor methods
		// Method to get minimum occurrence of IsIssued
		public int GetIsIssuedMinCount()
		{
			// IsIssued is required exactly once, so RemoveIsIssued should be followed by
			// AddIsIssued.
			return 1;
		}

		// Method to get maximum occurrence of IsIssued
		public int GetIsIssuedMaxCount()
		{
			return 1;
		}

		// Method to get a count of IsIssued
		public int GetIsIssuedCount()
		{
			return DomChildCount(NodeType.Element, "", "IsIssued");
		}

		// Method to check existence of IsIssued
		public bool HasIsIssued()
		{
			return HasDomChild(NodeType.Element, "", "IsIssued");
		}

		// Method to get content of IsIssued at given index
		public SchemaBoolean GetIsIssuedAt(int index)
		{
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}

		// Method to get content of IsIssued
		public SchemaBoolean GetIsIssued()
		{
			return GetIsIssuedAt(0);
		}


		// Method to remove IsIssued at given index
		public void RemoveIsIssuedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}

		// Method to remove IsIssued
		public void RemoveIsIssued()
		{
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}

		// Method to add IsIssued
		public void AddIsIssued(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
		}
		// Method to insert IsIssued at given index
		public void InsertIsIssuedAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}

		// Method to replace IsIssued at given index
		public void ReplaceIsIssuedAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		// IssueReason accessor methods
		// Method to get minimum occurrence of IssueReason
		public int GetIssueReasonMinCount()
		{
			// IssueReason is required exactly once.
			return 1;
		}

		// Method to get maximum occurrence of IssueReason
		public int GetIssueReasonMaxCount()
		{
			return 1;
		}

		// Method to get a count of IssueReason
		public int GetIssueReasonCount()
		{
			return DomChildCount(NodeType.Element, "", "IssueReason");
		}

		// Method to check existence of IssueReason
		public bool HasIssueReason()
		{
			return HasDomChild(NodeType.Element, "", "IssueReason");
		}

		// Method to get content of IssueReason at given index
		public SchemaString GetIssueReasonAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
		}

		// Method to get content of IssueReason
		public SchemaString GetIssueReason()
		{
			return GetIssueReasonAt(0);
		}

		// Method to remove IssueReason at given index
		public void RemoveIssueReasonAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
		}

		// Method to remove IssueReason
		public void RemoveIssueReason()
		{
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}

		// Method to add IssueReason
		public void AddIssueReason(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
		}
		// Method to insert IssueReason at given index
		public void InsertIssueReasonAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}

		// Method to replace IssueReason at given index
		public void ReplaceIssueReasonAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		// IsRIBACrestHidden accessor methods
		// Method to get minimum occurrence of IsRIBACrestHidden
		public int GetIsRIBACrestHiddenMinCount()
		{
			// IsRIBACrestHidden is optional. Code that reads it must decide what to do when it is
			// absent, because this class gives no default.
			return 0;
		}

		// Method to get maximum occurrence of IsRIBACrestHidden
		public int GetIsRIBACrestHiddenMaxCount()
		{
			return 1;
		}

		// Method to get a count of IsRIBACrestHidden
		public int GetIsRIBACrestHiddenCount()
		{
			return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		}

		// Method to check existence of IsRIBACrestHidden
		public bool HasIsRIBACrestHidden()
		{
			return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
		}

		// Method to get content of IsRIBACrestHidden at given index
		public SchemaBoolean GetIsRIBACrestHiddenAt(int index)
		{
			// The element text is parsed as a SchemaBoolean.
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
		}

		// Method to get content of IsRIBACrestHidden
		public SchemaBoolean GetIsRIBACrestHidden()
		{
			return GetIsRIBACrestHiddenAt(0);
		}

		// Method to remove IsRIBACrestHidden at given index
		public void RemoveIsRIBACrestHiddenAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
		}

		// Method to remove IsRIBACrestHidden
		public void RemoveIsRIBACrestHidden()
		{
			while (HasIsRIBACrestHidden())
				RemoveIsRIBACrestHiddenAt(0);
		}

		// Method to add IsRIBACrestHidden
		public void AddIsRIBACrestHidden(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString());
		}
		// Method to insert IsRIBACrestHidden at given index
		public void InsertIsRIBACrestHiddenAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}

		// Method to replace IsRIBACrestHidden at given index
		public void ReplaceIsRIBACrestHiddenAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}
		// IssuedFormLogoID accessor methods
		// Method to get minimum occurrence of IssuedFormLogoID
		public int GetIssuedFormLogoIDMinCount()
		{
			// IssuedFormLogoID is optional and is held as a string.
			return 0;
		}

		// Method to get maximum occurrence of IssuedFormLogoID
		public int GetIssuedFormLogoIDMaxCount()
		{
			return 1;
		}

		// Method to get a count of IssuedFormLogoID
		public int GetIssuedFormLogoIDCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		}

		// Method to check existence of IssuedFormLogoID
		public bool HasIssuedFormLogoID()
		{
			return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}

		// Method to get content of IssuedFormLogoID at given index
		public SchemaString GetIssuedFormLogoIDAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}

		// Method to get content of IssuedFormLogoID
		public SchemaString GetIssuedFormLogoID()
		{
			return GetIssuedFormLogoIDAt(0);
		}

		// Method to remove IssuedFormLogoID at given index
		public void RemoveIssuedFormLogoIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
		}

		// Method to remove IssuedFormLogoID
		public void RemoveIssuedFormLogoID()
		{
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt(0);
		}

		// Method to add IssuedFormLogoID
		public void AddIssuedFormLogoID(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
		}
		// Method to insert IssuedFormLogoID at given index
		public void InsertIssuedFormLogoIDAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}

		// Method to replace IssuedFormLogoID at given index
		public void ReplaceIssuedFormLogoIDAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		// PracticalComp accessor methods
		// Method to get minimum occurrence of PracticalComp
		public int GetPracticalCompMinCount()
		{
			// PracticalComp is required exactly once.
			return 1;
		}

		// Method to get maximum occurrence of PracticalComp
		public int GetPracticalCompMaxCount()
		{
			return 1;
		}

		// Method to get a count of PracticalComp
		public int GetPracticalCompCount()
		{
			return DomChildCount(NodeType.Element, "", "PracticalComp");
		}

		// Method to check existence of PracticalComp
		public bool HasPracticalComp()
		{
			return HasDomChild(NodeType.Element, "", "PracticalComp");
		}

		// Method to get content of PracticalComp at given index
		public PracCompType GetPracticalCompAt(int index)
		{
			return new PracCompType(GetDomChildAt(NodeType.Element, "", "PracticalComp", index));
		}

		// Method to get content of PracticalComp
		public PracCompType GetPracticalComp()
		{
			// Returns a live wrapper over the first PracticalComp, so edits made through it change
			// this document.
			return GetPracticalCompAt(0);
		}

		// Method to remove PracticalComp at given index
		public void RemovePracticalCompAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PracticalComp", index);
		}

		// Method to remove PracticalComp
		public void RemovePracticalComp()
		{
			// Clears every PracticalComp, leaving the document below its required minimum until
			// one is added again.
			while (HasPracticalComp())
				RemovePracticalCompAt(0);
		}

		// Method to add PracticalComp
		public void AddPracticalComp(PracCompType newValue)
		{
			// Appends the element without checking the maximum. Use ReplacePracticalCompAt(value,
			// 0) to change an existing one instead of adding a second.
			AppendDomElement("", "PracticalComp", newValue);
		}
		// Method to insert PracticalComp at given index
		public void InsertPracticalCompAt(PracCompType newValue, int index)
		{
			InsertDomElementAt("", "PracticalComp", index, newValue);
		}

		// Method to replace PracticalComp at given index
		public void ReplacePracticalCompAt(PracCompType newValue, int index)
		{
			ReplaceDomElementAt("", "PracticalComp", index, newValue);
		}
	}
};
