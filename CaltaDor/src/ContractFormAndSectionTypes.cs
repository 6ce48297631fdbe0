/*
 * Two typed wrappers over XML DOM nodes, where each child element name gets its own group of
 * count, read, remove, add, insert and replace methods that pass that name to the inherited
 * Altova.Node helpers. Simple-valued children (SchemaString, FormOfContractType) are read by
 * parsing the element's text and written by passing newValue.ToString() to the DomChild helpers.
 * Structured children (FormDescriptor, MonetaryValueType, DamagesType) are read as wrappers built
 * on the child element node and written with the DomElement helpers, which take the wrapper
 * itself. AdjustPrefix visits each known child name in a fixed order and recurses into the
 * structured ones. The Min/Max count methods return constants, and none of the add or insert
 * methods here consult them, so callers must enforce those bounds themselves.
 */
namespace CaltaDor {
	using System;
	using Altova.Types;
	
	/// <summary>
	/// Wraps an element whose children are FormOfContractType (bounds 1..1), Form (0..unbounded)
	/// and GenericContractName (0..1), according to the count methods below.
	/// </summary>
	public class ContractFormType : Altova.Node
	{
		#region Forward constructors

		/// <summary>
		/// Each constructor passes its argument to the matching Altova.Node base constructor, so
		/// this class adds no state of its own and everything it reads or writes lives in the
		/// underlying DOM.
		/// </summary>
		public ContractFormType() : base() {}
		public ContractFormType(System.Xml.XmlDocument doc) : base(doc) {}
		public ContractFormType(System.Xml.XmlNode node) : base(node) {}
		public ContractFormType(Altova.Node node) : base(node) {}

		#endregion // Forward constructors
		/// <summary>
		/// Makes three passes, one per child name, and calls InternalAdjustPrefix on every matching
		/// element. Only Form children go a level deeper, because they are structured and have
		/// descendants of their own. Plain text children need only their own node handled.
		/// </summary>
		public override void AdjustPrefix()
		{
			// The count is taken once before each loop, and the loop body never adds or removes
			// children, so indexes 0..count-1 stay valid throughout. With no matching children,
			// count is 0 and the loop is skipped.
			int count = DomChildCount(NodeType.Element, "", "FormOfContractType");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "FormOfContractType", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			count = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				{
					InternalAdjustPrefix(DOMNode, true);
					// The wrapper is built on the same DOM node that was just adjusted, so
					// FormDescriptor.AdjustPrefix continues the walk into that Form element's own
					// children.
					FormDescriptor tmp = new FormDescriptor(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			count = DomChildCount(NodeType.Element, "", "GenericContractName");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "GenericContractName", i);
				InternalAdjustPrefix(DOMNode, true);
			}
		}
	
		// methods for 'FormOfContractType' element used as (unbounded) list 
		public int GetFormOfContractTypeMinCount() {
			// The lower and upper bounds are both hard-coded to 1, so exactly one
			// FormOfContractType is expected, whatever the list comment above says.
			// GetFormOfContractTypeCount reports what the document actually holds, which can
			// differ from these bounds.
			return 1;
		}

		public int GetFormOfContractTypeMaxCount() {
			return 1;
		}

		/// <summary>
		/// Recounts the live DOM on every call, so the result reflects any add or remove made
		/// earlier through this wrapper.
		/// </summary>
		public int GetFormOfContractTypeCount() {
			return DomChildCount(NodeType.Element, "", "FormOfContractType");
		}

		public bool HasFormOfContractType() {
			return HasDomChild(NodeType.Element, "", "FormOfContractType");
		}

		/// <summary>
		/// Fetches the index-th FormOfContractType element, takes its text value, and constructs a
		/// FormOfContractType from that text. The result is built from the text, not tied to the
		/// node, so changing it does not update the document; use ReplaceFormOfContractTypeAt for
		/// that.
		/// </summary>
		public FormOfContractType GetFormOfContractTypeAt(int index) {
			return new FormOfContractType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FormOfContractType", index)));
		}

