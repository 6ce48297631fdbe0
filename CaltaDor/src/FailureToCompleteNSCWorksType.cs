namespace CaltaDor {
	using System;
	using System.Xml;
	using Altova.Types;
	using Altova;

	/// <summary>
	/// Typed wrapper over one certificate element; every accessor reads or edits the wrapped DOM
	/// node directly, so changes show up in the owning XmlDocument at once. Element children use
	/// the empty namespace URI, and the wrapper only looks children up by local name.
	/// </summary>
	public class FailureToCompleteNSCWorksType : Altova.Node {
		#region Constructors

		/// <summary>
		/// Create an empty node (and its underlying DOM structure)
		/// </summary>
		public FailureToCompleteNSCWorksType() {
		}

		public FailureToCompleteNSCWorksType(System.Xml.XmlDocument doc) : base(doc) {
		}

		/// <summary>
		/// Create a wrapper node around an existing DOM node
		/// The existing DOM node must be of the correct type already
		/// </summary>
		public FailureToCompleteNSCWorksType(System.Xml.XmlNode node) : base(node) {
		}

		public FailureToCompleteNSCWorksType(Altova.Node node) : base(node) {
		}

		#endregion // Constructors

		#region Public functions

    /// <summary>
    /// Re-applies namespace prefixes to the attribute and every child element, recursing into the
    /// complex children (Form, IssuedBy, IssuedTo, Employer, Contractor, Works, IsPart) so their
    /// own descendants are adjusted as well. Call it after building or moving nodes so the
    /// serialized prefixes agree with the document.
    /// </summary>
    public override void AdjustPrefix() {
      {
        // The attribute is adjusted with false and child elements with true; that flag separates
        // the attribute case from the element case, so keep it when adding members.
        int idx, count = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", idx), false);
      }
      {
        // Each block counts first and then indexes by position. This works only because adjusting
        // a prefix does not add or remove children; a step that changed the child list inside the
        // loop would make the indexes skip or overrun.
        int idx, count = DomChildCount(NodeType.Element, "", "Form");
        for (idx = 0; idx < count; ++idx) {
          XmlNode tmpNode = GetDomChildAt(NodeType.Element, "", "Form", idx);
          Altova.Node.InternalAdjustPrefix(tmpNode, true);
          // Besides its own prefix, a complex child must adjust its descendants, so a typed
          // wrapper is built over the node and its AdjustPrefix is called.
          FormDescriptor tmpValue = new FormDescriptor(tmpNode);
          tmpValue.AdjustPrefix();
        }
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "IssueDate");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "SeqNumber");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SeqNumber", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "IssuedBy");
        for (idx = 0; idx < count; ++idx) {
          XmlNode tmpNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", idx);
          Altova.Node.InternalAdjustPrefix(tmpNode, true);
          ContactType tmpValue = new ContactType(tmpNode);
          tmpValue.AdjustPrefix();
        }
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "IssuedTo");
        for (idx = 0; idx < count; ++idx) {
          XmlNode tmpNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", idx);
          Altova.Node.InternalAdjustPrefix(tmpNode, true);
          IssuedToType tmpValue = new IssuedToType(tmpNode);
          tmpValue.AdjustPrefix();
        }
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "Employer");
        for (idx = 0; idx < count; ++idx) {
          XmlNode tmpNode = GetDomChildAt(NodeType.Element, "", "Employer", idx);
          Altova.Node.InternalAdjustPrefix(tmpNode, true);
          ContactType tmpValue = new ContactType(tmpNode);
          tmpValue.AdjustPrefix();
        }
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "Contractor");
        for (idx = 0; idx < count; ++idx) {
          XmlNode tmpNode = GetDomChildAt(NodeType.Element, "", "Contractor", idx);
          Altova.Node.InternalAdjustPrefix(tmpNode, true);
          ContactType tmpValue = new ContactType(tmpNode);
          tmpValue.AdjustPrefix();
        }
      }
      {
        // Works is wrapped as ContactType, the same type used for Employer and Contractor, so its
        // descendants are adjusted by ContactType's rules.
        int idx, count = DomChildCount(NodeType.Element, "", "Works");
        for (idx = 0; idx < count; ++idx) {
          XmlNode tmpNode = GetDomChildAt(NodeType.Element, "", "Works", idx);
          Altova.Node.InternalAdjustPrefix(tmpNode, true);
          ContactType tmpValue = new ContactType(tmpNode);
          tmpValue.AdjustPrefix();
        }
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "ContractDated");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractDated", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "ContractReference");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContractReference", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "DateCreated");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DateCreated", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "DraftNumber");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "DraftNumber", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "IsIssued");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsIssued", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "IssueReason");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueReason", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", idx), true);
      }
      {
        int idx, count = DomChildCount(NodeType.Element, "", "NSCID");
        for (idx = 0; idx < count; ++idx)
          Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "NSCID", idx), true);
      }
      {
        // IsPart is the last complex child; any new complex child needs a matching block that
        // recurses the same way.
        int idx, count = DomChildCount(NodeType.Element, "", "IsPart");
        for (idx = 0; idx < count; ++idx) {
          XmlNode tmpNode = GetDomChildAt(NodeType.Element, "", "IsPart", idx);
          Altova.Node.InternalAdjustPrefix(tmpNode, true);
          IsPartType tmpValue = new IsPartType(tmpNode);
          tmpValue.AdjustPrefix();
        }
      }
		}
		#endregion // Public functions

		#region Attribute IsConvertedForm

		/// <summary>
		/// The MinCount restriction of the "IsConvertedForm" attribute is 1
		/// </summary>
		public int GetIsConvertedFormMinCount() {
			// Fixed by the schema: the attribute is required and single. The wrapper does not
			// enforce these bounds; they are only reported to callers.
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "IsConvertedForm" attribute is 1
		/// </summary>
		public int GetIsConvertedFormMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IsConvertedForm" attribute
		/// </summary>
		public int GetIsConvertedFormCount() {
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		/// <summary>
		/// Test if the given "IsConvertedForm" attribute exists
		/// </summary>
		public bool HasIsConvertedForm() {
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "IsConvertedForm" attribute.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index) {
			// The attribute text is parsed as a schema boolean. An index with no matching
			// attribute is passed straight to the base lookup, and that lookup decides whether it
			// fails or returns nothing.
			return new Altova.Types.SchemaBoolean(Node.GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		/// <summary>
		/// Shortcut for index 0; it depends on the attribute being present.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedForm() {
			return GetIsConvertedFormAt(0);
		}

		/// <summary>
		/// Deletes a "IsConvertedForm" attribute at the indexed position
		/// </summary>
		public void RemoveIsConvertedFormAt(int index) {
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		/// <summary>
		/// Delete all "IsConvertedForm" attributes
		/// </summary>
		public void RemoveIsConvertedForm() {
			// Always removes index 0 until none are left, because each removal shifts the rest
			// down; removing by a rising index would skip every second one.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}

		/// <summary>
		/// Adds the value to this node as the "IsConvertedForm" attribute
		/// </summary>
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue) {
			// Stores the value as text through ToString, so it is written in whatever lexical form
			// SchemaBoolean produces. Nothing here checks MaxCount, so a second call can try to
			// add a duplicate attribute.
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "IsConvertedForm" before the indexed position
		/// </summary>
		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "IsConvertedForm" at the indexed position with the given value
		/// </summary>
		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		#endregion // IsConvertedForm

		#region Child element Form

		/// <summary>
		/// The MinCount restriction of the "Form" element is 1
		/// </summary>
		public int GetFormMinCount() {
			// Form is required and single, but Add and Insert never stop a second Form from being
			// added, and Remove can leave none. Callers have to keep the count within 1..1
			// themselves.
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "Form" element is 1
		/// </summary>
		public int GetFormMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "Form" child
		/// </summary>
		public int GetFormCount() {
			return DomChildCount(NodeType.Element, "", "Form");
		}

		/// <summary>
		/// Test if the given "Form" child exists
		/// </summary>
		public bool HasForm() {
			return HasDomChild(NodeType.Element, "", "Form");
		}

		/// <summary>
		/// Returns the indexed occurrence of the "Form" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public FormDescriptor GetFormAt(int index) {
			// Returns a new wrapper over the live child node on every call, not a copy, so edits
			// made through it change this document.
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		/// <summary>
		/// Shortcut for index 0; it assumes at least one Form exists.
		/// </summary>
		public FormDescriptor GetForm() {
			return GetFormAt(0);
		}

		/// <summary>
		/// Deletes a "Form" child at the indexed position
		/// </summary>
		public void RemoveFormAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}

		/// <summary>
		/// Delete all "Form" children
		/// </summary>
		public void RemoveForm() {
			// Removes from the front until HasForm is false, because indexes shift after each
			// removal.
			while (HasForm())
				RemoveFormAt(0);
		}

		public void AddForm(CaltaDor.FormDescriptor newValue) {
			// Adds the given wrapper's element as the last Form child. Element order is not
			// checked against the schema sequence, so appending can put Form after later siblings.
			AppendDomElement("", "Form", newValue);
		}		

		/// <summary>
		/// Inserts a "Form" before the indexed position
		/// </summary>
		public void InsertFormAt(CaltaDor.FormDescriptor newValue, int index) {
			// The index counts only Form children, not all children. An index equal to the count
			// is passed to the base method unchanged.
			InsertDomElementAt("", "Form", index, newValue);
		}
		
		/// <summary>
		/// Replaces a "Form" at the indexed position with the given value
		/// </summary>
		public void ReplaceFormAt(CaltaDor.FormDescriptor newValue, int index) {
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		#endregion // Form

		#region Child element IssueDate

		/// <summary>
		/// The MinCount restriction of the "IssueDate" element is 0
		/// </summary>
		public int GetIssueDateMinCount() {
			// IssueDate is optional, so check HasIssueDate before calling GetIssueDate.
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "IssueDate" element is 1
		/// </summary>
		public int GetIssueDateMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IssueDate" child
		/// </summary>
		public int GetIssueDateCount() {
			return DomChildCount(NodeType.Element, "", "IssueDate");
		}

		/// <summary>
		/// Test if the given "IssueDate" child exists
		/// </summary>
		public bool HasIssueDate() {
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "IssueDate" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaString GetIssueDateAt(int index) {
			// The value is the node's text, wrapped as a schema string without any date parsing.
			// Any date format rules belong to the caller.
			return new Altova.Types.SchemaString(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}

		public Altova.Types.SchemaString GetIssueDate() {
			return GetIssueDateAt(0);
		}

		/// <summary>
		/// Deletes a "IssueDate" child at the indexed position
		/// </summary>
		public void RemoveIssueDateAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}

		/// <summary>
		/// Delete all "IssueDate" children
		/// </summary>
		public void RemoveIssueDate() {
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddIssueDate(Altova.Types.SchemaString newValue) {
			// Writes the value as element text. Appending does not place it in schema sequence
			// order among its siblings.
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "IssueDate" before the indexed position
		/// </summary>
		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "IssueDate" at the indexed position with the given value
		/// </summary>
		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		#endregion // IssueDate

		#region Child element SeqNumber

		/// <summary>
		/// The MinCount restriction of the "SeqNumber" element is 0
		/// </summary>
		public int GetSeqNumberMinCount() {
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "SeqNumber" element is 1
		/// </summary>
		public int GetSeqNumberMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "SeqNumber" child
		/// </summary>
		public int GetSeqNumberCount() {
			return DomChildCount(NodeType.Element, "", "SeqNumber");
		}

		/// <summary>
		/// Test if the given "SeqNumber" child exists
		/// </summary>
		public bool HasSeqNumber() {
			return HasDomChild(NodeType.Element, "", "SeqNumber");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "SeqNumber" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaLong GetSeqNumberAt(int index) {
			// The text is parsed as a schema long; text that is not a valid long is left to
			// SchemaLong to handle.
			return new Altova.Types.SchemaLong(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}

		public Altova.Types.SchemaLong GetSeqNumber() {
			return GetSeqNumberAt(0);
		}

		/// <summary>
		/// Deletes a "SeqNumber" child at the indexed position
		/// </summary>
		public void RemoveSeqNumberAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}

		/// <summary>
		/// Delete all "SeqNumber" children
		/// </summary>
		public void RemoveSeqNumber() {
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddSeqNumber(Altova.Types.SchemaLong newValue) {
			// Stored as the long's string form, for example 42 becomes "42".
			AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "SeqNumber" before the indexed position
		/// </summary>
		public void InsertSeqNumberAt(Altova.Types.SchemaLong newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "SeqNumber" at the indexed position with the given value
		/// </summary>
		public void ReplaceSeqNumberAt(Altova.Types.SchemaLong newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		#endregion // SeqNumber

		#region Child element IssuedBy

		/// <summary>
		/// The MinCount restriction of the "IssuedBy" element is 0
		/// </summary>
		public int GetIssuedByMinCount() {
			// IssuedBy is optional and single, but Add can still append a second one.
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "IssuedBy" element is 1
		/// </summary>
		public int GetIssuedByMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IssuedBy" child
		/// </summary>
		public int GetIssuedByCount() {
			return DomChildCount(NodeType.Element, "", "IssuedBy");
		}

		/// <summary>
		/// Test if the given "IssuedBy" child exists
		/// </summary>
		public bool HasIssuedBy() {
			return HasDomChild(NodeType.Element, "", "IssuedBy");
		}

		/// <summary>
		/// Returns the indexed occurrence of the "IssuedBy" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public ContactType GetIssuedByAt(int index) {
			// A new ContactType over the live node; it shares the DOM, so nothing is copied.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}

		public ContactType GetIssuedBy() {
			return GetIssuedByAt(0);
		}

		/// <summary>
		/// Deletes a "IssuedBy" child at the indexed position
		/// </summary>
		public void RemoveIssuedByAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
		}

		/// <summary>
		/// Delete all "IssuedBy" children
		/// </summary>
		public void RemoveIssuedBy() {
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}

		public void AddIssuedBy(CaltaDor.ContactType newValue) {
			// The passed ContactType supplies the content of the new IssuedBy element;
			// AppendDomElement decides whether that node is moved or imported.
			AppendDomElement("", "IssuedBy", newValue);
		}		

		/// <summary>
		/// Inserts a "IssuedBy" before the indexed position
		/// </summary>
		public void InsertIssuedByAt(CaltaDor.ContactType newValue, int index) {
			InsertDomElementAt("", "IssuedBy", index, newValue);
		}
		
		/// <summary>
		/// Replaces a "IssuedBy" at the indexed position with the given value
		/// </summary>
		public void ReplaceIssuedByAt(CaltaDor.ContactType newValue, int index) {
			ReplaceDomElementAt("", "IssuedBy", index, newValue);
		}
		#endregion // IssuedBy

		#region Child element IssuedTo

		/// <summary>
		/// The MinCount restriction of the "IssuedTo" element is 0
		/// </summary>
		public int GetIssuedToMinCount() {
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "IssuedTo" element is unbounded
		/// </summary>
		public int GetIssuedToMaxCount() {
			// Unbounded maximum, reported as Int32.MaxValue. IssuedTo is the only repeatable child
			// here, so use the indexed accessors for it.
			return Int32.MaxValue;
		}

		/// <summary>
		/// Count the existing occurrences of the "IssuedTo" child
		/// </summary>
		public int GetIssuedToCount() {
			return DomChildCount(NodeType.Element, "", "IssuedTo");
		}

		/// <summary>
		/// Test if the given "IssuedTo" child exists
		/// </summary>
		public bool HasIssuedTo() {
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}

		/// <summary>
		/// Returns the indexed occurrence of the "IssuedTo" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public IssuedToType GetIssuedToAt(int index) {
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}

		/// <summary>
		/// Returns only the first recipient; use GetIssuedToCount and GetIssuedToAt to reach the
		/// others.
		/// </summary>
		public IssuedToType GetIssuedTo() {
			return GetIssuedToAt(0);
		}

		/// <summary>
		/// Deletes a "IssuedTo" child at the indexed position
		/// </summary>
		public void RemoveIssuedToAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}

		/// <summary>
		/// Delete all "IssuedTo" children
		/// </summary>
		public void RemoveIssuedTo() {
			// Removes every recipient by repeatedly deleting index 0, so a list of 3 takes 3
			// removals.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}

		public void AddIssuedTo(CaltaDor.IssuedToType newValue) {
			AppendDomElement("", "IssuedTo", newValue);
		}		

		/// <summary>
		/// Inserts a "IssuedTo" before the indexed position
		/// </summary>
		public void InsertIssuedToAt(CaltaDor.IssuedToType newValue, int index) {
			// Index 0 inserts before the first recipient. Position is counted among IssuedTo
			// children only.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}
		
		/// <summary>
		/// Replaces a "IssuedTo" at the indexed position with the given value
		/// </summary>
		public void ReplaceIssuedToAt(CaltaDor.IssuedToType newValue, int index) {
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		#endregion // IssuedTo

		#region Child element Employer

		/// <summary>
		/// The MinCount restriction of the "Employer" element is 0
		/// </summary>
		public int GetEmployerMinCount() {
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "Employer" element is 1
		/// </summary>
		public int GetEmployerMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "Employer" child
		/// </summary>
		public int GetEmployerCount() {
			return DomChildCount(NodeType.Element, "", "Employer");
		}

		/// <summary>
		/// Test if the given "Employer" child exists
		/// </summary>
		public bool HasEmployer() {
			return HasDomChild(NodeType.Element, "", "Employer");
		}

		/// <summary>
		/// Returns the indexed occurrence of the "Employer" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public ContactType GetEmployerAt(int index) {
			// Employer is optional; with none present, index 0 goes to the base lookup.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
		}

		public ContactType GetEmployer() {
			return GetEmployerAt(0);
		}

		/// <summary>
		/// Deletes a "Employer" child at the indexed position
		/// </summary>
		public void RemoveEmployerAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Employer", index);
		}

		/// <summary>
		/// Delete all "Employer" children
		/// </summary>
		public void RemoveEmployer() {
			while (HasEmployer())
				RemoveEmployerAt(0);
		}

		public void AddEmployer(CaltaDor.ContactType newValue) {
			AppendDomElement("", "Employer", newValue);
		}		

		/// <summary>
		/// Inserts a "Employer" before the indexed position
		/// </summary>
		public void InsertEmployerAt(CaltaDor.ContactType newValue, int index) {
			InsertDomElementAt("", "Employer", index, newValue);
		}
		
		/// <summary>
		/// Replaces a "Employer" at the indexed position with the given value
		/// </summary>
		public void ReplaceEmployerAt(CaltaDor.ContactType newValue, int index) {
			ReplaceDomElementAt("", "Employer", index, newValue);
		}
		#endregion // Employer

		#region Child element Contractor

		/// <summary>
		/// The MinCount restriction of the "Contractor" element is 0
		/// </summary>
		public int GetContractorMinCount() {
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "Contractor" element is 1
		/// </summary>
		public int GetContractorMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "Contractor" child
		/// </summary>
		public int GetContractorCount() {
			return DomChildCount(NodeType.Element, "", "Contractor");
		}

		/// <summary>
		/// Test if the given "Contractor" child exists
		/// </summary>
		public bool HasContractor() {
			return HasDomChild(NodeType.Element, "", "Contractor");
		}

		/// <summary>
		/// Returns the indexed occurrence of the "Contractor" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public ContactType GetContractorAt(int index) {
			// Contractor uses the same ContactType shape as Employer and IssuedBy.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
		}

		public ContactType GetContractor() {
			return GetContractorAt(0);
		}

		/// <summary>
		/// Deletes a "Contractor" child at the indexed position
		/// </summary>
		public void RemoveContractorAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Contractor", index);
		}

		/// <summary>
		/// Delete all "Contractor" children
		/// </summary>
		public void RemoveContractor() {
			while (HasContractor())
				RemoveContractorAt(0);
		}

		public void AddContractor(CaltaDor.ContactType newValue) {
			AppendDomElement("", "Contractor", newValue);
		}		

		/// <summary>
		/// Inserts a "Contractor" before the indexed position
		/// </summary>
		public void InsertContractorAt(CaltaDor.ContactType newValue, int index) {
			InsertDomElementAt("", "Contractor", index, newValue);
		}
		
		/// <summary>
		/// Replaces a "Contractor" at the indexed position with the given value
		/// </summary>
		public void ReplaceContractorAt(CaltaDor.ContactType newValue, int index) {
			ReplaceDomElementAt("", "Contractor", index, newValue);
		}
		#endregion // Contractor

		#region Child element Works

		/// <summary>
		/// The MinCount restriction of the "Works" element is 1
		/// </summary>
		public int GetWorksMinCount() {
			// Works is required (1..1), the same as Form, ContractDated, ContractReference,
			// DateCreated, IsIssued, IssueReason, NSCID and IsPart; none of these counts is
			// enforced.
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "Works" element is 1
		/// </summary>
		public int GetWorksMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "Works" child
		/// </summary>
		public int GetWorksCount() {
			return DomChildCount(NodeType.Element, "", "Works");
		}

		/// <summary>
		/// Test if the given "Works" child exists
		/// </summary>
		public bool HasWorks() {
			return HasDomChild(NodeType.Element, "", "Works");
		}

		/// <summary>
		/// Returns the indexed occurrence of the "Works" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public ContactType GetWorksAt(int index) {
			// Works is exposed as ContactType, so only ContactType members can reach its content.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
		}

		public ContactType GetWorks() {
			return GetWorksAt(0);
		}

		/// <summary>
		/// Deletes a "Works" child at the indexed position
		/// </summary>
		public void RemoveWorksAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Works", index);
		}

		/// <summary>
		/// Delete all "Works" children
		/// </summary>
		public void RemoveWorks() {
			while (HasWorks())
				RemoveWorksAt(0);
		}

		public void AddWorks(CaltaDor.ContactType newValue) {
			AppendDomElement("", "Works", newValue);
		}		

		/// <summary>
		/// Inserts a "Works" before the indexed position
		/// </summary>
		public void InsertWorksAt(CaltaDor.ContactType newValue, int index) {
			InsertDomElementAt("", "Works", index, newValue);
		}
		
		/// <summary>
		/// Replaces a "Works" at the indexed position with the given value
		/// </summary>
		public void ReplaceWorksAt(CaltaDor.ContactType newValue, int index) {
			ReplaceDomElementAt("", "Works", index, newValue);
		}
		#endregion // Works

		#region Child element ContractDated

		/// <summary>
		/// The MinCount restriction of the "ContractDated" element is 1
		/// </summary>
		public int GetContractDatedMinCount() {
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "ContractDated" element is 1
		/// </summary>
		public int GetContractDatedMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "ContractDated" child
		/// </summary>
		public int GetContractDatedCount() {
			return DomChildCount(NodeType.Element, "", "ContractDated");
		}

		/// <summary>
		/// Test if the given "ContractDated" child exists
		/// </summary>
		public bool HasContractDated() {
			return HasDomChild(NodeType.Element, "", "ContractDated");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "ContractDated" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaString GetContractDatedAt(int index) {
			// ContractDated is kept as a plain schema string, not a date type, so no date
			// validation takes place.
			return new Altova.Types.SchemaString(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
		}

		public Altova.Types.SchemaString GetContractDated() {
			return GetContractDatedAt(0);
		}

		/// <summary>
		/// Deletes a "ContractDated" child at the indexed position
		/// </summary>
		public void RemoveContractDatedAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
		}

		/// <summary>
		/// Delete all "ContractDated" children
		/// </summary>
		public void RemoveContractDated() {
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddContractDated(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "ContractDated", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "ContractDated" before the indexed position
		/// </summary>
		public void InsertContractDatedAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "ContractDated" at the indexed position with the given value
		/// </summary>
		public void ReplaceContractDatedAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "ContractDated", index, newValue.ToString());
		}
		#endregion // ContractDated

		#region Child element ContractReference

		/// <summary>
		/// The MinCount restriction of the "ContractReference" element is 1
		/// </summary>
		public int GetContractReferenceMinCount() {
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "ContractReference" element is 1
		/// </summary>
		public int GetContractReferenceMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "ContractReference" child
		/// </summary>
		public int GetContractReferenceCount() {
			return DomChildCount(NodeType.Element, "", "ContractReference");
		}

		/// <summary>
		/// Test if the given "ContractReference" child exists
		/// </summary>
		public bool HasContractReference() {
			return HasDomChild(NodeType.Element, "", "ContractReference");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "ContractReference" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaString GetContractReferenceAt(int index) {
			// Raw text of the contract reference; an empty element gives an empty value.
			return new Altova.Types.SchemaString(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
		}

		public Altova.Types.SchemaString GetContractReference() {
			return GetContractReferenceAt(0);
		}

		/// <summary>
		/// Deletes a "ContractReference" child at the indexed position
		/// </summary>
		public void RemoveContractReferenceAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ContractReference", index);
		}

		/// <summary>
		/// Delete all "ContractReference" children
		/// </summary>
		public void RemoveContractReference() {
			while (HasContractReference())
				RemoveContractReferenceAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddContractReference(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "ContractReference", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "ContractReference" before the indexed position
		/// </summary>
		public void InsertContractReferenceAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "ContractReference" at the indexed position with the given value
		/// </summary>
		public void ReplaceContractReferenceAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "ContractReference", index, newValue.ToString());
		}
		#endregion // ContractReference

		#region Child element DateCreated

		/// <summary>
		/// The MinCount restriction of the "DateCreated" element is 1
		/// </summary>
		public int GetDateCreatedMinCount() {
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "DateCreated" element is 1
		/// </summary>
		public int GetDateCreatedMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "DateCreated" child
		/// </summary>
		public int GetDateCreatedCount() {
			return DomChildCount(NodeType.Element, "", "DateCreated");
		}

		/// <summary>
		/// Test if the given "DateCreated" child exists
		/// </summary>
		public bool HasDateCreated() {
			return HasDomChild(NodeType.Element, "", "DateCreated");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "DateCreated" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaString GetDateCreatedAt(int index) {
			// DateCreated is also a string; compare or parse it as text.
			return new Altova.Types.SchemaString(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
		}

		public Altova.Types.SchemaString GetDateCreated() {
			return GetDateCreatedAt(0);
		}

		/// <summary>
		/// Deletes a "DateCreated" child at the indexed position
		/// </summary>
		public void RemoveDateCreatedAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "DateCreated", index);
		}

		/// <summary>
		/// Delete all "DateCreated" children
		/// </summary>
		public void RemoveDateCreated() {
			while (HasDateCreated())
				RemoveDateCreatedAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddDateCreated(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "DateCreated", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "DateCreated" before the indexed position
		/// </summary>
		public void InsertDateCreatedAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "DateCreated" at the indexed position with the given value
		/// </summary>
		public void ReplaceDateCreatedAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "DateCreated", index, newValue.ToString());
		}
		#endregion // DateCreated

		#region Child element DraftNumber

		/// <summary>
		/// The MinCount restriction of the "DraftNumber" element is 0
		/// </summary>
		public int GetDraftNumberMinCount() {
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "DraftNumber" element is 1
		/// </summary>
		public int GetDraftNumberMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "DraftNumber" child
		/// </summary>
		public int GetDraftNumberCount() {
			return DomChildCount(NodeType.Element, "", "DraftNumber");
		}

		/// <summary>
		/// Test if the given "DraftNumber" child exists
		/// </summary>
		public bool HasDraftNumber() {
			return HasDomChild(NodeType.Element, "", "DraftNumber");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "DraftNumber" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaLong GetDraftNumberAt(int index) {
			// DraftNumber is optional; read it only after HasDraftNumber, then parse as a long.
			return new Altova.Types.SchemaLong(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}

		public Altova.Types.SchemaLong GetDraftNumber() {
			return GetDraftNumberAt(0);
		}

		/// <summary>
		/// Deletes a "DraftNumber" child at the indexed position
		/// </summary>
		public void RemoveDraftNumberAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "DraftNumber", index);
		}

		/// <summary>
		/// Delete all "DraftNumber" children
		/// </summary>
		public void RemoveDraftNumber() {
			while (HasDraftNumber())
				RemoveDraftNumberAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddDraftNumber(Altova.Types.SchemaLong newValue) {
			AppendDomChild(NodeType.Element, "", "DraftNumber", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "DraftNumber" before the indexed position
		/// </summary>
		public void InsertDraftNumberAt(Altova.Types.SchemaLong newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "DraftNumber" at the indexed position with the given value
		/// </summary>
		public void ReplaceDraftNumberAt(Altova.Types.SchemaLong newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "DraftNumber", index, newValue.ToString());
		}
		#endregion // DraftNumber

		#region Child element IsIssued

		/// <summary>
		/// The MinCount restriction of the "IsIssued" element is 1
		/// </summary>
		public int GetIsIssuedMinCount() {
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "IsIssued" element is 1
		/// </summary>
		public int GetIsIssuedMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IsIssued" child
		/// </summary>
		public int GetIsIssuedCount() {
			return DomChildCount(NodeType.Element, "", "IsIssued");
		}

		/// <summary>
		/// Test if the given "IsIssued" child exists
		/// </summary>
		public bool HasIsIssued() {
			return HasDomChild(NodeType.Element, "", "IsIssued");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "IsIssued" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index) {
			// IsIssued is required; the text is read as a schema boolean.
			return new Altova.Types.SchemaBoolean(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}

		public Altova.Types.SchemaBoolean GetIsIssued() {
			return GetIsIssuedAt(0);
		}

		/// <summary>
		/// Deletes a "IsIssued" child at the indexed position
		/// </summary>
		public void RemoveIsIssuedAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}

		/// <summary>
		/// Delete all "IsIssued" children
		/// </summary>
		public void RemoveIsIssued() {
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddIsIssued(Altova.Types.SchemaBoolean newValue) {
			AppendDomChild(NodeType.Element, "", "IsIssued", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "IsIssued" before the indexed position
		/// </summary>
		public void InsertIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "IsIssued" at the indexed position with the given value
		/// </summary>
		public void ReplaceIsIssuedAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "IsIssued", index, newValue.ToString());
		}
		#endregion // IsIssued

		#region Child element IssueReason

		/// <summary>
		/// The MinCount restriction of the "IssueReason" element is 1
		/// </summary>
		public int GetIssueReasonMinCount() {
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "IssueReason" element is 1
		/// </summary>
		public int GetIssueReasonMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IssueReason" child
		/// </summary>
		public int GetIssueReasonCount() {
			return DomChildCount(NodeType.Element, "", "IssueReason");
		}

		/// <summary>
		/// Test if the given "IssueReason" child exists
		/// </summary>
		public bool HasIssueReason() {
			return HasDomChild(NodeType.Element, "", "IssueReason");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "IssueReason" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaString GetIssueReasonAt(int index) {
			// IssueReason is required and kept as free text.
			return new Altova.Types.SchemaString(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
		}

		public Altova.Types.SchemaString GetIssueReason() {
			return GetIssueReasonAt(0);
		}

		/// <summary>
		/// Deletes a "IssueReason" child at the indexed position
		/// </summary>
		public void RemoveIssueReasonAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssueReason", index);
		}

		/// <summary>
		/// Delete all "IssueReason" children
		/// </summary>
		public void RemoveIssueReason() {
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddIssueReason(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "IssueReason", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "IssueReason" before the indexed position
		/// </summary>
		public void InsertIssueReasonAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "IssueReason" at the indexed position with the given value
		/// </summary>
		public void ReplaceIssueReasonAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "IssueReason", index, newValue.ToString());
		}
		#endregion // IssueReason

		#region Child element IsRIBACrestHidden

		/// <summary>
		/// The MinCount restriction of the "IsRIBACrestHidden" element is 0
		/// </summary>
		public int GetIsRIBACrestHiddenMinCount() {
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "IsRIBACrestHidden" element is 1
		/// </summary>
		public int GetIsRIBACrestHiddenMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IsRIBACrestHidden" child
		/// </summary>
		public int GetIsRIBACrestHiddenCount() {
			return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		}

		/// <summary>
		/// Test if the given "IsRIBACrestHidden" child exists
		/// </summary>
		public bool HasIsRIBACrestHidden() {
			return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "IsRIBACrestHidden" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index) {
			// IsRIBACrestHidden is optional, so leaving it out differs from setting it to false;
			// check HasIsRIBACrestHidden first.
			return new Altova.Types.SchemaBoolean(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
		}

		public Altova.Types.SchemaBoolean GetIsRIBACrestHidden() {
			return GetIsRIBACrestHiddenAt(0);
		}

		/// <summary>
		/// Deletes a "IsRIBACrestHidden" child at the indexed position
		/// </summary>
		public void RemoveIsRIBACrestHiddenAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
		}

		/// <summary>
		/// Delete all "IsRIBACrestHidden" children
		/// </summary>
		public void RemoveIsRIBACrestHidden() {
			while (HasIsRIBACrestHidden())
				RemoveIsRIBACrestHiddenAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddIsRIBACrestHidden(Altova.Types.SchemaBoolean newValue) {
			AppendDomChild(NodeType.Element, "", "IsRIBACrestHidden", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "IsRIBACrestHidden" before the indexed position
		/// </summary>
		public void InsertIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "IsRIBACrestHidden" at the indexed position with the given value
		/// </summary>
		public void ReplaceIsRIBACrestHiddenAt(Altova.Types.SchemaBoolean newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index, newValue.ToString());
		}
		#endregion // IsRIBACrestHidden

		#region Child element IssuedFormLogoID

		/// <summary>
		/// The MinCount restriction of the "IssuedFormLogoID" element is 0
		/// </summary>
		public int GetIssuedFormLogoIDMinCount() {
			return 0;
		}

		/// <summary>
		/// The MaxCount restriction of the "IssuedFormLogoID" element is 1
		/// </summary>
		public int GetIssuedFormLogoIDMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IssuedFormLogoID" child
		/// </summary>
		public int GetIssuedFormLogoIDCount() {
			return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		}

		/// <summary>
		/// Test if the given "IssuedFormLogoID" child exists
		/// </summary>
		public bool HasIssuedFormLogoID() {
			return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "IssuedFormLogoID" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index) {
			// Optional identifier stored as text, with no lookup done here.
			return new Altova.Types.SchemaString(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}

		public Altova.Types.SchemaString GetIssuedFormLogoID() {
			return GetIssuedFormLogoIDAt(0);
		}

		/// <summary>
		/// Deletes a "IssuedFormLogoID" child at the indexed position
		/// </summary>
		public void RemoveIssuedFormLogoIDAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index);
		}

		/// <summary>
		/// Delete all "IssuedFormLogoID" children
		/// </summary>
		public void RemoveIssuedFormLogoID() {
			while (HasIssuedFormLogoID())
				RemoveIssuedFormLogoIDAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddIssuedFormLogoID(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "IssuedFormLogoID", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "IssuedFormLogoID" before the indexed position
		/// </summary>
		public void InsertIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "IssuedFormLogoID" at the indexed position with the given value
		/// </summary>
		public void ReplaceIssuedFormLogoIDAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index, newValue.ToString());
		}
		#endregion // IssuedFormLogoID

		#region Child element NSCID

		/// <summary>
		/// The MinCount restriction of the "NSCID" element is 1
		/// </summary>
		public int GetNSCIDMinCount() {
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "NSCID" element is 1
		/// </summary>
		public int GetNSCIDMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "NSCID" child
		/// </summary>
		public int GetNSCIDCount() {
			return DomChildCount(NodeType.Element, "", "NSCID");
		}

		/// <summary>
		/// Test if the given "NSCID" child exists
		/// </summary>
		public bool HasNSCID() {
			return HasDomChild(NodeType.Element, "", "NSCID");
		}

		/// <summary>
		/// Returns the value of the indexed occurrence of the "NSCID" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public Altova.Types.SchemaString GetNSCIDAt(int index) {
			// NSCID is required and kept as a string, not a number.
			return new Altova.Types.SchemaString(Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NSCID", index)));
		}

		public Altova.Types.SchemaString GetNSCID() {
			return GetNSCIDAt(0);
		}

		/// <summary>
		/// Deletes a "NSCID" child at the indexed position
		/// </summary>
		public void RemoveNSCIDAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "NSCID", index);
		}

		/// <summary>
		/// Delete all "NSCID" children
		/// </summary>
		public void RemoveNSCID() {
			while (HasNSCID())
				RemoveNSCIDAt(0);
		}

		/// <summary>
		/// Adds the DOM node value to this parent as the last child
		/// The value is added as a new child element if this is an element-only complexType
		/// </summary>
		public void AddNSCID(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "NSCID", newValue.ToString());
		}
		
		/// <summary>
		/// Inserts a "NSCID" before the indexed position
		/// </summary>
		public void InsertNSCIDAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "NSCID", index, newValue.ToString());
		}
		
		/// <summary>
		/// Replaces a "NSCID" at the indexed position with the given value
		/// </summary>
		public void ReplaceNSCIDAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "NSCID", index, newValue.ToString());
		}
		#endregion // NSCID

		#region Child element IsPart

		/// <summary>
		/// The MinCount restriction of the "IsPart" element is 1
		/// </summary>
		public int GetIsPartMinCount() {
			return 1;
		}

		/// <summary>
		/// The MaxCount restriction of the "IsPart" element is 1
		/// </summary>
		public int GetIsPartMaxCount() {
			return 1;
		}

		/// <summary>
		/// Count the existing occurrences of the "IsPart" child
		/// </summary>
		public int GetIsPartCount() {
			return DomChildCount(NodeType.Element, "", "IsPart");
		}

		/// <summary>
		/// Test if the given "IsPart" child exists
		/// </summary>
		public bool HasIsPart() {
			return HasDomChild(NodeType.Element, "", "IsPart");
		}

		/// <summary>
		/// Returns the indexed occurrence of the "IsPart" child.
		/// The first occurrence has the index 0.
		/// </summary>
		public IsPartType GetIsPartAt(int index) {
			// Wraps the live IsPart node, the last complex child in the sequence.
			return new IsPartType(GetDomChildAt(NodeType.Element, "", "IsPart", index));
		}

		public IsPartType GetIsPart() {
			return GetIsPartAt(0);
		}

		/// <summary>
		/// Deletes a "IsPart" child at the indexed position
		/// </summary>
		public void RemoveIsPartAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IsPart", index);
		}

		/// <summary>
		/// Delete all "IsPart" children
		/// </summary>
		public void RemoveIsPart() {
			while (HasIsPart())
				RemoveIsPartAt(0);
		}

		public void AddIsPart(CaltaDor.IsPartType newValue) {
			// Appends IsPart as the last child. Because it is required and single, remove the old
			// one first or use ReplaceIsPartAt(…, 0).
			AppendDomElement("", "IsPart", newValue);
		}		

		/// <summary>
		/// Inserts a "IsPart" before the indexed position
		/// </summary>
		public void InsertIsPartAt(CaltaDor.IsPartType newValue, int index) {
			InsertDomElementAt("", "IsPart", index, newValue);
		}
		
		/// <summary>
		/// Replaces a "IsPart" at the indexed position with the given value
		/// </summary>
		public void ReplaceIsPartAt(CaltaDor.IsPartType newValue, int index) {
			ReplaceDomElementAt("", "IsPart", index, newValue);
		}
		#endregion // IsPart
	}
}
