/*
 * Presents one XML element of a partial-possession record as typed accessors over the live DOM,
 * with one attribute (IsConvertedForm) and eighteen child elements, all in the empty namespace.
 * The class has no fields, so every call reads or edits the underlying nodes through the
 * Altova.Node base helpers. Plain members (strings, longs, booleans) are read by parsing node text
 * into Schema value types and written through their ToString text. Structured members (Form,
 * IssuedBy, IssuedTo, Employer, Contractor, Works) are returned as wrapper objects built around
 * the child node. AdjustPrefix walks the same members and recurses into the structured ones. The
 * Min/MaxCount methods report cardinalities as constants that the accessors themselves never
 * check.
 */
namespace CaltaDor
{
	
	/// <summary>
	/// Holds no state of its own: everything it reports comes from the DOM node supplied to a
	/// constructor, so creating or discarding a wrapper does not change the document.
	/// </summary>
	public class PartialPossessionByEmployerType : Altova.Node
	{
		#region Forward constructors
	
		/// <summary>
		/// Each constructor only forwards to the matching base constructor and adds no setup of its
		/// own, so any change to how a wrapper binds to its node belongs in the base.
		/// </summary>
		public PartialPossessionByEmployerType() : base() 
		{ 
		}
		
		/// <summary>
		/// The document is passed straight to the base; which node inside it the accessors below
		/// work on is decided there.
		/// </summary>
		public PartialPossessionByEmployerType(System.Xml.XmlDocument doc) : base(doc) 
		{ 
		}
	
		/// <summary>
		/// AdjustPrefix and the accessors build the nested wrapper types (FormDescriptor,
		/// ContactType, IssuedToType) from an XmlNode in the same way this overload is used.
		/// </summary>
		public PartialPossessionByEmployerType(System.Xml.XmlNode node) : base(node) 
		{ 
		}
	
		/// <summary>
		/// Lets a caller view the node held by an existing wrapper as this type; what is taken from
		/// the other wrapper is decided by the base constructor.
		/// </summary>
		public PartialPossessionByEmployerType(Altova.Node node) : base(node) 
		{ 
		}
		
		#endregion // Forward constructors
	
