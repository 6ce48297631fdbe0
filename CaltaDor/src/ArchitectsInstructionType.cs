/*
 * Exposes one XML element, holding an architect's instruction, as typed members that read and
 * write the DOM through helpers inherited from Altova.Node. It covers one attribute and nineteen
 * child elements, and each gets the same set of members: fixed minimum and maximum counts, a live
 * count and a presence test, an indexed getter plus an index-0 getter, indexed and remove-all
 * removal, and append, insert and replace. Simple values pass through Altova.Types schema values,
 * turned to node text with ToString and parsed back from node text. Structured children come back
 * as wrapper types built over the child node. AdjustPrefix walks the same children in the same
 * order as the accessor regions and recurses into the structured ones, and no member of this class
 * checks the declared counts.
 */
using System;
using System.Xml;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// Typed wrapper over one architect's instruction element in an XML DOM. It holds no state of
	/// its own: every getter and setter reads or writes the underlying XML nodes directly, so two
	/// wrappers over the same node see each other's changes at once.
	/// </summary>
	public class ArchitectsInstructionType : Altova.Node
	{
		#region Forward constructors
		/// <summary>
		/// This class declares no fields, so each constructor only forwards its argument to
		/// Altova.Node, which decides which node the accessors work on.
		/// </summary>
		public ArchitectsInstructionType() : base() {}
		/// <summary>
		/// This overload takes a whole XmlDocument and passes it to the base constructor unchanged.
		/// </summary>
		public ArchitectsInstructionType(XmlDocument doc) : base(doc) {}
		/// <summary>
		/// When built over an existing XmlNode, every accessor below reads and writes that node's
		/// children.
		/// </summary>
		public ArchitectsInstructionType(XmlNode node) : base(node) {}
		/// <summary>
		/// This overload takes another Altova.Node, as the base class accepts, and forwards it
		/// unchanged.
		/// </summary>
		public ArchitectsInstructionType(Altova.Node node) : base(node) {}

		#endregion // Forward constructors

		/// <summary>
		/// Walks every known child attribute and element in schema order and normalises its
		/// namespace prefix. Children of complex types are wrapped and recursed into, so the whole
		/// subtree is adjusted. Unknown children are left untouched.
		/// </summary>
		public override void AdjustPrefix() 
		{
			// The one counter is reused by every child section. Each section recounts before its
			// loop, so a value left over from the previous child never drives the next loop.
			int nCount;


			// IsConvertedForm
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			// The loop visits every occurrence, not just the first. A document holding more than
			// the declared maximum still has every copy adjusted, and a count of zero skips the
			// body.
			for (int i = 0; i < nCount; ++i)
			{
				// Every lookup in this class passes an empty namespace string, so children are
				// matched by local name with that empty namespace argument.
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
				// Passing false marks this as an attribute rather than an element, which is the
				// only child handled that way here.
				InternalAdjustPrefix(DOMNode, false);
			}

			// Form
			nCount = DomChildCount(NodeType.Element, "", "Form");
			// Form is declared as required exactly once, but the loop does not rely on that and
			// handles any count.
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				// The element's own prefix is handled before its wrapper recurses, so each parent
				// is set before its descendants.
				InternalAdjustPrefix(DOMNode, true);

				// Form, IssuedBy, IssuedTo, Employer, Contractor, Works, Items and
				// AdjustedContractSum have their own structure, so their descendants need the same
				// prefix pass. Simple-valued children stop after their own node.
				FormDescriptor tmp = new FormDescriptor(DOMNode);
				tmp.AdjustPrefix();
			}

			// IssueDate
			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			// IssueDate is plain text, so only its own node is adjusted and there is nothing below
			// it to recurse into.
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// SeqNumber
			nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			// SeqNumber holds a number as text, so it gets the simple-child treatment with no
			// recursion.
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SeqNumber", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// IssuedBy
			nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < nCount; ++i)
			{
				// IssuedBy is the first of four children that share the ContactType wrapper.
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
				InternalAdjustPrefix(DOMNode, true);

				// Recursion goes through ContactType, so the prefix rules for IssuedBy's
				// descendants are those of that type.
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}

			// IssuedTo
			nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < nCount; ++i)
			{
				// IssuedTo may repeat without limit, so this loop can run many times, once per
				// recipient.
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
				InternalAdjustPrefix(DOMNode, true);

				// IssuedTo uses its own IssuedToType wrapper, unlike IssuedBy, Employer,
				// Contractor and Works, which all use ContactType.
				IssuedToType tmp = new IssuedToType(DOMNode);
				tmp.AdjustPrefix();
			}

			// Employer
			nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
				InternalAdjustPrefix(DOMNode, true);

				// Employer is wrapped as ContactType, the same as IssuedBy.
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}

			// Contractor
			nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
				InternalAdjustPrefix(DOMNode, true);

				// Contractor is also wrapped as ContactType, so the same recursive pass applies.
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}

			// Works
			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				InternalAdjustPrefix(DOMNode, true);

				// Works is wrapped as ContactType too, which matches its accessors further down,
				// so its subtree is adjusted by ContactType's rules.
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}

			// ContractDated
			nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < nCount; ++i)
			{
				// ContractDated, ContractReference, DateCreated, DraftNumber, IsIssued,
				// IssueReason, IsRIBACrestHidden and IssuedFormLogoID are all simple values, so
				// the sections from here until Items adjust only the element itself.
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// ContractReference
			nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractReference", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// DateCreated
			nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DateCreated", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// DraftNumber
			nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DraftNumber", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// IsIssued
			nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsIssued", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// IssueReason
			nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueReason", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// IsRIBACrestHidden
			nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// IssuedFormLogoID
			nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
				InternalAdjustPrefix(DOMNode, true);
			}

			// Items
			nCount = DomChildCount(NodeType.Element, "", "Items");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Items", i);
				InternalAdjustPrefix(DOMNode, true);

				// Items is singular despite its name, with a maximum of one. Its subtree is handed
				// to ItemType for the recursive pass.
				ItemType tmp = new ItemType(DOMNode);
				tmp.AdjustPrefix();
			}

			// AdjustedContractSum
			nCount = DomChildCount(NodeType.Element, "", "AdjustedContractSum");
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "AdjustedContractSum", i);
				InternalAdjustPrefix(DOMNode, true);

				// AdjustedContractSum is structured, so MonetaryValueType recurses into its parts.
				MonetaryValueType tmp = new MonetaryValueType(DOMNode);
				tmp.AdjustPrefix();
			}

			// HasCosting
			nCount = DomChildCount(NodeType.Element, "", "HasCosting");
			// HasCosting is the last child visited and holds a plain flag with no structure
			// beneath it.
			for (int i = 0; i < nCount; ++i)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "HasCosting", i);
				InternalAdjustPrefix(DOMNode, true);
			}

		}

		#region IsConvertedForm accessor methods
		// Cardinality and count information
		public int GetIsConvertedFormMinCount() { return 1; }
		/// <summary>
		/// These minimum and maximum values are constants describing the schema and do not read the
		/// document. Comparing them with GetIsConvertedFormCount shows whether the document
		/// conforms, for example a count of 0 against a minimum of 1 means the required attribute
		/// is missing.
		/// </summary>
		public int GetIsConvertedFormMaxCount() { return 1; }
		public int GetIsConvertedFormCount() 
		{
			// XML does not allow two attributes with the same name on one element, so this count
			// is in practice 0 or 1.
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}

		// Has functions
		public bool HasIsConvertedForm() 
		{
			// This presence test should guard the getters below whenever the document may not
			// conform.
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}



		/// <summary>
		/// The attribute text is parsed into a SchemaBoolean. If the attribute is absent, the index
		/// lookup has no node to read, so call HasIsConvertedForm first.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
		{
			// Three steps: find the attribute node by index, take its text, then parse that text
			// as a SchemaBoolean.
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}

		/// <summary>
		/// Reads index 0. The schema allows exactly one occurrence, but nothing here stops a
		/// document from holding none.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedForm()
		{
			// With a maximum of one, index 0 is the only position a conforming document can have.
			return GetIsConvertedFormAt(0);
		}


		public void RemoveIsConvertedFormAt(int index)
		{
			// The index counts only IsConvertedForm attributes. Index 0 is the only one a
			// well-formed element can hold.
			RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
		}

		public void RemoveIsConvertedForm()
		{
			// Deletes from index 0 until none are left, so it works whatever the current count is,
			// including zero.
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}



		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
		{
			// The Add, Insert and Replace methods do not check the max count of 1. Adding a second
			// value produces a document that breaks the cardinality declared above.
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}

		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			// This writes the value's ToString text, the same as AddIsConvertedForm. The index
			// chooses a place among same-named attributes only.
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}

		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			// Replace overwrites the value at an existing position, so the count stays the same,
			// unlike Add or Insert.
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		#endregion // IsConvertedForm accessor methods

		#region Form accessor methods
		// Cardinality and count information
		public int GetFormMinCount() { return 1; }
		/// <summary>
		/// Form is required exactly once, which matches GetForm reading index 0.
		/// </summary>
		public int GetFormMaxCount() { return 1; }
		public int GetFormCount() 
		{
			// With a maximum of one, a count above 1 means the document already breaks its schema,
			// since the adders here do not prevent that.
			return DomChildCount(NodeType.Element, "", "Form");
		}

		// Has functions
		public bool HasForm() 
		{
			// Check this before GetForm when the input may lack its required Form.
			return HasDomChild(NodeType.Element, "", "Form");
		}



		/// <summary>
		/// Wraps the existing DOM node without copying it, so edits made through the returned
		/// FormDescriptor change this document.
		/// </summary>
		public FormDescriptor GetFormAt(int index)
		{
			// The index is counted among Form elements only, with other sibling elements ignored.
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		public FormDescriptor GetForm()
		{
			// GetForm is only a shorthand for index 0. Further copies, if a document has them, are
			// reached only through GetFormAt.
			return GetFormAt(0);
		}


		public void RemoveFormAt(int index)
		{
			// Removing Form leaves the instruction without a required child until a new one is
			// added.
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}

		public void RemoveForm()
		{
			// A RemoveForm followed by AddForm is the way to swap the whole Form when the current
			// count is unknown.
			while (HasForm())
				RemoveFormAt(0);
		}



		/// <summary>
		/// Complex children are attached as whole elements built from the wrapper's node, in
		/// contrast to simple children, which are written from the value's ToString text.
		/// </summary>
		public void AddForm(FormDescriptor newValue)
		{
			AppendDomElement("", "Form", newValue);
		}

		public void InsertFormAt(FormDescriptor newValue, int index)
		{
			// The index is a position among existing Form elements, not among all children.
			InsertDomElementAt("", "Form", index, newValue);
		}

		public void ReplaceFormAt(FormDescriptor newValue, int index)
		{
			// Replacing swaps the element at that index for the one built from newValue, and the
			// Form count is left unchanged.
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		#endregion // Form accessor methods

		#region IssueDate accessor methods
		// Cardinality and count information
		public int GetIssueDateMinCount() { return 0; }
		/// <summary>
		/// IssueDate is optional: a minimum of 0 means its absence is valid.
		/// </summary>
		public int GetIssueDateMaxCount() { return 1; }
		public int GetIssueDateCount() 
		{
			// For optional single children like this one, the count is expected to be 0 or 1.
			return DomChildCount(NodeType.Element, "", "IssueDate");
		}

		// Has functions
		public bool HasIssueDate() 
		{
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}



		/// <summary>
		/// The date is kept and returned as plain schema string text, so no date parsing or format
		/// check happens here. The format is whatever the caller wrote.
		/// </summary>
		public Altova.Types.SchemaString GetIssueDateAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}

		public Altova.Types.SchemaString GetIssueDate()
		{
			// Because IssueDate may be absent, call HasIssueDate first, since this getter always
			// asks for index 0.
			return GetIssueDateAt(0);
		}


		public void RemoveIssueDateAt(int index)
		{
			// Removing the optional IssueDate leaves a document that still conforms.
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}

		public void RemoveIssueDate()
		{
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}



		public void AddIssueDate(Altova.Types.SchemaString newValue)
		{
			// The element text is exactly the ToString of the SchemaString passed in, with no
			// reformatting.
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
		// Cardinality and count information
		public int GetSeqNumberMinCount() { return 0; }
		/// <summary>
		/// SeqNumber is optional, with at most one occurrence.
		/// </summary>
		public int GetSeqNumberMaxCount() { return 1; }
		public int GetSeqNumberCount() 
		{
			return DomChildCount(NodeType.Element, "", "SeqNumber");
		}

		// Has functions
		public bool HasSeqNumber() 
		{
			return HasDomChild(NodeType.Element, "", "SeqNumber");
		}



		/// <summary>
		/// The text is parsed as a 64-bit SchemaLong. Text that is not a valid integer fails at
		/// this point, not when the value is written.
		/// </summary>
		public Altova.Types.SchemaLong GetSeqNumberAt(int index)
		{
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
		}

		public Altova.Types.SchemaLong GetSeqNumber()
		{
			// SeqNumber is optional, so test HasSeqNumber before calling this index-0 getter.
			return GetSeqNumberAt(0);
		}


		public void RemoveSeqNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SeqNumber", index);
		}

		public void RemoveSeqNumber()
		{
			// This removes every SeqNumber present, which brings a document with duplicates back
			// under its maximum.
			while (HasSeqNumber())
				RemoveSeqNumberAt(0);
		}



		public void AddSeqNumber(Altova.Types.SchemaLong newValue)
		{
			// Stored as the SchemaLong's string form, for example a value of 12 is written as the
			// element text "12".
			AppendDomChild(NodeType.Element, "", "SeqNumber", newValue.ToString());
		}

		public void InsertSeqNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			// The number is written as text in the same way as AddSeqNumber, only at the given
			// index.
			InsertDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}

		public void ReplaceSeqNumberAt(Altova.Types.SchemaLong newValue, int index)
		{
			// Replace rewrites the text of an existing SeqNumber without changing the count.
			ReplaceDomChildAt(NodeType.Element, "", "SeqNumber", index, newValue.ToString());
		}
		#endregion // SeqNumber accessor methods

		#region IssuedBy accessor methods
		// Cardinality and count information
		public int GetIssuedByMinCount() { return 0; }
		/// <summary>
		/// IssuedBy is an optional party, with at most one allowed.
		/// </summary>
		public int GetIssuedByMaxCount() { return 1; }
		public int GetIssuedByCount() 
		{
			return DomChildCount(NodeType.Element, "", "IssuedBy");
		}

		// Has functions
		public bool HasIssuedBy() 
		{
			return HasDomChild(NodeType.Element, "", "IssuedBy");
		}



		public ContactType GetIssuedByAt(int index)
		{
			// The party details come back as a ContactType built over the found element.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
		}

		public ContactType GetIssuedBy()
		{
			// The optional IssuedBy may be missing, so HasIssuedBy should be checked first.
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
			// The appended element is built from the given ContactType. No check stops a second
			// IssuedBy from being added past the maximum of one.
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
		// Cardinality and count information
		public int GetIssuedToMinCount() { return 0; }
		/// <summary>
		/// Int32.MaxValue serves as the marker for no upper bound. IssuedTo is the only child in
		/// this type allowed to repeat.
		/// </summary>
		public int GetIssuedToMaxCount() { return System.Int32.MaxValue; }
		public int GetIssuedToCount() 
		{
			// Loop over recipients from 0 to this count minus 1, for example a count of 3 gives
			// indexes 0, 1 and 2.
			return DomChildCount(NodeType.Element, "", "IssuedTo");
		}

		// Has functions
		public bool HasIssuedTo() 
		{
			// True when at least one recipient exists, and it says nothing about how many.
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}



		/// <summary>
		/// The index counts only IssuedTo elements, not all children. Index 2 means the third
		/// recipient, whatever siblings lie between.
		/// </summary>
		public IssuedToType GetIssuedToAt(int index)
		{
			return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}

		public IssuedToType GetIssuedTo()
		{
			// This returns only the first recipient, and the rest need GetIssuedToAt.
			return GetIssuedToAt(0);
		}


		public void RemoveIssuedToAt(int index)
		{
			// After removal, later recipients move down by one: removing index 1 of 3 puts the old
			// index 2 at index 1. Loops that remove should step backwards or always remove index
			// 0.
			RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
		}

		public void RemoveIssuedTo()
		{
			// Clears every recipient. Each removal shifts the rest down, which is why it always
			// removes index 0.
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}



		public void AddIssuedTo(IssuedToType newValue)
		{
			// Appending puts the new recipient after the existing IssuedTo elements, and it gets
			// index GetIssuedToCount minus 1.
			AppendDomElement("", "IssuedTo", newValue);
		}

		public void InsertIssuedToAt(IssuedToType newValue, int index)
		{
			// The index is the position among existing IssuedTo elements. Inserting at the current
			// count behaves like an append.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}

		public void ReplaceIssuedToAt(IssuedToType newValue, int index)
		{
			// Replace keeps the recipient count the same and changes only the element at the given
			// index.
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		#endregion // IssuedTo accessor methods

		#region Employer accessor methods
		// Cardinality and count information
		public int GetEmployerMinCount() { return 0; }
		/// <summary>
		/// Employer is optional, with at most one.
		/// </summary>
		public int GetEmployerMaxCount() { return 1; }
		public int GetEmployerCount() 
		{
			return DomChildCount(NodeType.Element, "", "Employer");
		}

		// Has functions
		public bool HasEmployer() 
		{
			return HasDomChild(NodeType.Element, "", "Employer");
		}



		public ContactType GetEmployerAt(int index)
		{
			// The employer is read through the same ContactType wrapper as IssuedBy and
			// Contractor.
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
			// This clears every Employer present, which is zero or one in a conforming document.
			while (HasEmployer())
				RemoveEmployerAt(0);
		}



		public void AddEmployer(ContactType newValue)
		{
			// Employer is written from a ContactType, and nothing here stops a second one from
			// being added.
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
		// Cardinality and count information
		public int GetContractorMinCount() { return 0; }
		/// <summary>
		/// Contractor is optional, with at most one.
		/// </summary>
		public int GetContractorMaxCount() { return 1; }
		public int GetContractorCount() 
		{
			return DomChildCount(NodeType.Element, "", "Contractor");
		}

		// Has functions
		public bool HasContractor() 
		{
			return HasDomChild(NodeType.Element, "", "Contractor");
		}



		public ContactType GetContractorAt(int index)
		{
			// The contractor's details come back as a ContactType over the found element.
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
			// This removes every Contractor present until none is left.
			while (HasContractor())
				RemoveContractorAt(0);
		}



		public void AddContractor(ContactType newValue)
		{
			// The new Contractor is appended after any existing one, without a cardinality check.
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
		// Cardinality and count information
		public int GetWorksMinCount() { return 1; }
		/// <summary>
		/// Works is required exactly once, unlike the optional party children that also use
		/// ContactType.
		/// </summary>
		public int GetWorksMaxCount() { return 1; }
		public int GetWorksCount() 
		{
			return DomChildCount(NodeType.Element, "", "Works");
		}

		// Has functions
		public bool HasWorks() 
		{
			return HasDomChild(NodeType.Element, "", "Works");
		}



		public ContactType GetWorksAt(int index)
		{
			// Works comes back as a ContactType, the same wrapper AdjustPrefix uses for it.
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
			// Removing Works leaves the document without a required child until AddWorks is called
			// again.
			while (HasWorks())
				RemoveWorksAt(0);
		}



		public void AddWorks(ContactType newValue)
		{
			// Works is written from a ContactType, the same type its getters return.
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
		// Cardinality and count information
		public int GetContractDatedMinCount() { return 1; }
		/// <summary>
		/// ContractDated is required exactly once.
		/// </summary>
		public int GetContractDatedMaxCount() { return 1; }
		public int GetContractDatedCount() 
		{
			return DomChildCount(NodeType.Element, "", "ContractDated");
		}

		// Has functions
		public bool HasContractDated() 
		{
			return HasDomChild(NodeType.Element, "", "ContractDated");
		}



		public Altova.Types.SchemaString GetContractDatedAt(int index)
		{
			// Like IssueDate, this date is plain SchemaString text, so its format is not checked
			// or normalised here.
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
			// This clears every ContractDated element, which breaks the minimum of one until a new
			// one is added.
			while (HasContractDated())
				RemoveContractDatedAt(0);
		}



		public void AddContractDated(Altova.Types.SchemaString newValue)
		{
			// The text stored is the ToString of the SchemaString passed in.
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
		// Cardinality and count information
		public int GetContractReferenceMinCount() { return 1; }
		/// <summary>
		/// ContractReference is required exactly once.
		/// </summary>
		public int GetContractReferenceMaxCount() { return 1; }
		public int GetContractReferenceCount() 
		{
			return DomChildCount(NodeType.Element, "", "ContractReference");
		}

		// Has functions
		public bool HasContractReference() 
		{
			return HasDomChild(NodeType.Element, "", "ContractReference");
		}



		public Altova.Types.SchemaString GetContractReferenceAt(int index)
		{
			// The reference is returned as SchemaString text built from the element's node value.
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
			// Adding does not check the maximum, so this call on an instruction that already has a
			// reference leaves two.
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
		// Cardinality and count information
		public int GetDateCreatedMinCount() { return 1; }
		/// <summary>
		/// DateCreated is required exactly once.
		/// </summary>
		public int GetDateCreatedMaxCount() { return 1; }
		public int GetDateCreatedCount() 
		{
			return DomChildCount(NodeType.Element, "", "DateCreated");
		}

		// Has functions
		public bool HasDateCreated() 
		{
			return HasDomChild(NodeType.Element, "", "DateCreated");
		}



		public Altova.Types.SchemaString GetDateCreatedAt(int index)
		{
			// DateCreated is also plain string text, the same handling as the other date children.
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
			// The value is stored as text, so whatever format the caller supplies is what the
			// document holds.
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
		// Cardinality and count information
		public int GetDraftNumberMinCount() { return 0; }
		/// <summary>
		/// DraftNumber is optional, with at most one.
		/// </summary>
		public int GetDraftNumberMaxCount() { return 1; }
		public int GetDraftNumberCount() 
		{
			return DomChildCount(NodeType.Element, "", "DraftNumber");
		}

		// Has functions
		public bool HasDraftNumber() 
		{
			return HasDomChild(NodeType.Element, "", "DraftNumber");
		}



		/// <summary>
		/// Like SeqNumber, the draft number is a SchemaLong, and its absence is a valid state
		/// because the minimum is 0.
		/// </summary>
		public Altova.Types.SchemaLong GetDraftNumberAt(int index)
		{
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
		}

		public Altova.Types.SchemaLong GetDraftNumber()
		{
			// This always reads index 0, so test HasDraftNumber first, since the number may be
			// absent.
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
			// The number is written as the SchemaLong's ToString text, as with SeqNumber.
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
		// Cardinality and count information
		public int GetIsIssuedMinCount() { return 1; }
		/// <summary>
		/// IsIssued is required exactly once.
		/// </summary>
		public int GetIsIssuedMaxCount() { return 1; }
		public int GetIsIssuedCount() 
		{
			return DomChildCount(NodeType.Element, "", "IsIssued");
		}

		// Has functions
		public bool HasIsIssued() 
		{
			return HasDomChild(NodeType.Element, "", "IsIssued");
		}



		/// <summary>
		/// IsIssued is required and parsed as a SchemaBoolean, so a missing element makes this
		/// lookup fail rather than default to false.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
		}

		public Altova.Types.SchemaBoolean GetIsIssued()
		{
			// IsIssued is required, so for conforming input index 0 holds the value.
			return GetIsIssuedAt(0);
		}


		public void RemoveIsIssuedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsIssued", index);
		}

		public void RemoveIsIssued()
		{
			// This clears the required flag entirely, so a new value must be added for the
			// document to conform.
			while (HasIsIssued())
				RemoveIsIssuedAt(0);
		}



		public void AddIsIssued(Altova.Types.SchemaBoolean newValue)
		{
			// The flag is stored as the text that SchemaBoolean.ToString produces, and
			// GetIsIssuedAt parses that text back.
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
		// Cardinality and count information
		public int GetIssueReasonMinCount() { return 1; }
		/// <summary>
		/// IssueReason is required exactly once.
		/// </summary>
		public int GetIssueReasonMaxCount() { return 1; }
		public int GetIssueReasonCount() 
		{
			return DomChildCount(NodeType.Element, "", "IssueReason");
		}

		// Has functions
		public bool HasIssueReason() 
		{
			return HasDomChild(NodeType.Element, "", "IssueReason");
		}



		public Altova.Types.SchemaString GetIssueReasonAt(int index)
		{
			// The reason comes back as free SchemaString text, with no fixed list of values
			// checked here.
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
			// Every IssueReason is removed, even though the schema needs exactly one.
			while (HasIssueReason())
				RemoveIssueReasonAt(0);
		}



		public void AddIssueReason(Altova.Types.SchemaString newValue)
		{
			// The reason is appended as text, after any existing IssueReason element.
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
		// Cardinality and count information
		public int GetIsRIBACrestHiddenMinCount() { return 0; }
		/// <summary>
		/// IsRIBACrestHidden is optional, with at most one.
		/// </summary>
		public int GetIsRIBACrestHiddenMaxCount() { return 1; }
		public int GetIsRIBACrestHiddenCount() 
		{
			return DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
		}

		// Has functions
		public bool HasIsRIBACrestHidden() 
		{
			return HasDomChild(NodeType.Element, "", "IsRIBACrestHidden");
		}



		/// <summary>
		/// Optional flag. Callers deciding the default when it is absent must test
		/// HasIsRIBACrestHidden themselves, because this getter does not.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
		}

		public Altova.Types.SchemaBoolean GetIsRIBACrestHidden()
		{
			// Only index 0 is read, and this is not guarded by HasIsRIBACrestHidden.
			return GetIsRIBACrestHiddenAt(0);
		}


		public void RemoveIsRIBACrestHiddenAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index);
		}

		public void RemoveIsRIBACrestHidden()
		{
			// Removing this optional flag is valid and leaves its default to the code that reads
			// it.
			while (HasIsRIBACrestHidden())
				RemoveIsRIBACrestHiddenAt(0);
		}



		public void AddIsRIBACrestHidden(Altova.Types.SchemaBoolean newValue)
		{
			// The flag is written as SchemaBoolean text, the same form the getter parses.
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
		// Cardinality and count information
		public int GetIssuedFormLogoIDMinCount() { return 0; }
		/// <summary>
		/// IssuedFormLogoID is optional, with at most one.
		/// </summary>
		public int GetIssuedFormLogoIDMaxCount() { return 1; }
		public int GetIssuedFormLogoIDCount() 
		{
			return DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
		}

		// Has functions
		public bool HasIssuedFormLogoID() 
		{
			return HasDomChild(NodeType.Element, "", "IssuedFormLogoID");
		}



		/// <summary>
		/// The logo identifier is kept as opaque string text, with no lookup or validation at this
		/// level.
		/// </summary>
		public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
		}

		public Altova.Types.SchemaString GetIssuedFormLogoID()
		{
			// This reads index 0, so check HasIssuedFormLogoID first because the element is
			// optional.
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
			// The identifier is appended as the SchemaString's text, without any check.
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

		#region Items accessor methods
		// Cardinality and count information
		public int GetItemsMinCount() { return 1; }
		/// <summary>
		/// Items is required exactly once despite its plural name, and any list of entries sits
		/// inside the single ItemType.
		/// </summary>
		public int GetItemsMaxCount() { return 1; }
		public int GetItemsCount() 
		{
			return DomChildCount(NodeType.Element, "", "Items");
		}

		// Has functions
		public bool HasItems() 
		{
			return HasDomChild(NodeType.Element, "", "Items");
		}



		public ItemType GetItemsAt(int index)
		{
			// The one Items element comes back as an ItemType over the found node.
			return new ItemType(GetDomChildAt(NodeType.Element, "", "Items", index));
		}

		public ItemType GetItems()
		{
			return GetItemsAt(0);
		}


		public void RemoveItemsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Items", index);
		}

		public void RemoveItems()
		{
			// Removing Items leaves the document without this required child until AddItems runs.
			while (HasItems())
				RemoveItemsAt(0);
		}



		public void AddItems(ItemType newValue)
		{
			// The new Items element is built from the given ItemType. A second call would exceed
			// the maximum of one.
			AppendDomElement("", "Items", newValue);
		}

		public void InsertItemsAt(ItemType newValue, int index)
		{
			InsertDomElementAt("", "Items", index, newValue);
		}

		public void ReplaceItemsAt(ItemType newValue, int index)
		{
			ReplaceDomElementAt("", "Items", index, newValue);
		}
		#endregion // Items accessor methods

		#region AdjustedContractSum accessor methods
		// Cardinality and count information
		public int GetAdjustedContractSumMinCount() { return 1; }
		/// <summary>
		/// AdjustedContractSum is required exactly once.
		/// </summary>
		public int GetAdjustedContractSumMaxCount() { return 1; }
		public int GetAdjustedContractSumCount() 
		{
			return DomChildCount(NodeType.Element, "", "AdjustedContractSum");
		}

		// Has functions
		public bool HasAdjustedContractSum() 
		{
			return HasDomChild(NodeType.Element, "", "AdjustedContractSum");
		}



		/// <summary>
		/// The sum is a structured MonetaryValueType, not a number, so amount and any qualifiers
		/// are read through that wrapper.
		/// </summary>
		public MonetaryValueType GetAdjustedContractSumAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "AdjustedContractSum", index));
		}

		public MonetaryValueType GetAdjustedContractSum()
		{
			// The sum is required, so for conforming input this index-0 read finds it.
			return GetAdjustedContractSumAt(0);
		}


		public void RemoveAdjustedContractSumAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AdjustedContractSum", index);
		}

		public void RemoveAdjustedContractSum()
		{
			while (HasAdjustedContractSum())
				RemoveAdjustedContractSumAt(0);
		}



		public void AddAdjustedContractSum(MonetaryValueType newValue)
		{
			// The sum is attached as an element built from the given MonetaryValueType.
			AppendDomElement("", "AdjustedContractSum", newValue);
		}

		public void InsertAdjustedContractSumAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "AdjustedContractSum", index, newValue);
		}

		public void ReplaceAdjustedContractSumAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "AdjustedContractSum", index, newValue);
		}
		#endregion // AdjustedContractSum accessor methods

		#region HasCosting accessor methods
		// Cardinality and count information
		public int GetHasCostingMinCount() { return 1; }
		/// <summary>
		/// HasCosting is required exactly once.
		/// </summary>
		public int GetHasCostingMaxCount() { return 1; }
		public int GetHasCostingCount() 
		{
			return DomChildCount(NodeType.Element, "", "HasCosting");
		}

		// Has functions
		public bool HasHasCosting() 
		{
			return HasDomChild(NodeType.Element, "", "HasCosting");
		}



		/// <summary>
		/// HasCosting is a required flag stored as element text. Its accessor is named
		/// HasHasCosting because every presence test is "Has" plus the element name.
		/// </summary>
		public Altova.Types.SchemaBoolean GetHasCostingAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "HasCosting", index)));
		}

		public Altova.Types.SchemaBoolean GetHasCosting()
		{
			// Required flag, read from index 0 and parsed as a SchemaBoolean.
			return GetHasCostingAt(0);
		}


		public void RemoveHasCostingAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "HasCosting", index);
		}

		public void RemoveHasCosting()
		{
			// The loop condition uses HasHasCosting, the presence test for this element, and not
			// the flag's value. A stored value of false still counts as present and is removed.
			while (HasHasCosting())
				RemoveHasCostingAt(0);
		}



		public void AddHasCosting(Altova.Types.SchemaBoolean newValue)
		{
			// The flag is written as SchemaBoolean text, in the same way as the other boolean
			// children.
			AppendDomChild(NodeType.Element, "", "HasCosting", newValue.ToString());
		}

		public void InsertHasCostingAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "HasCosting", index, newValue.ToString());
		}

		public void ReplaceHasCostingAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			// Replace rewrites the text of the HasCosting element at the index and keeps the count
			// unchanged.
			ReplaceDomChildAt(NodeType.Element, "", "HasCosting", index, newValue.ToString());
		}

		#endregion // HasCosting accessor methods

	} // ArchitectsInstructionType class
} // namespace CaltaDor