		/// <summary>
		/// Shorthand for index 0. Check HasFormOfContractType first if the element may be missing.
		/// </summary>
		public FormOfContractType GetFormOfContractType() {
			return GetFormOfContractTypeAt(0);
		}
		
		public void RemoveFormOfContractTypeAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "FormOfContractType", index);
		}

		/// <summary>
		/// Removes at index 0 repeatedly until HasFormOfContractType is false, so every matching
		/// child goes regardless of how many there are. For example, with two children the loop
		/// runs twice: 2 → 1 → 0. With none, it does nothing.
		/// </summary>
		public void RemoveFormOfContractType() {
			while (HasFormOfContractType())
				RemoveFormOfContractTypeAt(0);
		}
		
		public void AddFormOfContractType(FormOfContractType newValue) {
			// The value is stored as the text of a new FormOfContractType element. A null newValue
			// throws NullReferenceException at ToString, before the DOM is touched. Because the
			// bounds are 1..1, calling this when one already exists yields two.
			AppendDomChild(NodeType.Element, "", "FormOfContractType", newValue.ToString());
		}
		
		public void InsertFormOfContractTypeAt(FormOfContractType newValue, int index) {
			// Same text serialization as AddFormOfContractType, but the new element is placed at
			// the given index instead of being appended.
			InsertDomChildAt(NodeType.Element, "", "FormOfContractType", index, newValue.ToString());
		}
		
		public void ReplaceFormOfContractTypeAt(FormOfContractType newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "FormOfContractType", index, newValue.ToString());
		}

		// methods for 'Form' element used as (unbounded) list 
		public int GetFormMinCount() {
			// Form is optional, and the upper bound of System.Int32.MaxValue is how this class
			// expresses "unbounded".
			return 0;
		}

		public int GetFormMaxCount() {
			return System.Int32.MaxValue;
		}

		public int GetFormCount() {
			return DomChildCount(NodeType.Element, "", "Form");
		}

		public bool HasForm() {
			return HasDomChild(NodeType.Element, "", "Form");
		}

		/// <summary>
		/// Unlike the text accessors, this does not read a value. It hands the Form element node
		/// itself to FormDescriptor, so reads and edits go through that wrapper's own methods.
		/// </summary>
		public FormDescriptor GetFormAt(int index) {
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}

		public FormDescriptor GetForm() {
			return GetFormAt(0);
		}
		
		public void RemoveFormAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}

		/// <summary>
		/// Same remove-at-zero loop as RemoveFormOfContractType. For three Form children it makes
		/// three calls, and then HasForm becomes false.
		/// </summary>
		public void RemoveForm() {
			while (HasForm())
				RemoveFormAt(0);
		}
		
		public void AddForm(FormDescriptor newValue) {
			// A structured value is passed as a node wrapper to AppendDomElement, not turned into
			// a string, so its nested content goes into the document as a new Form element.
			AppendDomElement("", "Form", newValue);
		}
		
		public void InsertFormAt(FormDescriptor newValue, int index) {
			InsertDomElementAt("", "Form", index, newValue);
		}
		
		public void ReplaceFormAt(FormDescriptor newValue, int index) {
			ReplaceDomElementAt("", "Form", index, newValue);
		}

		// methods for 'GenericContractName' element used as (unbounded) list 
		public int GetGenericContractNameMinCount() {
			// GenericContractName is optional and at most one is expected (0..1).
			return 0;
		}

		public int GetGenericContractNameMaxCount() {
			return 1;
		}

		public int GetGenericContractNameCount() {
			return DomChildCount(NodeType.Element, "", "GenericContractName");
		}

		public bool HasGenericContractName() {
			return HasDomChild(NodeType.Element, "", "GenericContractName");
		}

		/// <summary>
		/// Parses the element's text into a SchemaString, the same way the FormOfContractType
		/// getter does.
		/// </summary>
		public SchemaString GetGenericContractNameAt(int index) {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "GenericContractName", index)));
		}

		public SchemaString GetGenericContractName() {
			return GetGenericContractNameAt(0);
		}
		
		public void RemoveGenericContractNameAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "GenericContractName", index);
		}

		public void RemoveGenericContractName() {
			while (HasGenericContractName())
				RemoveGenericContractNameAt(0);
		}
		
		public void AddGenericContractName(SchemaString newValue) {
			// Writes newValue.ToString() as the element text. Nothing here checks the maximum of
			// 1, so repeated calls produce several GenericContractName elements.
			AppendDomChild(NodeType.Element, "", "GenericContractName", newValue.ToString());
		}
		
		public void InsertGenericContractNameAt(SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "GenericContractName", index, newValue.ToString());
		}
		
		public void ReplaceGenericContractNameAt(SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "GenericContractName", index, newValue.ToString());
		}
	}


	/// <summary>
	/// Wraps an element with nine child names. Description, SectionValue, PossessionDate,
	/// ProgrammedCompletion, Damages, Defects and Reference each have bounds 1..1, while
	/// RevisedCompletion and ActualCompletion have bounds 0..1. Dates are kept as SchemaString text
	/// and are not parsed here.
	/// </summary>
	public class ContractSectionType : Altova.Node
	{
		#region Forward constructors

		/// <summary>
		/// As in ContractFormType, the constructors only forward to Altova.Node, and all data stays
		/// in the wrapped DOM.
		/// </summary>
		public ContractSectionType() : base() {}
		public ContractSectionType(System.Xml.XmlDocument doc) : base(doc) {}
		public ContractSectionType(System.Xml.XmlNode node) : base(node) {}
		public ContractSectionType(Altova.Node node) : base(node) {}

		#endregion // Forward constructors
		/// <summary>
		/// Makes nine passes in declaration order. SectionValue, Damages and Defects are the
		/// structured children, so after their own prefix is adjusted they are wrapped and their
		/// AdjustPrefix walks their descendants. The other six are text-only and need just
		/// InternalAdjustPrefix.
		/// </summary>
		public override void AdjustPrefix()
		{
			int count = DomChildCount(NodeType.Element, "", "Description");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Description", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			count = DomChildCount(NodeType.Element, "", "SectionValue");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SectionValue", i);
				{
					InternalAdjustPrefix(DOMNode, true);
					// The SectionValue node is wrapped as MonetaryValueType so that its nested
					// children get their prefixes adjusted too.
					MonetaryValueType tmp = new MonetaryValueType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			count = DomChildCount(NodeType.Element, "", "PossessionDate");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "PossessionDate", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			count = DomChildCount(NodeType.Element, "", "ProgrammedCompletion");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ProgrammedCompletion", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			count = DomChildCount(NodeType.Element, "", "RevisedCompletion");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "RevisedCompletion", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			count = DomChildCount(NodeType.Element, "", "ActualCompletion");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ActualCompletion", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			count = DomChildCount(NodeType.Element, "", "Damages");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Damages", i);
				{
					InternalAdjustPrefix(DOMNode, true);
					DamagesType tmp = new DamagesType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			count = DomChildCount(NodeType.Element, "", "Defects");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Defects", i);
				{
					InternalAdjustPrefix(DOMNode, true);
					// Defects elements are wrapped with DamagesType, the same type used for
					// Damages, so both go through the same nested adjustment.
					DamagesType tmp = new DamagesType(DOMNode);
					tmp.AdjustPrefix();
				}
			}
			count = DomChildCount(NodeType.Element, "", "Reference");
			for (int i = 0; i < count; ++i) {
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Reference", i);
				InternalAdjustPrefix(DOMNode, true);
			}
		}
	
		// methods for 'Description' element used as (unbounded) list 
		public int GetDescriptionMinCount() {
			// Bounds are fixed at exactly one Description. Because the add methods do not check
			// this, GetDescriptionCount is the way to find out what is actually present.
			return 1;
		}

		public int GetDescriptionMaxCount() {
			return 1;
		}

		public int GetDescriptionCount() {
			return DomChildCount(NodeType.Element, "", "Description");
		}

		public bool HasDescription() {
			return HasDomChild(NodeType.Element, "", "Description");
		}

		/// <summary>
		/// The Description element's text value becomes a SchemaString. The index counts only
		/// Description children.
		/// </summary>
		public SchemaString GetDescriptionAt(int index) {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Description", index)));
		}

		public SchemaString GetDescription() {
			return GetDescriptionAt(0);
		}
		
		public void RemoveDescriptionAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Description", index);
		}

		public void RemoveDescription() {
			while (HasDescription())
				RemoveDescriptionAt(0);
		}
		
		public void AddDescription(SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "Description", newValue.ToString());
		}
		
		public void InsertDescriptionAt(SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "Description", index, newValue.ToString());
		}
		
		public void ReplaceDescriptionAt(SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "Description", index, newValue.ToString());
		}

		// methods for 'SectionValue' element used as (unbounded) list 
		public int GetSectionValueMinCount() {
			return 1;
		}

		public int GetSectionValueMaxCount() {
			return 1;
		}

		public int GetSectionValueCount() {
			return DomChildCount(NodeType.Element, "", "SectionValue");
		}

		public bool HasSectionValue() {
			return HasDomChild(NodeType.Element, "", "SectionValue");
		}

		/// <summary>
		/// Returns a MonetaryValueType built on the SectionValue element node, not on its text,
		/// because the value is structured.
		/// </summary>
		public MonetaryValueType GetSectionValueAt(int index) {
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SectionValue", index));
		}

		public MonetaryValueType GetSectionValue() {
			return GetSectionValueAt(0);
		}
		
		public void RemoveSectionValueAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "SectionValue", index);
		}

		public void RemoveSectionValue() {
			while (HasSectionValue())
				RemoveSectionValueAt(0);
		}
		
		public void AddSectionValue(MonetaryValueType newValue) {
			// The MonetaryValueType wrapper is handed to AppendDomElement, which adds it as a
			// SectionValue child.
			AppendDomElement("", "SectionValue", newValue);
		}
		
		public void InsertSectionValueAt(MonetaryValueType newValue, int index) {
			InsertDomElementAt("", "SectionValue", index, newValue);
		}
		
		public void ReplaceSectionValueAt(MonetaryValueType newValue, int index) {
			ReplaceDomElementAt("", "SectionValue", index, newValue);
		}

		// methods for 'PossessionDate' element used as (unbounded) list 
		public int GetPossessionDateMinCount() {
			return 1;
		}

		public int GetPossessionDateMaxCount() {
			return 1;
		}

		public int GetPossessionDateCount() {
			return DomChildCount(NodeType.Element, "", "PossessionDate");
		}

		public bool HasPossessionDate() {
			return HasDomChild(NodeType.Element, "", "PossessionDate");
		}

		/// <summary>
		/// PossessionDate is read as raw text into a SchemaString, so any date format checking is
		/// left to the caller.
		/// </summary>
		public SchemaString GetPossessionDateAt(int index) {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "PossessionDate", index)));
		}

		public SchemaString GetPossessionDate() {
			return GetPossessionDateAt(0);
		}
		
		public void RemovePossessionDateAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "PossessionDate", index);
		}

		/// <summary>
		/// Clears every PossessionDate child by repeatedly removing index 0, even though at most
		/// one is expected.
		/// </summary>
		public void RemovePossessionDate() {
			while (HasPossessionDate())
				RemovePossessionDateAt(0);
		}
		
		public void AddPossessionDate(SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "PossessionDate", newValue.ToString());
		}
		
		public void InsertPossessionDateAt(SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "PossessionDate", index, newValue.ToString());
		}
		
		public void ReplacePossessionDateAt(SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "PossessionDate", index, newValue.ToString());
		}

		// methods for 'ProgrammedCompletion' element used as (unbounded) list 
		public int GetProgrammedCompletionMinCount() {
			return 1;
		}

		public int GetProgrammedCompletionMaxCount() {
			return 1;
		}

		public int GetProgrammedCompletionCount() {
			return DomChildCount(NodeType.Element, "", "ProgrammedCompletion");
		}

		public bool HasProgrammedCompletion() {
			return HasDomChild(NodeType.Element, "", "ProgrammedCompletion");
		}

		/// <summary>
		/// ProgrammedCompletion is handled the same way as PossessionDate: text is read into a
		/// SchemaString, and no date parsing happens here.
		/// </summary>
		public SchemaString GetProgrammedCompletionAt(int index) {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index)));
		}

		public SchemaString GetProgrammedCompletion() {
			return GetProgrammedCompletionAt(0);
		}
		
		public void RemoveProgrammedCompletionAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index);
		}

		public void RemoveProgrammedCompletion() {
			while (HasProgrammedCompletion())
				RemoveProgrammedCompletionAt(0);
		}
		
		public void AddProgrammedCompletion(SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "ProgrammedCompletion", newValue.ToString());
		}
		
		public void InsertProgrammedCompletionAt(SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index, newValue.ToString());
		}
		
		public void ReplaceProgrammedCompletionAt(SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index, newValue.ToString());
		}

		// methods for 'RevisedCompletion' element used as (unbounded) list 
		public int GetRevisedCompletionMinCount() {
			// RevisedCompletion may be absent (min 0). Test HasRevisedCompletion before calling
			// GetRevisedCompletion.
			return 0;
		}

		public int GetRevisedCompletionMaxCount() {
			return 1;
		}

		public int GetRevisedCompletionCount() {
			return DomChildCount(NodeType.Element, "", "RevisedCompletion");
		}

		public bool HasRevisedCompletion() {
			return HasDomChild(NodeType.Element, "", "RevisedCompletion");
		}

		public SchemaString GetRevisedCompletionAt(int index) {
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RevisedCompletion", index)));
		}

		/// <summary>
		/// Index 0 is the only meaningful position, because the maximum is 1.
		/// </summary>
		public SchemaString GetRevisedCompletion() {
			return GetRevisedCompletionAt(0);
		}
		
		public void RemoveRevisedCompletionAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "RevisedCompletion", index);
		}

		public void RemoveRevisedCompletion() {
			while (HasRevisedCompletion())
				RemoveRevisedCompletionAt(0);
		}
		
		public void AddRevisedCompletion(SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "RevisedCompletion", newValue.ToString());
		}
		
		public void InsertRevisedCompletionAt(SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "RevisedCompletion", index, newValue.ToString());
		}
		
		public void ReplaceRevisedCompletionAt(SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "RevisedCompletion", index, newValue.ToString());
		}

		// methods for 'ActualCompletion' element used as (unbounded) list 
		public int GetActualCompletionMinCount() {
			// ActualCompletion is optional like RevisedCompletion, with bounds 0..1.
			return 0;
		}

		public int GetActualCompletionMaxCount() {
			return 1;
		}

		public int GetActualCompletionCount() {
			return DomChildCount(NodeType.Element, "", "ActualCompletion");
		}

		public bool HasActualCompletion() {
			return HasDomChild(NodeType.Element, "", "ActualCompletion");
		}

		public SchemaString GetActualCompletionAt(int index) {
			// The completion text is wrapped unparsed in a SchemaString.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ActualCompletion", index)));
		}

		public SchemaString GetActualCompletion() {
			return GetActualCompletionAt(0);
		}
		
		public void RemoveActualCompletionAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "ActualCompletion", index);
		}

		public void RemoveActualCompletion() {
			while (HasActualCompletion())
				RemoveActualCompletionAt(0);
		}
		
		public void AddActualCompletion(SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "ActualCompletion", newValue.ToString());
		}
		
		public void InsertActualCompletionAt(SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "ActualCompletion", index, newValue.ToString());
		}
		
		public void ReplaceActualCompletionAt(SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "ActualCompletion", index, newValue.ToString());
		}

		// methods for 'Damages' element used as (unbounded) list 
		public int GetDamagesMinCount() {
			return 1;
		}

		public int GetDamagesMaxCount() {
			return 1;
		}

		public int GetDamagesCount() {
			return DomChildCount(NodeType.Element, "", "Damages");
		}

		public bool HasDamages() {
			return HasDomChild(NodeType.Element, "", "Damages");
		}

		/// <summary>
		/// Returns a DamagesType wrapper on the Damages element node, so its nested fields are
		/// reached through that type.
		/// </summary>
		public DamagesType GetDamagesAt(int index) {
			return new DamagesType(GetDomChildAt(NodeType.Element, "", "Damages", index));
		}

		public DamagesType GetDamages() {
			return GetDamagesAt(0);
		}
		
		public void RemoveDamagesAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Damages", index);
		}

		public void RemoveDamages() {
			// Removes every Damages child. After this the required count of 1 is no longer met
			// until AddDamages is called.
			while (HasDamages())
				RemoveDamagesAt(0);
		}
		
		public void AddDamages(DamagesType newValue) {
			AppendDomElement("", "Damages", newValue);
		}
		
		public void InsertDamagesAt(DamagesType newValue, int index) {
			InsertDomElementAt("", "Damages", index, newValue);
		}
		
		public void ReplaceDamagesAt(DamagesType newValue, int index) {
			ReplaceDomElementAt("", "Damages", index, newValue);
		}

		// methods for 'Defects' element used as (unbounded) list 
		public int GetDefectsMinCount() {
			return 1;
		}

		public int GetDefectsMaxCount() {
			return 1;
		}

		public int GetDefectsCount() {
			return DomChildCount(NodeType.Element, "", "Defects");
		}

		public bool HasDefects() {
			return HasDomChild(NodeType.Element, "", "Defects");
		}

		/// <summary>
		/// Defects shares DamagesType with Damages, so the same wrapper reads both; the two differ
		/// only in the element name used.
		/// </summary>
		public DamagesType GetDefectsAt(int index) {
			return new DamagesType(GetDomChildAt(NodeType.Element, "", "Defects", index));
		}

		public DamagesType GetDefects() {
			return GetDefectsAt(0);
		}
		
		public void RemoveDefectsAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Defects", index);
		}

		public void RemoveDefects() {
			while (HasDefects())
				RemoveDefectsAt(0);
		}
		
		public void AddDefects(DamagesType newValue) {
			// Appends the DamagesType wrapper as a Defects element. The element name, not the
			// wrapper type, decides which list it joins.
			AppendDomElement("", "Defects", newValue);
		}
		
		public void InsertDefectsAt(DamagesType newValue, int index) {
			InsertDomElementAt("", "Defects", index, newValue);
		}
		
		public void ReplaceDefectsAt(DamagesType newValue, int index) {
			ReplaceDomElementAt("", "Defects", index, newValue);
		}

		// methods for 'Reference' element used as (unbounded) list 
		public int GetReferenceMinCount() {
			// Reference is required exactly once and is stored as plain text.
			return 1;
		}

		public int GetReferenceMaxCount() {
			return 1;
		}

		public int GetReferenceCount() {
			return DomChildCount(NodeType.Element, "", "Reference");
		}

		public bool HasReference() {
			return HasDomChild(NodeType.Element, "", "Reference");
		}

		public SchemaString GetReferenceAt(int index) {
			// Reads the Reference element's text into a SchemaString.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Reference", index)));
		}

		public SchemaString GetReference() {
			return GetReferenceAt(0);
		}
		
		public void RemoveReferenceAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "Reference", index);
		}

		public void RemoveReference() {
			while (HasReference())
				RemoveReferenceAt(0);
		}
		
		public void AddReference(SchemaString newValue) {
			// A null newValue throws NullReferenceException at ToString, before any element is
			// added.
			AppendDomChild(NodeType.Element, "", "Reference", newValue.ToString());
		}
		
		public void InsertReferenceAt(SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "Reference", index, newValue.ToString());
		}
		
		public void ReplaceReferenceAt(SchemaString newValue, int index) {
			// Replaces the Reference at the given index with a new element whose text is
			// newValue.ToString(), leaving the count unchanged.
			ReplaceDomChildAt(NodeType.Element, "", "Reference", index, newValue.ToString());
		}
	}
}