		/// <summary>
		/// Visits every occurrence of each member in a fixed order: the attribute first, then the
		/// elements in the same order as the accessor regions below. For each node it asks the base
		/// to adjust the prefix. Structured members are then wrapped and adjusted recursively, so
		/// the whole subtree is covered. A member added to this class without a matching block here
		/// would have its nodes skipped.
		/// </summary>
		public override void AdjustPrefix()
		{
			{
				// Each block queries the count for its own name, so an absent optional member
				// gives a count of 0 and its loop body never runs.
				int count = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
					// False is passed only for the attribute. Every element block below passes
					// true, and that is the only way the two node kinds are treated differently
					// here.
					InternalAdjustPrefix(DOMNode, false);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "Form");
				for (int i = 0; i < count; i++)
				{
					// With a count of 1 the loop runs once for i = 0. Required single members such
					// as Form normally take exactly that path.
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
					InternalAdjustPrefix(DOMNode, true);
					// Form content has its own structure, so after this element's prefix is set, a
					// temporary FormDescriptor over the same node carries the adjustment into its
					// children. The wrapper is dropped once the call returns.
					FormDescriptor TempNode = new FormDescriptor(DOMNode);
					TempNode.AdjustPrefix();
				}
			}
			{
				// IssueDate and the other text-only members below have no nested structure, so
				// only the element's own prefix is adjusted and no wrapper is built.
				int count = DomChildCount(NodeType.Element, "", "IssueDate");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "SeqNumber");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SeqNumber", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "IssuedBy");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
					InternalAdjustPrefix(DOMNode, true);
					// IssuedBy, Employer, Contractor and Works all hold ContactType content, so
					// each recurses through that same wrapper type.
					ContactType TempNode = new ContactType(DOMNode);
					TempNode.AdjustPrefix();
				}
			}
			{
				// IssuedTo is the only member allowed to repeat. With two IssuedTo children the
				// loop runs for i = 0 and i = 1 and recurses into each one as IssuedToType.
				int count = DomChildCount(NodeType.Element, "", "IssuedTo");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
					InternalAdjustPrefix(DOMNode, true);
					IssuedToType TempNode = new IssuedToType(DOMNode);
					TempNode.AdjustPrefix();
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "Employer");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
					InternalAdjustPrefix(DOMNode, true);
					ContactType TempNode = new ContactType(DOMNode);
					TempNode.AdjustPrefix();
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "Contractor");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
					InternalAdjustPrefix(DOMNode, true);
					ContactType TempNode = new ContactType(DOMNode);
					TempNode.AdjustPrefix();
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "Works");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Works", i);
					InternalAdjustPrefix(DOMNode, true);
					// Works is adjusted as ContactType content, just like the contact members
					// before it, even though its accessors use the same type for a different
					// element name.
					ContactType TempNode = new ContactType(DOMNode);
					TempNode.AdjustPrefix();
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "ContractDated");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "ContractReference");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractReference", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "DateCreated");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DateCreated", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "DraftNumber");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DraftNumber", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "IsIssued");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsIssued", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "IssueReason");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueReason", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				// Boolean-valued elements such as IsRIBACrestHidden are handled exactly like the
				// text members; their value type plays no part in prefix adjustment.
				int count = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "PartOfWorks");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "PartOfWorks", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
			{
				// PossessionDate is the last member visited. Block order only decides the order in
				// which nodes are adjusted, not which nodes are reached.
				int count = DomChildCount(NodeType.Element, "", "PossessionDate");
				for (int i = 0; i < count; i++)
				{
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "PossessionDate", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
		}
		
		#region IsConvertedForm accessor methods
	
		/// <summary>
		/// Bounds are fixed constants here. No add, insert or replace method in this class compares
		/// against them, so a caller that must keep the element within these limits checks the
		/// count before adding.
		/// </summary>
		public int GetIsConvertedFormMinCount() 
		{
			return 1;
		}

		public int GetIsConvertedFormMaxCount() 
		{
			return 1;
		}

		/// <summary>
		/// Counts attributes named IsConvertedForm in the empty namespace. Given the 1..1 bounds
		/// above, a conforming element yields exactly 1.
		/// </summary>
		public int GetIsConvertedFormCount() 
		{
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		/// <summary>
		/// Cheaper to read than comparing the count with zero, and it is the test that the Remove
		/// loop below repeats after each deletion.
		/// </summary>
		public bool HasIsConvertedForm() 
		{
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}
	
		/// <summary>
		/// The attribute text is fetched from the DOM on every call and parsed by the SchemaBoolean
		/// constructor. Nothing is cached, so a Replace made earlier is seen by the next read.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		/// <summary>
		/// Reads index 0 only and does not consult HasIsConvertedForm first, so callers unsure
		/// whether the attribute exists should test that before calling.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedForm()
		{
			return GetIsConvertedFormAt(0);
		}

		/// <summary>
		/// Index counts only IsConvertedForm matches, not other attributes or elements of this
		/// node.
		/// </summary>
		public void RemoveIsConvertedFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		/// <summary>
		/// Removes every match, not just one. Each pass deletes index 0 of what remains until
		/// HasIsConvertedForm turns false, so zero matches mean the body never runs.
		/// </summary>
		public void RemoveIsConvertedForm()
		{
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		/// <summary>
		/// Stores the value as its ToString text; that text is exactly what GetIsConvertedFormAt
		/// later hands back to the SchemaBoolean constructor.
		/// </summary>
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}

		/// <summary>
		/// Insert puts the new value at the given position among existing matches, while Replace
		/// below overwrites the value already there; both pass the value as text.
		/// </summary>
		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		#endregion // IsConvertedForm accessor methods

		#region Form accessor methods
	
		/// <summary>
		/// Form is required and single (1..1), like Works, ContractDated, ContractReference,
		/// DateCreated, IsIssued, IssueReason, PartOfWorks and PossessionDate.
		/// </summary>
		public int GetFormMinCount() 
		{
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
	
		/// <summary>
		/// Builds a fresh FormDescriptor around the child found at index on every call, so two
		/// calls return two separate wrapper objects rather than one shared instance.
		/// </summary>
		public FormDescriptor GetFormAt(int index)
		{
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

		/// <summary>
		/// Structured members are attached through AppendDomElement with the wrapper itself,
		/// instead of AppendDomChild with text. How the wrapper's node ends up in the tree is
		/// decided by the base.
		/// </summary>
		public void AddForm(FormDescriptor newValue)
		{
			AppendDomElement("", "Form", newValue);
		}

		/// <summary>
		/// Uses the element-level insert, matching AddForm, so the wrapper rather than a string is
		/// what gets placed at index.
		/// </summary>
		public void InsertFormAt(FormDescriptor newValue, int index)
		{
			InsertDomElementAt("", "Form", index, newValue);
		}

		/// <summary>
		/// Replaces the Form at index with the supplied wrapper's content through the base element
		/// helper. Index 0 is the only position a conforming document has.
		/// </summary>
		public void ReplaceFormAt(FormDescriptor newValue, int index)
		{
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		#endregion // Form accessor methods

		#region IssueDate accessor methods
	
		/// <summary>
		/// IssueDate is optional (0..1), unlike Form, so HasIssueDate should be checked before
		/// GetIssueDate is relied on.
		/// </summary>
		public int GetIssueDateMinCount() 
		{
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
	
		/// <summary>
		/// The value is read and written as SchemaString, so no date format is checked here; the
		/// same holds for ContractDated, DateCreated and PossessionDate.
		/// </summary>
		public Altova.Types.SchemaString GetIssueDateAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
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
		#endregion // IssueDate accessor methods

		#region SeqNumber accessor methods
	
		/// <summary>
		/// SeqNumber is optional and single, and it is one of only two long-valued members, the
		/// other being DraftNumber.
		/// </summary>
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
	
		/// <summary>
		/// The element text is parsed by the SchemaLong constructor on each read, so text that
		/// constructor cannot parse fails here at read time, not when it was written.
		/// </summary>
		public Altova.Types.SchemaLong GetSeqNumberAt(int index)
		{
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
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

		/// <summary>
		/// Writes the long through ToString. A later GetSeqNumberAt parses that same text back, so
		/// the two must stay in step if the value type is changed.
		/// </summary>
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
		#endregion // SeqNumber accessor methods

		#region IssuedBy accessor methods
	
		/// <summary>
		/// IssuedBy is an optional single contact, returned through ContactType just like Employer,
		/// Contractor and Works.
		/// </summary>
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
	
		/// <summary>
		/// Returns a ContactType wrapper around the IssuedBy child at index; edits made through
		/// that wrapper act on that child node.
		/// </summary>
		public ContactType GetIssuedByAt(int index)
		{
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

		/// <summary>
		/// Appends after any existing IssuedBy. Since the bound is 1, callers usually remove the
		/// old one first or use ReplaceIssuedByAt with index 0.
		/// </summary>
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
		#endregion // IssuedBy accessor methods

		#region IssuedTo accessor methods
	
		public int GetIssuedToMinCount() 
		{
			return 0;
		}

		/// <summary>
		/// int.MaxValue stands for no fixed upper limit. IssuedTo is the only member in this class
		/// whose maximum is above 1.
		/// </summary>
		public int GetIssuedToMaxCount() 
		{
			return int.MaxValue;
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
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}

		/// <summary>
		/// Returns only the first IssuedTo. To visit all of them, loop GetIssuedToAt from 0 to
		/// GetIssuedToCount() - 1.
		/// </summary>
		public IssuedToType GetIssuedTo()
		{
			return GetIssuedToAt(0);
		}

		public void RemoveIssuedToAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}

		/// <summary>
		/// With three IssuedTo children this runs three passes, each removing the current index 0,
		/// and leaves none.
		/// </summary>
		public void RemoveIssuedTo()
		{
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		/// <summary>
		/// New recipients go after the existing ones; InsertIssuedToAt places one at an earlier
		/// position, for example index 0 to make it the one GetIssuedTo returns.
		/// </summary>
		public void AddIssuedTo(IssuedToType newValue)
		{
			AppendDomElement("", "IssuedTo", newValue);
		}

		public void InsertIssuedToAt(IssuedToType newValue, int index)
		{
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		/// <summary>
		/// Overwrites one recipient and leaves the others and their order untouched.
		/// </summary>
		public void ReplaceIssuedToAt(IssuedToType newValue, int index)
		{
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		#endregion // IssuedTo accessor methods

		#region Employer accessor methods
	
		/// <summary>
		/// Employer is optional and single; its content uses the same ContactType wrapper as
		/// IssuedBy.
		/// </summary>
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
	
		/// <summary>
		/// Each call wraps the Employer child found at index in a new ContactType; reading index 0
		/// when HasEmployer is false depends on what the base lookup does for a missing child.
		/// </summary>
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
		#endregion // Employer accessor methods

		#region Contractor accessor methods
	
		/// <summary>
		/// Contractor mirrors Employer exactly: optional, single, ContactType content.
		/// </summary>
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
	
		/// <summary>
		/// Like GetEmployerAt, this wraps whatever node the base lookup returns for the Contractor
		/// name at index.
		/// </summary>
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
		#endregion // Contractor accessor methods

		#region Works accessor methods
	
		/// <summary>
		/// Works is required (1..1) but typed as ContactType, the same wrapper used for the contact
		/// members.
		/// </summary>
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
	
		/// <summary>
		/// Returned as a ContactType wrapper, so its fields are read through that type's accessors,
		/// not as plain text.
		/// </summary>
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
		#endregion // Works accessor methods

		#region ContractDated accessor methods
	
		/// <summary>
		/// ContractDated is required and single, and is held as text rather than a parsed date.
		/// </summary>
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
	
		/// <summary>
		/// Parses the element text into SchemaString on each call, so it reflects the current DOM
		/// content.
		/// </summary>
		public Altova.Types.SchemaString GetContractDatedAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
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
		#endregion // ContractDated accessor methods

		#region ContractReference accessor methods
	
		/// <summary>
		/// ContractReference is required and single, stored and read as plain text.
		/// </summary>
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
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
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
		#endregion // ContractReference accessor methods

		#region DateCreated accessor methods
	
		/// <summary>
		/// DateCreated is required and single, held as SchemaString like the other date-named
		/// members.
		/// </summary>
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
	
		/// <summary>
		/// Parses the DateCreated text on each call; no date checking happens on the way in or out.
		/// </summary>
		public Altova.Types.SchemaString GetDateCreatedAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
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
		#endregion // DateCreated accessor methods

		#region DraftNumber accessor methods
	
		/// <summary>
		/// DraftNumber is optional and, like SeqNumber, is read and written as SchemaLong.
		/// </summary>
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
	
		/// <summary>
		/// Parses the DraftNumber text on each call, so malformed text only surfaces when it is
		/// read.
		/// </summary>
		public Altova.Types.SchemaLong GetDraftNumberAt(int index)
		{
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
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

		/// <summary>
		/// Writes the long's ToString text; GetDraftNumberAt parses that same text back later.
		/// </summary>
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
		#endregion // DraftNumber accessor methods

		#region IsIssued accessor methods
	
		/// <summary>
		/// IsIssued is a required boolean element, unlike IsConvertedForm, which is an attribute
		/// with the same 1..1 bounds.
		/// </summary>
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
	
		/// <summary>
		/// Element text is parsed by the SchemaBoolean constructor, as is done for the
		/// IsConvertedForm attribute.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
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

		/// <summary>
		/// Stores the boolean as its ToString text, which is later read back by GetIsIssuedAt.
		/// </summary>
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
		#endregion // IsIssued accessor methods

		#region IssueReason accessor methods
	
		/// <summary>
		/// IssueReason is required and single, stored as plain text.
		/// </summary>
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
	
		/// <summary>
		/// Reads the IssueReason text fresh from the DOM on each call.
		/// </summary>
		public Altova.Types.SchemaString GetIssueReasonAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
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
		#endregion // IssueReason accessor methods

		#region IsRIBACrestHidden accessor methods
	
		/// <summary>
		/// IsRIBACrestHidden is an optional boolean, so HasIsRIBACrestHidden should be checked
		/// before GetIsRIBACrestHidden is relied on.
		/// </summary>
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
	
		/// <summary>
		/// Parses the element text with SchemaBoolean in the same way as IsIssued.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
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
		#endregion // IsRIBACrestHidden accessor methods

		#region IssuedFormLogoID accessor methods
	
		/// <summary>
		/// IssuedFormLogoID is optional and held as plain text; nothing here checks its content.
		/// </summary>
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
	
		/// <summary>
		/// Reads the IssuedFormLogoID text fresh from the DOM on each call.
		/// </summary>
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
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
		#endregion // IssuedFormLogoID accessor methods

		#region PartOfWorks accessor methods
	
		/// <summary>
		/// PartOfWorks is a required text element, distinct from the Works contact element.
		/// </summary>
		public int GetPartOfWorksMinCount() 
		{
			return 1;
		}

		public int GetPartOfWorksMaxCount() 
		{
			return 1;
		}

		public int GetPartOfWorksCount() 
		{
			return DomChildCount(NodeType.Element, "", "PartOfWorks");
		}

		public bool HasPartOfWorks() 
		{
			return HasDomChild(NodeType.Element, "", "PartOfWorks");
		}
	
		/// <summary>
		/// Reads the PartOfWorks text as SchemaString on each call.
		/// </summary>
		public Altova.Types.SchemaString GetPartOfWorksAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "PartOfWorks", index)));
		}

		public Altova.Types.SchemaString GetPartOfWorks()
		{
			return GetPartOfWorksAt(0);
		}

		public void RemovePartOfWorksAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PartOfWorks", index);
		}

		public void RemovePartOfWorks()
		{
			while (HasPartOfWorks())
				RemovePartOfWorksAt(0);
		}

		public void AddPartOfWorks(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "PartOfWorks", newValue.ToString());
		}

		public void InsertPartOfWorksAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "PartOfWorks", index, newValue.ToString());
		}

		public void ReplacePartOfWorksAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "PartOfWorks", index, newValue.ToString());
		}
		#endregion // PartOfWorks accessor methods

		#region PossessionDate accessor methods
	
		/// <summary>
		/// PossessionDate is required and single, and is the last member AdjustPrefix visits.
		/// </summary>
		public int GetPossessionDateMinCount() 
		{
			return 1;
		}

		public int GetPossessionDateMaxCount() 
		{
			return 1;
		}

		public int GetPossessionDateCount() 
		{
			return DomChildCount(NodeType.Element, "", "PossessionDate");
		}

		public bool HasPossessionDate() 
		{
			return HasDomChild(NodeType.Element, "", "PossessionDate");
		}
	
		public Altova.Types.SchemaString GetPossessionDateAt(int index)
		{
			// Reads the PossessionDate text as SchemaString, so no date parsing happens here.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "PossessionDate", index)));
		}

		public Altova.Types.SchemaString GetPossessionDate()
		{
			return GetPossessionDateAt(0);
		}

		public void RemovePossessionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PossessionDate", index);
		}

		public void RemovePossessionDate()
		{
			// Loops until no PossessionDate remains, removing index 0 each time, so a required
			// member can be left absent by this call.
			while (HasPossessionDate())
				RemovePossessionDateAt(0);
		}

		public void AddPossessionDate(Altova.Types.SchemaString newValue)
		{
			// Appends even when a PossessionDate already exists, which would give a count of 2
			// against the bound of 1.
			AppendDomChild(NodeType.Element, "", "PossessionDate", newValue.ToString());
		}

		public void InsertPossessionDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "PossessionDate", index, newValue.ToString());
		}

		/// <summary>
		/// Overwrites the text of the PossessionDate at index, which is normally 0 given the bound
		/// of 1.
		/// </summary>
		public void ReplacePossessionDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "PossessionDate", index, newValue.ToString());
		}
		#endregion // PossessionDate accessor methods

	}
}
