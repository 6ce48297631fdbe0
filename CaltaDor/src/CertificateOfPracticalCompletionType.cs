namespace CaltaDor
{
	/// <summary>
	/// Wraps one practical completion certificate node: every child is reached by its local name
	/// with an empty namespace, and each is read through a fresh wrapper on each call, so no values
	/// are cached here.
	/// </summary>
	public class CertificateOfPracticalCompletionType : Altova.Node
	{
		#region Constructors
	    public CertificateOfPracticalCompletionType()
		{
		}
		
		public CertificateOfPracticalCompletionType(System.Xml.XmlDocument doc) : base(doc)
		{
		}		

		public CertificateOfPracticalCompletionType(System.Xml.XmlNode node) : base(node)
		{
		}

		public CertificateOfPracticalCompletionType(Altova.Node node) : base(node)
		{
		}
		#endregion
		#region AdjustPrefix method
        /// <summary>
        /// Walks every known child in a fixed sequence and reapplies the prefix rule, then recurses
        /// into the complex children. It must be rerun after nodes are added or moved, or those
        /// nodes keep whatever prefix they were created with.
        /// </summary>
        public override void AdjustPrefix()
		{
			int childCount;
			
			// The count is taken once before the loop. InternalAdjustPrefix only renames prefixes
			// and removes nothing, so the indexes stay valid while the loop runs.
			childCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
				// The second argument is false here because IsConvertedForm is the one attribute
				// in the set; every element child below passes true.
				InternalAdjustPrefix(curNode, false);
			}

			childCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				// The prefix of the Form element itself is set first, then FormDescriptor adjusts
				// its own descendants. Skipping the second call would leave nested nodes on their
				// old prefix.
				InternalAdjustPrefix(curNode, true);
				(new FormDescriptor(curNode)).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
				// Simple-valued children such as IssueDate have no descendants to visit, so a
				// single prefix call covers them.
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "SeqNumber", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
				// IssuedBy, Employer, Contractor and Works are all wrapped as ContactType, so all
				// four share one shape for their descendants.
				InternalAdjustPrefix(curNode, true);
				(new ContactType(curNode)).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
				// IssuedTo may occur any number of times, so this loop can run more than once,
				// unlike the single-occurrence children.
				InternalAdjustPrefix(curNode, true);
				(new IssuedToType(curNode)).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
				InternalAdjustPrefix(curNode, true);
				(new ContactType(curNode)).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
				InternalAdjustPrefix(curNode, true);
				(new ContactType(curNode)).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				// Works is handled as a ContactType like the parties above; the same wrapper
				// applies in GetWorksAt and AddWorks.
				InternalAdjustPrefix(curNode, true);
				(new ContactType(curNode)).AdjustPrefix();
			}

			childCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "ContractReference", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "DateCreated", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "DraftNumber", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "IsIssued", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "IssueReason", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < childCount; i++)
			{
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
				InternalAdjustPrefix(curNode, true);
			}

			childCount = DomChildCount(NodeType.Element, "", "PracticalComp");
			for (int i = 0; i < childCount; i++)
			{				
				System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "PracticalComp", i);
				// PracticalComp carries the completion section. Its subtree is adjusted through
				// PracCompType after its own prefix is set.
				InternalAdjustPrefix(curNode, true);
				(new PracCompType(curNode)).AdjustPrefix();
			}

		}
		#endregion
		#region IsConvertedForm accessor methods
		// A method to return the minimum occurrence of the IsConvertedForm child node.
		// Minimum occurrence of IsConvertedForm is: 1.
		public int GetIsConvertedFormMinCount()
		{
			// These bounds are fixed constants for callers to check against. Add and Insert below
			// do not consult them, so nothing here stops a second IsConvertedForm being appended.
			return 1;
		}

		// A method to return the maximum occurrence of the IsConvertedForm child node.
		// Maximum occurrence of IsConvertedForm is: 1.
		public int GetIsConvertedFormMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available IsConvertedForm nodes.
		public int GetIsConvertedFormCount()
		{
			// An attribute count, so in practice this yields 0 or 1.
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		// A method to indicate if the "IsConvertedForm" child node exists.
		public bool HasIsConvertedForm()
		{
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}

		// A method to return IsConvertedForm node of the specified index.
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
		{
			// The index must fall within GetIsConvertedFormCount(); the raw text is passed to
			// SchemaBoolean unchanged.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));

		}

		// A method to return the first IsConvertedForm node.
		public Altova.Types.SchemaBoolean GetIsConvertedForm()
		{
			// This is always index 0, so at least one IsConvertedForm must exist; call
			// HasIsConvertedForm first when it may be absent.
			return GetIsConvertedFormAt(0);
		}

		// A method to delete IsConvertedForm node of the specified index
		public void RemoveIsConvertedFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		// A method to delete all IsConvertedForm nodes
		public void RemoveIsConvertedForm()
		{
			// Each pass always removes index 0 because removal shifts the rest down. A fixed loop
			// up to the original count would skip nodes or run past the end. When none exist, the
			// loop does nothing.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		// A method to add a new IsConvertedForm node.
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
		{
			// The value is stored as the text of newValue.ToString(); the typed value itself is
			// not kept.
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}

		// A method to insert a new IsConvertedForm node at the specified index.
		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			// The index counts only IsConvertedForm nodes, not the element's other children.
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());

		}

		// A method to replace the IsConvertedForm node at the specified index.
		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			// This replaces the text at an existing index, so the index must already exist; use
			// Add for a first value.
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		#endregion
		#region Form accessor methods
		// A method to return the minimum occurrence of the Form child node.
		// Minimum occurrence of Form is: 1.
		public int GetFormMinCount()
		{
			// Form is required exactly once (min 1, max 1), yet RemoveForm can still leave zero;
			// callers must restore it before the document is treated as complete.
			return 1;
		}

		// A method to return the maximum occurrence of the Form child node.
		// Maximum occurrence of Form is: 1.
		public int GetFormMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available Form nodes.
		public int GetFormCount()
		{
			return DomChildCount(NodeType.Element, "", "Form");
		}

		// A method to indicate if the "Form" child node exists.
		public bool HasForm()
		{
			return HasDomChild(NodeType.Element, "", "Form");
		}

		// A method to return Form node of the specified index.
		public FormDescriptor GetFormAt(int index)
		{
			// A new FormDescriptor is built over the live node on every call, so edits made
			// through it change this document directly.
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		// A method to return the first Form node.
		public FormDescriptor GetForm()
		{
			// Index 0 only, so Form must be present.
			return GetFormAt(0);
		}

		// A method to delete Form node of the specified index
		public void RemoveFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}

		// A method to delete all Form nodes
		public void RemoveForm()
		{
			// Removes from the front until none are left. Form has a minimum of 1, so calling this
			// breaks that rule until a new Form is added.
			while (HasForm())
				RemoveFormAt(0);
		}

		// A method to add a new Form node.
		public void AddForm(FormDescriptor newValue)
		{
			// This takes a whole wrapper rather than text. The node inside newValue is placed
			// under the name Form.
			AppendDomElement("", "Form", newValue);
		}

		// A method to insert a new Form node at the specified index.
		public void InsertFormAt(FormDescriptor newValue, int index)
		{
			// index counts Form siblings only; with a maximum of 1, a second Form exceeds the
			// bound and nothing here prevents it.
			InsertDomElementAt("", "Form", index, newValue);
		}

		// A method to replace the Form node at the specified index.
		public void ReplaceFormAt(FormDescriptor newValue, int index)
		{
			// Swaps out the entire Form subtree at index; the old node's descendants are not
			// merged in.
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		#endregion
		#region IssueDate accessor methods
		// A method to return the minimum occurrence of the IssueDate child node.
		// Minimum occurrence of IssueDate is: 0.
		public int GetIssueDateMinCount()
		{
			// IssueDate is optional (0 to 1), so check HasIssueDate before GetIssueDate.
			return 0;
		}

		// A method to return the maximum occurrence of the IssueDate child node.
		// Maximum occurrence of IssueDate is: 1.
		public int GetIssueDateMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available IssueDate nodes.
		public int GetIssueDateCount()
		{
			return DomChildCount(NodeType.Element, "", "IssueDate");
		}

		// A method to indicate if the "IssueDate" child node exists.
		public bool HasIssueDate()
		{
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}

		// A method to return IssueDate node of the specified index.
		public Altova.Types.SchemaString GetIssueDateAt(int index)
		{
			// The date is held as SchemaString, not as a date type, so no date format is parsed or
			// checked when reading.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));

		}

		// A method to return the first IssueDate node.
		public Altova.Types.SchemaString GetIssueDate()
		{
			// Index 0; fails to find a node when IssueDate is absent, which the minimum of 0
			// allows.
			return GetIssueDateAt(0);
		}

		// A method to delete IssueDate node of the specified index
		public void RemoveIssueDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}

		// A method to delete all IssueDate nodes
		public void RemoveIssueDate()
		{
			// Each pass removes index 0 for the same shifting reason as the other Remove loops;
			// this does nothing when no IssueDate exists.
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}

		// A method to add a new IssueDate node.
		public void AddIssueDate(Altova.Types.SchemaString newValue)
		{
			// Text from newValue.ToString() is written as is, with no date validation.
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}

		// A method to insert a new IssueDate node at the specified index.
		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());

		}

		// A method to replace the IssueDate node at the specified index.
		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		#endregion
		#region SeqNumber accessor methods
		// A method to return the minimum occurrence of the SeqNumber child node.
		// Minimum occurrence of SeqNumber is: 0.
		public int GetSeqNumberMinCount()
		{
			// SeqNumber is optional, from 0 to 1.
			return 0;
		}

		// A method to return the maximum occurrence of the SeqNumber child node.
		// Maximum occurrence of SeqNumber is: 1.
		public int GetSeqNumberMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available SeqNumber nodes.
		public int GetSeqNumberCount()
		{
			return DomChildCount(NodeType.Element, "", "SeqNumber");
		}

		// A method to indicate if the "SeqNumber" child node exists.
		public bool HasSeqNumber()
		{
			return HasDomChild(NodeType.Element, "", "SeqNumber");
		}

		// A method to return SeqNumber node of the specified index.
		public Altova.Types.SchemaLong GetSeqNumberAt(int index)
		{
			// The text is read as a SchemaLong, so a value outside 64-bit range or non-numeric
			// content surfaces as that type's behaviour, not here.
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));

		}

		// A method to return the first SeqNumber node.
		public Altova.Types.SchemaLong GetSeqNumber()
		{
			// Index 0; check HasSeqNumber first, because the minimum is 0.
			return GetSeqNumberAt(0);
		}

		// A method to delete SeqNumber node of the specified index
		public void RemoveSeqNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}

		// A method to delete all SeqNumber nodes
		public void RemoveSeqNumber()
		{
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}

		// A method to add a new SeqNumber node.
		public void AddSeqNumber(Altova.Types.SchemaLong newValue)
		{
			// The number is stored as its ToString text; for example, a SchemaLong of 12 is
			// written as the element content "12".
			AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}

		// A method to insert a new SeqNumber node at the specified index.
		public void InsertSeqNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());

		}

		// A method to replace the SeqNumber node at the specified index.
		public void ReplaceSeqNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		#endregion
		#region IssuedBy accessor methods
		// A method to return the minimum occurrence of the IssuedBy child node.
		// Minimum occurrence of IssuedBy is: 0.
		public int GetIssuedByMinCount()
		{
			// IssuedBy is optional, from 0 to 1.
			return 0;
		}

		// A method to return the maximum occurrence of the IssuedBy child node.
		// Maximum occurrence of IssuedBy is: 1.
		public int GetIssuedByMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available IssuedBy nodes.
		public int GetIssuedByCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedBy");
		}

		// A method to indicate if the "IssuedBy" child node exists.
		public bool HasIssuedBy()
		{
			return HasDomChild(NodeType.Element, "", "IssuedBy");
		}

		// A method to return IssuedBy node of the specified index.
		public ContactType GetIssuedByAt(int index)
		{
			// A live ContactType wrapper, so changes through it write back into this document.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}

		// A method to return the first IssuedBy node.
		public ContactType GetIssuedBy()
		{
			// Index 0; requires HasIssuedBy.
			return GetIssuedByAt(0);
		}

		// A method to delete IssuedBy node of the specified index
		public void RemoveIssuedByAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
		}

		// A method to delete all IssuedBy nodes
		public void RemoveIssuedBy()
		{
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}

		// A method to add a new IssuedBy node.
		public void AddIssuedBy(ContactType newValue)
		{
			// Appends the wrapped node as an IssuedBy element. A second call exceeds the maximum
			// of 1, and that is not checked here.
			AppendDomElement("", "IssuedBy", newValue);
		}

		// A method to insert a new IssuedBy node at the specified index.
		public void InsertIssuedByAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "IssuedBy", index, newValue);
		}

		// A method to replace the IssuedBy node at the specified index.
		public void ReplaceIssuedByAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}
		#endregion
		#region IssuedTo accessor methods
		// A method to return the minimum occurrence of the IssuedTo child node.
		// Minimum occurrence of IssuedTo is: 0.
		public int GetIssuedToMinCount()
		{
			// IssuedTo is the only repeatable child, from 0 to unbounded.
			return 0;
		}

		// A method to return the maximum occurrence of the IssuedTo child node.
		// Maximum occurrence of IssuedTo is: unbounded.
		public int GetIssuedToMaxCount()
		{
			// int.MaxValue stands for no upper limit, so a caller comparing count < max never hits
			// a cap.
			return int.MaxValue; // unbounded
		}
		
		// A method to return the number of available IssuedTo nodes.
		public int GetIssuedToCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedTo");
		}

		// A method to indicate if the "IssuedTo" child node exists.
		public bool HasIssuedTo()
		{
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}

		// A method to return IssuedTo node of the specified index.
		public IssuedToType GetIssuedToAt(int index)
		{
			// index ranges over 0 to GetIssuedToCount()-1; with three recipients, the valid
			// indexes are 0, 1 and 2.
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}

		// A method to return the first IssuedTo node.
		public IssuedToType GetIssuedTo()
		{
			// Returns only the first recipient; iterate with GetIssuedToAt to reach the others.
			return GetIssuedToAt(0);
		}

		// A method to delete IssuedTo node of the specified index
		public void RemoveIssuedToAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}

		// A method to delete all IssuedTo nodes
		public void RemoveIssuedTo()
		{
			// Clears every recipient; the removal index stays at 0 as the list shrinks, for
			// example 3→2→1→0.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		// A method to add a new IssuedTo node.
		public void AddIssuedTo(IssuedToType newValue)
		{
			// Appends after any existing recipients, so the order of addition is the order of the
			// list.
			AppendDomElement("", "IssuedTo", newValue);
		}

		// A method to insert a new IssuedTo node at the specified index.
		public void InsertIssuedToAt(IssuedToType newValue, int index)
		{
			// Inserting at index shifts that recipient and the ones after it up by one, which
			// changes what GetIssuedToAt returns for them.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		// A method to replace the IssuedTo node at the specified index.
		public void ReplaceIssuedToAt(IssuedToType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		#endregion
		#region Employer accessor methods
		// A method to return the minimum occurrence of the Employer child node.
		// Minimum occurrence of Employer is: 0.
		public int GetEmployerMinCount()
		{
			// Employer is optional, from 0 to 1.
			return 0;
		}

		// A method to return the maximum occurrence of the Employer child node.
		// Maximum occurrence of Employer is: 1.
		public int GetEmployerMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available Employer nodes.
		public int GetEmployerCount()
		{
			return DomChildCount(NodeType.Element, "", "Employer");
		}

		// A method to indicate if the "Employer" child node exists.
		public bool HasEmployer()
		{
			return HasDomChild(NodeType.Element, "", "Employer");
		}

		// A method to return Employer node of the specified index.
		public ContactType GetEmployerAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
		}

		// A method to return the first Employer node.
		public ContactType GetEmployer()
		{
			// Index 0; requires HasEmployer.
			return GetEmployerAt(0);
		}

		// A method to delete Employer node of the specified index
		public void RemoveEmployerAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Employer", index);
		}

		// A method to delete all Employer nodes
		public void RemoveEmployer()
		{
			while (HasEmployer())
				RemoveEmployerAt(0);
		}

		// A method to add a new Employer node.
		public void AddEmployer(ContactType newValue)
		{
			// No check against the maximum of 1.
			AppendDomElement("", "Employer", newValue);
		}

		// A method to insert a new Employer node at the specified index.
		public void InsertEmployerAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Employer", index, newValue);
		}

		// A method to replace the Employer node at the specified index.
		public void ReplaceEmployerAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Employer", index, newValue);
		}
		#endregion
		#region Contractor accessor methods
		// A method to return the minimum occurrence of the Contractor child node.
		// Minimum occurrence of Contractor is: 0.
		public int GetContractorMinCount()
		{
			// Contractor is optional, from 0 to 1.
			return 0;
		}

		// A method to return the maximum occurrence of the Contractor child node.
		// Maximum occurrence of Contractor is: 1.
		public int GetContractorMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available Contractor nodes.
		public int GetContractorCount()
		{
			return DomChildCount(NodeType.Element, "", "Contractor");
		}

		// A method to indicate if the "Contractor" child node exists.
		public bool HasContractor()
		{
			return HasDomChild(NodeType.Element, "", "Contractor");
		}

		// A method to return Contractor node of the specified index.
		public ContactType GetContractorAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
		}

		// A method to return the first Contractor node.
		public ContactType GetContractor()
		{
			// Index 0; requires HasContractor.
			return GetContractorAt(0);
		}

		// A method to delete Contractor node of the specified index
		public void RemoveContractorAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
		}

		// A method to delete all Contractor nodes
		public void RemoveContractor()
		{
			while (HasContractor())
				RemoveContractorAt(0);
		}

		// A method to add a new Contractor node.
		public void AddContractor(ContactType newValue)
		{
			// No check against the maximum of 1.
			AppendDomElement("", "Contractor", newValue);
		}

		// A method to insert a new Contractor node at the specified index.
		public void InsertContractorAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Contractor", index, newValue);
		}

		// A method to replace the Contractor node at the specified index.
		public void ReplaceContractorAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Contractor", index, newValue);
		}
		#endregion
		#region Works accessor methods
		// A method to return the minimum occurrence of the Works child node.
		// Minimum occurrence of Works is: 1.
		public int GetWorksMinCount()
		{
			// Works is required exactly once.
			return 1;
		}

		// A method to return the maximum occurrence of the Works child node.
		// Maximum occurrence of Works is: 1.
		public int GetWorksMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available Works nodes.
		public int GetWorksCount()
		{
			return DomChildCount(NodeType.Element, "", "Works");
		}

		// A method to indicate if the "Works" child node exists.
		public bool HasWorks()
		{
			return HasDomChild(NodeType.Element, "", "Works");
		}

		// A method to return Works node of the specified index.
		public ContactType GetWorksAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
		}

		// A method to return the first Works node.
		public ContactType GetWorks()
		{
			// Index 0; Works is required, but a document that lacks it still fails here.
			return GetWorksAt(0);
		}

		// A method to delete Works node of the specified index
		public void RemoveWorksAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Works", index);
		}

		// A method to delete all Works nodes
		public void RemoveWorks()
		{
			// Removing Works leaves the record below its minimum of 1 until one is added back.
			while (HasWorks())
				RemoveWorksAt(0);
		}

		// A method to add a new Works node.
		public void AddWorks(ContactType newValue)
		{
			AppendDomElement("", "Works", newValue);
		}

		// A method to insert a new Works node at the specified index.
		public void InsertWorksAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Works", index, newValue);
		}

		// A method to replace the Works node at the specified index.
		public void ReplaceWorksAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Works", index, newValue);
		}
		#endregion
		#region ContractDated accessor methods
		// A method to return the minimum occurrence of the ContractDated child node.
		// Minimum occurrence of ContractDated is: 1.
		public int GetContractDatedMinCount()
		{
			// ContractDated is required exactly once.
			return 1;
		}

		// A method to return the maximum occurrence of the ContractDated child node.
		// Maximum occurrence of ContractDated is: 1.
		public int GetContractDatedMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available ContractDated nodes.
		public int GetContractDatedCount()
		{
			return DomChildCount(NodeType.Element, "", "ContractDated");
		}

		// A method to indicate if the "ContractDated" child node exists.
		public bool HasContractDated()
		{
			return HasDomChild(NodeType.Element, "", "ContractDated");
		}

		// A method to return ContractDated node of the specified index.
		public Altova.Types.SchemaString GetContractDatedAt(int index)
		{
			// Held as plain SchemaString text, not a parsed date.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));

		}

		// A method to return the first ContractDated node.
		public Altova.Types.SchemaString GetContractDated()
		{
			return GetContractDatedAt(0);
		}

		// A method to delete ContractDated node of the specified index
		public void RemoveContractDatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
		}

		// A method to delete all ContractDated nodes
		public void RemoveContractDated()
		{
			// Leaves the required ContractDated missing until it is re-added.
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}

		// A method to add a new ContractDated node.
		public void AddContractDated(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
		}

		// A method to insert a new ContractDated node at the specified index.
		public void InsertContractDatedAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());

		}

		// A method to replace the ContractDated node at the specified index.
		public void ReplaceContractDatedAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		#endregion
		#region ContractReference accessor methods
		// A method to return the minimum occurrence of the ContractReference child node.
		// Minimum occurrence of ContractReference is: 1.
		public int GetContractReferenceMinCount()
		{
			// ContractReference is required exactly once.
			return 1;
		}

		// A method to return the maximum occurrence of the ContractReference child node.
		// Maximum occurrence of ContractReference is: 1.
		public int GetContractReferenceMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available ContractReference nodes.
		public int GetContractReferenceCount()
		{
			return DomChildCount(NodeType.Element, "", "ContractReference");
		}

		// A method to indicate if the "ContractReference" child node exists.
		public bool HasContractReference()
		{
			return HasDomChild(NodeType.Element, "", "ContractReference");
		}

		// A method to return ContractReference node of the specified index.
		public Altova.Types.SchemaString GetContractReferenceAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));

		}

		// A method to return the first ContractReference node.
		public Altova.Types.SchemaString GetContractReference()
		{
			// Index 0; must be present.
			return GetContractReferenceAt(0);
		}

		// A method to delete ContractReference node of the specified index
		public void RemoveContractReferenceAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
		}

		// A method to delete all ContractReference nodes
		public void RemoveContractReference()
		{
			while (HasContractReference())
				RemoveContractReferenceAt(0);
		}

		// A method to add a new ContractReference node.
		public void AddContractReference(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
		}

		// A method to insert a new ContractReference node at the specified index.
		public void InsertContractReferenceAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());

		}

		// A method to replace the ContractReference node at the specified index.
		public void ReplaceContractReferenceAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		#endregion
		#region DateCreated accessor methods
		// A method to return the minimum occurrence of the DateCreated child node.
		// Minimum occurrence of DateCreated is: 1.
		public int GetDateCreatedMinCount()
		{
			// DateCreated is required exactly once.
			return 1;
		}

		// A method to return the maximum occurrence of the DateCreated child node.
		// Maximum occurrence of DateCreated is: 1.
		public int GetDateCreatedMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available DateCreated nodes.
		public int GetDateCreatedCount()
		{
			return DomChildCount(NodeType.Element, "", "DateCreated");
		}

		// A method to indicate if the "DateCreated" child node exists.
		public bool HasDateCreated()
		{
			return HasDomChild(NodeType.Element, "", "DateCreated");
		}

		// A method to return DateCreated node of the specified index.
		public Altova.Types.SchemaString GetDateCreatedAt(int index)
		{
			// Text only; no date parsing is done here.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));

		}

		// A method to return the first DateCreated node.
		public Altova.Types.SchemaString GetDateCreated()
		{
			return GetDateCreatedAt(0);
		}

		// A method to delete DateCreated node of the specified index
		public void RemoveDateCreatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
		}

		// A method to delete all DateCreated nodes
		public void RemoveDateCreated()
		{
			while (HasDateCreated())
				RemoveDateCreatedAt(0);
		}

		// A method to add a new DateCreated node.
		public void AddDateCreated(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
		}

		// A method to insert a new DateCreated node at the specified index.
		public void InsertDateCreatedAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());

		}

		// A method to replace the DateCreated node at the specified index.
		public void ReplaceDateCreatedAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		#endregion
		#region DraftNumber accessor methods
		// A method to return the minimum occurrence of the DraftNumber child node.
		// Minimum occurrence of DraftNumber is: 0.
		public int GetDraftNumberMinCount()
		{
			// DraftNumber is optional, from 0 to 1.
			return 0;
		}

		// A method to return the maximum occurrence of the DraftNumber child node.
		// Maximum occurrence of DraftNumber is: 1.
		public int GetDraftNumberMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available DraftNumber nodes.
		public int GetDraftNumberCount()
		{
			return DomChildCount(NodeType.Element, "", "DraftNumber");
		}

		// A method to indicate if the "DraftNumber" child node exists.
		public bool HasDraftNumber()
		{
			return HasDomChild(NodeType.Element, "", "DraftNumber");
		}

		// A method to return DraftNumber node of the specified index.
		public Altova.Types.SchemaLong GetDraftNumberAt(int index)
		{
			// Read as SchemaLong, so the content must be numeric text.
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));

		}

		// A method to return the first DraftNumber node.
		public Altova.Types.SchemaLong GetDraftNumber()
		{
			// Index 0; requires HasDraftNumber.
			return GetDraftNumberAt(0);
		}

		// A method to delete DraftNumber node of the specified index
		public void RemoveDraftNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
		}

		// A method to delete all DraftNumber nodes
		public void RemoveDraftNumber()
		{
			while (HasDraftNumber())
				RemoveDraftNumberAt(0);
		}

		// A method to add a new DraftNumber node.
		public void AddDraftNumber(Altova.Types.SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
		}

		// A method to insert a new DraftNumber node at the specified index.
		public void InsertDraftNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());

		}

		// A method to replace the DraftNumber node at the specified index.
		public void ReplaceDraftNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		#endregion
		#region IsIssued accessor methods
		// A method to return the minimum occurrence of the IsIssued child node.
		// Minimum occurrence of IsIssued is: 1.
		public int GetIsIssuedMinCount()
		{
			// IsIssued is required exactly once; unlike IsConvertedForm it is an element, not an
			// attribute.
			return 1;
		}

		// A method to return the maximum occurrence of the IsIssued child node.
		// Maximum occurrence of IsIssued is: 1.
		public int GetIsIssuedMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available IsIssued nodes.
		public int GetIsIssuedCount()
		{
			return DomChildCount(NodeType.Element, "", "IsIssued");
		}

		// A method to indicate if the "IsIssued" child node exists.
		public bool HasIsIssued()
		{
			return HasDomChild(NodeType.Element, "", "IsIssued");
		}

		// A method to return IsIssued node of the specified index.
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
		{
			// The element text is passed to SchemaBoolean unchanged.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));

		}

		// A method to return the first IsIssued node.
		public Altova.Types.SchemaBoolean GetIsIssued()
		{
			return GetIsIssuedAt(0);
		}

		// A method to delete IsIssued node of the specified index
		public void RemoveIsIssuedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}

		// A method to delete all IsIssued nodes
		public void RemoveIsIssued()
		{
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}

		// A method to add a new IsIssued node.
		public void AddIsIssued(Altova.Types.SchemaBoolean newValue)
		{
			// Stored as the text of the boolean value.
			AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
		}

		// A method to insert a new IsIssued node at the specified index.
		public void InsertIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());

		}

		// A method to replace the IsIssued node at the specified index.
		public void ReplaceIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		#endregion
		#region IssueReason accessor methods
		// A method to return the minimum occurrence of the IssueReason child node.
		// Minimum occurrence of IssueReason is: 1.
		public int GetIssueReasonMinCount()
		{
			// IssueReason is required exactly once.
			return 1;
		}

		// A method to return the maximum occurrence of the IssueReason child node.
		// Maximum occurrence of IssueReason is: 1.
		public int GetIssueReasonMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available IssueReason nodes.
		public int GetIssueReasonCount()
		{
			return DomChildCount(NodeType.Element, "", "IssueReason");
		}

		// A method to indicate if the "IssueReason" child node exists.
		public bool HasIssueReason()
		{
			return HasDomChild(NodeType.Element, "", "IssueReason");
		}

		// A method to return IssueReason node of the specified index.
		public Altova.Types.SchemaString GetIssueReasonAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));

		}

		// A method to return the first IssueReason node.
		public Altova.Types.SchemaString GetIssueReason()
		{
			// Index 0; must be present.
			return GetIssueReasonAt(0);
		}

		// A method to delete IssueReason node of the specified index
		public void RemoveIssueReasonAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
		}

		// A method to delete all IssueReason nodes
		public void RemoveIssueReason()
		{
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}

		// A method to add a new IssueReason node.
		public void AddIssueReason(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
		}

		// A method to insert a new IssueReason node at the specified index.
		public void InsertIssueReasonAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());

		}

		// A method to replace the IssueReason node at the specified index.
		public void ReplaceIssueReasonAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		#endregion
		#region IsRIBACrestHidden accessor methods
		// A method to return the minimum occurrence of the IsRIBACrestHidden child node.
		// Minimum occurrence of IsRIBACrestHidden is: 0.
		public int GetIsRIBACrestHiddenMinCount()
		{
			// IsRIBACrestHidden is optional, from 0 to 1. When it is absent, this class supplies
			// no default, so callers must decide what a missing flag means.
			return 0;
		}

		// A method to return the maximum occurrence of the IsRIBACrestHidden child node.
		// Maximum occurrence of IsRIBACrestHidden is: 1.
		public int GetIsRIBACrestHiddenMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available IsRIBACrestHidden nodes.
		public int GetIsRIBACrestHiddenCount()
		{
			return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		}

		// A method to indicate if the "IsRIBACrestHidden" child node exists.
		public bool HasIsRIBACrestHidden()
		{
			return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
		}

		// A method to return IsRIBACrestHidden node of the specified index.
		public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));

		}

		// A method to return the first IsRIBACrestHidden node.
		public Altova.Types.SchemaBoolean GetIsRIBACrestHidden()
		{
			// Index 0; check HasIsRIBACrestHidden first.
			return GetIsRIBACrestHiddenAt(0);
		}

		// A method to delete IsRIBACrestHidden node of the specified index
		public void RemoveIsRIBACrestHiddenAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
		}

		// A method to delete all IsRIBACrestHidden nodes
		public void RemoveIsRIBACrestHidden()
		{
			while (HasIsRIBACrestHidden())
				RemoveIsRIBACrestHiddenAt(0);
		}

		// A method to add a new IsRIBACrestHidden node.
		public void AddIsRIBACrestHidden(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString());
		}

		// A method to insert a new IsRIBACrestHidden node at the specified index.
		public void InsertIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());

		}

		// A method to replace the IsRIBACrestHidden node at the specified index.
		public void ReplaceIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}
		#endregion
		#region IssuedFormLogoID accessor methods
		// A method to return the minimum occurrence of the IssuedFormLogoID child node.
		// Minimum occurrence of IssuedFormLogoID is: 0.
		public int GetIssuedFormLogoIDMinCount()
		{
			// IssuedFormLogoID is optional, from 0 to 1, and is held as a string identifier.
			return 0;
		}

		// A method to return the maximum occurrence of the IssuedFormLogoID child node.
		// Maximum occurrence of IssuedFormLogoID is: 1.
		public int GetIssuedFormLogoIDMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available IssuedFormLogoID nodes.
		public int GetIssuedFormLogoIDCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		}

		// A method to indicate if the "IssuedFormLogoID" child node exists.
		public bool HasIssuedFormLogoID()
		{
			return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}

		// A method to return IssuedFormLogoID node of the specified index.
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));

		}

		// A method to return the first IssuedFormLogoID node.
		public Altova.Types.SchemaString GetIssuedFormLogoID()
		{
			// Index 0; requires HasIssuedFormLogoID.
			return GetIssuedFormLogoIDAt(0);
		}

		// A method to delete IssuedFormLogoID node of the specified index
		public void RemoveIssuedFormLogoIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
		}

		// A method to delete all IssuedFormLogoID nodes
		public void RemoveIssuedFormLogoID()
		{
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt(0);
		}

		// A method to add a new IssuedFormLogoID node.
		public void AddIssuedFormLogoID(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
		}

		// A method to insert a new IssuedFormLogoID node at the specified index.
		public void InsertIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());

		}

		// A method to replace the IssuedFormLogoID node at the specified index.
		public void ReplaceIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		#endregion
		#region PracticalComp accessor methods
		// A method to return the minimum occurrence of the PracticalComp child node.
		// Minimum occurrence of PracticalComp is: 1.
		public int GetPracticalCompMinCount()
		{
			// PracticalComp is required exactly once.
			return 1;
		}

		// A method to return the maximum occurrence of the PracticalComp child node.
		// Maximum occurrence of PracticalComp is: 1.
		public int GetPracticalCompMaxCount()
		{
			return 1;
		}
		
		// A method to return the number of available PracticalComp nodes.
		public int GetPracticalCompCount()
		{
			return DomChildCount(NodeType.Element, "", "PracticalComp");
		}

		// A method to indicate if the "PracticalComp" child node exists.
		public bool HasPracticalComp()
		{
			return HasDomChild(NodeType.Element, "", "PracticalComp");
		}

		// A method to return PracticalComp node of the specified index.
		public PracCompType GetPracticalCompAt(int index)
		{
			// A live PracCompType over the node, so edits go straight into this document.
			return new PracCompType(GetDomChildAt(NodeType.Element, "", "PracticalComp", index));
		}

		// A method to return the first PracticalComp node.
		public PracCompType GetPracticalComp()
		{
			// Index 0; must be present.
			return GetPracticalCompAt(0);
		}

		// A method to delete PracticalComp node of the specified index
		public void RemovePracticalCompAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PracticalComp", index);
		}

		// A method to delete all PracticalComp nodes
		public void RemovePracticalComp()
		{
			// Leaves the required completion section missing until one is re-added.
			while (HasPracticalComp())
				RemovePracticalCompAt(0);
		}

		// A method to add a new PracticalComp node.
		public void AddPracticalComp(PracCompType newValue)
		{
			// The whole PracCompType node is appended. Run AdjustPrefix afterwards so its subtree
			// follows the prefix rule.
			AppendDomElement("", "PracticalComp", newValue);
		}

		// A method to insert a new PracticalComp node at the specified index.
		public void InsertPracticalCompAt(PracCompType newValue, int index)
		{
			InsertDomElementAt("", "PracticalComp", index, newValue);
		}

		// A method to replace the PracticalComp node at the specified index.
		public void ReplacePracticalCompAt(PracCompType newValue, int index)
		{
			ReplaceDomElementAt("", "PracticalComp", index, newValue);
		}
		#endregion
	}
}
