/*
 * Wraps one XML node and exposes its IsConvertedForm attribute and its child elements as typed,
 * list-like accessors. The class keeps no fields of its own, so every read and write goes through
 * the Altova.Node helpers to the underlying DOM, always with an empty namespace string and the
 * local name. Each name gets the same set of members: fixed minimum and maximum counts, a live
 * count, a presence test, indexed get, remove, append, insert and replace, and shortcuts for the
 * first occurrence and for removing all. Simple values travel as text, parsed into SchemaBoolean,
 * SchemaString or SchemaLong on read and written back with ToString, while complex children come
 * back as new wrapper objects built over the child node. AdjustPrefix walks the attribute and
 * every child name in turn and recurses into complex children through their own wrappers.
 */
using System;
using Altova.Types;
using Altova;


namespace CaltaDor
{

	// RevisionToCompletionDateType
	public class RevisionToCompletionDateType : Altova.Node
	{
		/// <summary>
		/// Each of the four constructors only forwards its argument to the matching Altova.Node
		/// base constructor. The wrapper can start empty, from a document, from a DOM node, or from
		/// another wrapper's node, and none of them does setup of its own.
		/// </summary>
		public RevisionToCompletionDateType() : base()
		{
		}
		public RevisionToCompletionDateType(System.Xml.XmlDocument doc) : base(doc)
		{
		}
		public RevisionToCompletionDateType(System.Xml.XmlNode node) : base(node)
		{
		}
		public RevisionToCompletionDateType(Altova.Node node) : base(node)
		{
		}

		/// <summary>
		/// Visits names in a fixed order, the same order as the accessor groups below: the
		/// IsConvertedForm attribute first, then each element name. Every matching node goes
		/// through InternalAdjustPrefix, and the second argument is false only for the attribute
		/// and true for all elements. Some names have their own wrapper class. For those, the node
		/// is also wrapped and that wrapper's AdjustPrefix is called, so the pass reaches nested
		/// content. Plain-value children get only the single call.
		/// </summary>
		public override void AdjustPrefix()
		{
			{
			// Each name sits in its own brace block so nCount and DOMNode can be declared again
			// for the next name. When there are no matches, nCount is 0 and the loop body never
			// runs.
			int nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
				// The only call in this method with false, because this is an attribute node
				// rather than an element.
				InternalAdjustPrefix(DOMNode, false);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				// The element's own prefix is handled first, then the nested pass below runs on
				// its children through the FormDescriptor wrapper.
				InternalAdjustPrefix(DOMNode, true);
				// The temporary wrapper exists only to call AdjustPrefix on the Form subtree and
				// is not kept afterwards.
				FormDescriptor tmp = new FormDescriptor(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
				// IssueDate holds a plain string value, so there is no nested pass, only the call
				// on the element itself.
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "SeqNumber", i);
				// SeqNumber is a plain numeric value, and like the other simple names it gets no
				// wrapper or recursion.
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
				InternalAdjustPrefix(DOMNode, true);
				// ContactType serves IssuedBy here and also Employer, Contractor and Works below.
				// A change to ContactType.AdjustPrefix affects all four of these names.
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
				// IssuedTo is the only name here without an upper limit of one, so this loop may
				// run many times. Each occurrence gets its own IssuedToType pass.
				InternalAdjustPrefix(DOMNode, true);
				IssuedToType tmp = new IssuedToType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "Employer");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
				InternalAdjustPrefix(DOMNode, true);
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "Contractor");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
				InternalAdjustPrefix(DOMNode, true);
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; i++)
			{
				// Works is required, unlike Employer and Contractor, yet it is wrapped with the
				// same ContactType for recursion.
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				InternalAdjustPrefix(DOMNode, true);
				ContactType tmp = new ContactType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "ContractDated");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "ContractReference");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "ContractReference", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "DateCreated");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DateCreated", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "DraftNumber", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsIssued");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsIssued", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IssueReason");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssueReason", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "Section");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Section", i);
				InternalAdjustPrefix(DOMNode, true);
				// Section children are recursed into through SectionType, so its own AdjustPrefix
				// decides how deep the pass goes.
				SectionType tmp = new SectionType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "OrigCompDate");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "OrigCompDate", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsLater");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsLater", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsEarlier");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsEarlier", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsConfirmed");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsConfirmed", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "NewCompDate");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "NewCompDate", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsRelEvent");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsRelEvent", i);
				InternalAdjustPrefix(DOMNode, true);
				// IsRelEvent looks like a flag by name, but it is a complex child with its own
				// wrapper and nested pass.
				IsRelEventType tmp = new IsRelEventType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsInstruction");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsInstruction", i);
				InternalAdjustPrefix(DOMNode, true);
				// IsInstruction is treated like IsRelEvent: it is complex and is recursed into
				// through IsInstructionType.
				IsInstructionType tmp = new IsInstructionType(DOMNode);
				tmp.AdjustPrefix();
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "IsReviewed");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "IsReviewed", i);
				InternalAdjustPrefix(DOMNode, true);
			}
			}
			{
			int nCount = DomChildCount(NodeType.Element, "", "Notes");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Notes", i);
				// Notes is the last name visited, and its plain text value gets no nested pass.
				InternalAdjustPrefix(DOMNode, true);
			}
			}
		}

/// <summary>
/// MinCount and MaxCount return fixed numbers for how many occurrences a name may have. Nothing in
/// this class reads them, and the Add and Insert methods do not compare against them.
/// IsConvertedForm is both required and single.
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
/// Counts the matching nodes on every call, so the result follows the document as children are
/// added or removed. MinCount and MaxCount, by contrast, never change.
/// </summary>
public int GetIsConvertedFormCount()
{
	return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
}

/// <summary>
/// Presence test only. Use it before GetIsConvertedForm when the attribute may be absent, since
/// that shortcut always asks for index 0.
/// </summary>
public bool HasIsConvertedForm()
{
	return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
}

/// <summary>
/// Reads the text of the attribute at the given zero-based index and parses it into a
/// SchemaBoolean.
/// </summary>
public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
{
	return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
}

/// <summary>
/// Shortcut for index 0, which fits the single allowed occurrence.
/// </summary>
public Altova.Types.SchemaBoolean GetIsConvertedForm()
{
		return GetIsConvertedFormAt(0);
}

public void RemoveIsConvertedFormAt(int index)
{
	RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
}

/// <summary>
/// Removes the entry at index 0 until HasIsConvertedForm turns false. After each removal the next
/// match moves up to index 0, so with 3 present the loop runs 3 times, and with none it does
/// nothing.
/// </summary>
public void RemoveIsConvertedForm()
{
	while (HasIsConvertedForm())
		RemoveIsConvertedFormAt(0);
}

/// <summary>
/// The value reaches the DOM as the text from SchemaBoolean.ToString, so reading it back goes
/// through the same parse as GetIsConvertedFormAt.
/// </summary>
public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
{
	AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
}

/// <summary>
/// The index counts only IsConvertedForm nodes, not other attributes or elements.
/// </summary>
public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
{
	InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
}

/// <summary>
/// Overwrites the value at the index in place, where Add would create a new occurrence.
/// </summary>
public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
{
	ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
}

/// <summary>
/// Form is required and single, like IsConvertedForm, but it is an element with a complex type.
/// </summary>
public int GetFormMinCount()
{
	return 1;
}

public int GetFormMaxCount()
{
	return 1;
}

/// <summary>
/// Counts only child elements named Form. The attribute and other children never add to this
/// number.
/// </summary>
public int GetFormCount()
{
	return DomChildCount(NodeType.Element, "", "Form");
}

public bool HasForm()
{
	return HasDomChild(NodeType.Element, "", "Form");
}

/// <summary>
/// Builds a new FormDescriptor over the child element on every call, so two calls return two
/// separate wrapper objects for the same index.
/// </summary>
public CaltaDor.FormDescriptor GetFormAt(int index)
{
	return new CaltaDor.FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
}

/// <summary>
/// First Form only; check HasForm first if the element may be missing.
/// </summary>
public CaltaDor.FormDescriptor GetForm()
{
		return GetFormAt(0);
}

public void RemoveFormAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "Form", index);
}

/// <summary>
/// Same pattern as the other RemoveAll loops: it removes index 0 repeatedly until HasForm is false.
/// </summary>
public void RemoveForm()
{
	while (HasForm())
		RemoveFormAt(0);
}

/// <summary>
/// Complex children are added through AppendDomElement with the wrapper itself, not as text the way
/// simple values are.
/// </summary>
public void AddForm(CaltaDor.FormDescriptor newValue)
{
	AppendDomElement("", "Form", newValue);
}

/// <summary>
/// The position is among Form elements only, counted from zero.
/// </summary>
public void InsertFormAt(CaltaDor.FormDescriptor newValue, int index)
{
	InsertDomElementAt("", "Form", index, newValue);
}

/// <summary>
/// Replaces the Form element at the index using the given wrapper's content, through
/// ReplaceDomElementAt.
/// </summary>
public void ReplaceFormAt(CaltaDor.FormDescriptor newValue, int index)
{
	ReplaceDomElementAt("", "Form", index, newValue);
}

/// <summary>
/// IssueDate is optional: at most one, and possibly none.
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
/// Dates in this class are SchemaString, so the stored text comes back as it is, with no date
/// parsing or format check here.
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

/// <summary>
/// Clears every IssueDate, whether there is the usual one or more.
/// </summary>
public void RemoveIssueDate()
{
	while (HasIssueDate())
		RemoveIssueDateAt(0);
}

/// <summary>
/// Each call adds another IssueDate element rather than changing the first. For example, two
/// AddIssueDate calls leave GetIssueDateCount at 2 even though GetIssueDateMaxCount returns 1.
/// ReplaceIssueDateAt with index 0 changes an existing value instead.
/// </summary>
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

/// <summary>
/// SeqNumber is optional and single.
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
/// The text is parsed into a SchemaLong on read, so non-numeric content surfaces in that type's
/// constructor, not here.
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
/// Written through SchemaLong.ToString, which is the text the next GetSeqNumberAt will parse.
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

/// <summary>
/// IssuedBy is optional and single, and it is typed as ContactType.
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
/// Returns a fresh ContactType wrapper over the indexed IssuedBy element. Employer, Contractor and
/// Works use the same wrapper type.
/// </summary>
public CaltaDor.ContactType GetIssuedByAt(int index)
{
	return new CaltaDor.ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
}

public CaltaDor.ContactType GetIssuedBy()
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
/// Adds the ContactType as a new IssuedBy element; the element name comes from this call, not from
/// the wrapper.
/// </summary>
public void AddIssuedBy(CaltaDor.ContactType newValue)
{
	AppendDomElement("", "IssuedBy", newValue);
}

public void InsertIssuedByAt(CaltaDor.ContactType newValue, int index)
{
	InsertDomElementAt("", "IssuedBy", index, newValue);
}

public void ReplaceIssuedByAt(CaltaDor.ContactType newValue, int index)
{
	ReplaceDomElementAt("", "IssuedBy", index, newValue);
}

/// <summary>
/// IssuedTo may be absent or may repeat any number of times.
/// </summary>
public int GetIssuedToMinCount()
{
	return 0;
}

/// <summary>
/// The only maximum in this class that is not 1. Int32.MaxValue, the largest int, is returned as
/// the upper limit.
/// </summary>
public int GetIssuedToMaxCount()
{
	return System.Int32.MaxValue;
}

public int GetIssuedToCount()
{
	// Use this with GetIssuedToAt to walk every recipient, with index running from 0 to count
	// minus 1.
	return DomChildCount(NodeType.Element, "", "IssuedTo");
}

public bool HasIssuedTo()
{
	return HasDomChild(NodeType.Element, "", "IssuedTo");
}

public CaltaDor.IssuedToType GetIssuedToAt(int index)
{
	return new CaltaDor.IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
}

/// <summary>
/// Returns only the first IssuedTo, even when several are present.
/// </summary>
public CaltaDor.IssuedToType GetIssuedTo()
{
		return GetIssuedToAt(0);
}

public void RemoveIssuedToAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
}

/// <summary>
/// With, say, four IssuedTo elements this removes at index 0 four times and leaves none.
/// </summary>
public void RemoveIssuedTo()
{
	while (HasIssuedTo())
		RemoveIssuedToAt(0);
}

/// <summary>
/// Appends after any existing IssuedTo elements; use InsertIssuedToAt to choose a position.
/// </summary>
public void AddIssuedTo(CaltaDor.IssuedToType newValue)
{
	AppendDomElement("", "IssuedTo", newValue);
}

public void InsertIssuedToAt(CaltaDor.IssuedToType newValue, int index)
{
	// The index is among IssuedTo siblings, so inserting at 0 puts the new one first among them.
	InsertDomElementAt("", "IssuedTo", index, newValue);
}

public void ReplaceIssuedToAt(CaltaDor.IssuedToType newValue, int index)
{
	ReplaceDomElementAt("", "IssuedTo", index, newValue);
}

/// <summary>
/// Employer is optional and single.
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
/// Wrapped as ContactType, exactly like IssuedBy and Contractor.
/// </summary>
public CaltaDor.ContactType GetEmployerAt(int index)
{
	return new CaltaDor.ContactType(GetDomChildAt(NodeType.Element, "", "Employer", index));
}

public CaltaDor.ContactType GetEmployer()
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

public void AddEmployer(CaltaDor.ContactType newValue)
{
	AppendDomElement("", "Employer", newValue);
}

public void InsertEmployerAt(CaltaDor.ContactType newValue, int index)
{
	InsertDomElementAt("", "Employer", index, newValue);
}

public void ReplaceEmployerAt(CaltaDor.ContactType newValue, int index)
{
	ReplaceDomElementAt("", "Employer", index, newValue);
}

/// <summary>
/// Contractor is optional and single.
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
/// The same ContactType accessor pattern as Employer, differing only in the element name.
/// </summary>
public CaltaDor.ContactType GetContractorAt(int index)
{
	return new CaltaDor.ContactType(GetDomChildAt(NodeType.Element, "", "Contractor", index));
}

public CaltaDor.ContactType GetContractor()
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

public void AddContractor(CaltaDor.ContactType newValue)
{
	AppendDomElement("", "Contractor", newValue);
}

public void InsertContractorAt(CaltaDor.ContactType newValue, int index)
{
	InsertDomElementAt("", "Contractor", index, newValue);
}

public void ReplaceContractorAt(CaltaDor.ContactType newValue, int index)
{
	ReplaceDomElementAt("", "Contractor", index, newValue);
}

/// <summary>
/// Works is required, unlike the other three ContactType names, which are optional.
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

public CaltaDor.ContactType GetWorksAt(int index)
{
	// Although Works is required, this still asks for a node by index; HasWorks shows whether one
	// is actually present.
	return new CaltaDor.ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
}

public CaltaDor.ContactType GetWorks()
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

public void AddWorks(CaltaDor.ContactType newValue)
{
	AppendDomElement("", "Works", newValue);
}

public void InsertWorksAt(CaltaDor.ContactType newValue, int index)
{
	InsertDomElementAt("", "Works", index, newValue);
}

public void ReplaceWorksAt(CaltaDor.ContactType newValue, int index)
{
	ReplaceDomElementAt("", "Works", index, newValue);
}

/// <summary>
/// ContractDated is required and kept as a string, like all the date names here.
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

public Altova.Types.SchemaString GetContractDatedAt(int index)
{
	// No conversion to a date type happens; the raw element text is wrapped as a SchemaString.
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

/// <summary>
/// ContractReference is a required single string.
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

/// <summary>
/// DateCreated is required; like the other dates, it is stored and read as plain text.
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

/// <summary>
/// DraftNumber is optional and numeric.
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

public Altova.Types.SchemaLong GetDraftNumberAt(int index)
{
	// Parsed as SchemaLong, the same way as SeqNumber.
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

/// <summary>
/// IsIssued is a required boolean element, unlike IsConvertedForm, which is an attribute.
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

public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
{
	// The element text is parsed into a SchemaBoolean, the same as the attribute reader above.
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

/// <summary>
/// IssueReason is a required single string.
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

/// <summary>
/// IsRIBACrestHidden is an optional boolean element.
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

/// <summary>
/// IssuedFormLogoID is optional and kept as a string, not a number.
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

/// <summary>
/// Section is optional and single, with a complex SectionType.
/// </summary>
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

/// <summary>
/// Returns a new SectionType wrapper over the indexed Section element on each call.
/// </summary>
public CaltaDor.SectionType GetSectionAt(int index)
{
	return new CaltaDor.SectionType(GetDomChildAt(NodeType.Element, "", "Section", index));
}

public CaltaDor.SectionType GetSection()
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

/// <summary>
/// Appended as an element from the wrapper, in the same way as Form and the ContactType names.
/// </summary>
public void AddSection(CaltaDor.SectionType newValue)
{
	AppendDomElement("", "Section", newValue);
}

public void InsertSectionAt(CaltaDor.SectionType newValue, int index)
{
	InsertDomElementAt("", "Section", index, newValue);
}

public void ReplaceSectionAt(CaltaDor.SectionType newValue, int index)
{
	ReplaceDomElementAt("", "Section", index, newValue);
}

/// <summary>
/// OrigCompDate is required, and so is NewCompDate below; both are plain strings.
/// </summary>
public int GetOrigCompDateMinCount()
{
	return 1;
}

public int GetOrigCompDateMaxCount()
{
	return 1;
}

public int GetOrigCompDateCount()
{
	return DomChildCount(NodeType.Element, "", "OrigCompDate");
}

public bool HasOrigCompDate()
{
	return HasDomChild(NodeType.Element, "", "OrigCompDate");
}

public Altova.Types.SchemaString GetOrigCompDateAt(int index)
{
	return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "OrigCompDate", index)));
}

public Altova.Types.SchemaString GetOrigCompDate()
{
		return GetOrigCompDateAt(0);
}

public void RemoveOrigCompDateAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "OrigCompDate", index);
}

public void RemoveOrigCompDate()
{
	while (HasOrigCompDate())
		RemoveOrigCompDateAt(0);
}

public void AddOrigCompDate(Altova.Types.SchemaString newValue)
{
	AppendDomChild(NodeType.Element, "", "OrigCompDate", newValue.ToString());
}

public void InsertOrigCompDateAt(Altova.Types.SchemaString newValue, int index)
{
	InsertDomChildAt(NodeType.Element, "", "OrigCompDate", index, newValue.ToString());
}

public void ReplaceOrigCompDateAt(Altova.Types.SchemaString newValue, int index)
{
	ReplaceDomChildAt(NodeType.Element, "", "OrigCompDate", index, newValue.ToString());
}

/// <summary>
/// IsLater and IsEarlier are separate optional booleans. Nothing in this class links them to each
/// other or to the completion dates.
/// </summary>
public int GetIsLaterMinCount()
{
	return 0;
}

public int GetIsLaterMaxCount()
{
	return 1;
}

public int GetIsLaterCount()
{
	return DomChildCount(NodeType.Element, "", "IsLater");
}

public bool HasIsLater()
{
	return HasDomChild(NodeType.Element, "", "IsLater");
}

public Altova.Types.SchemaBoolean GetIsLaterAt(int index)
{
	// Parsed as a SchemaBoolean from the element text.
	return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsLater", index)));
}

public Altova.Types.SchemaBoolean GetIsLater()
{
		return GetIsLaterAt(0);
}

public void RemoveIsLaterAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "IsLater", index);
}

public void RemoveIsLater()
{
	while (HasIsLater())
		RemoveIsLaterAt(0);
}

public void AddIsLater(Altova.Types.SchemaBoolean newValue)
{
	AppendDomChild(NodeType.Element, "", "IsLater", newValue.ToString());
}

public void InsertIsLaterAt(Altova.Types.SchemaBoolean newValue, int index)
{
	InsertDomChildAt(NodeType.Element, "", "IsLater", index, newValue.ToString());
}

public void ReplaceIsLaterAt(Altova.Types.SchemaBoolean newValue, int index)
{
	ReplaceDomChildAt(NodeType.Element, "", "IsLater", index, newValue.ToString());
}

/// <summary>
/// IsEarlier is optional, with the same shape as IsLater.
/// </summary>
public int GetIsEarlierMinCount()
{
	return 0;
}

public int GetIsEarlierMaxCount()
{
	return 1;
}

public int GetIsEarlierCount()
{
	return DomChildCount(NodeType.Element, "", "IsEarlier");
}

public bool HasIsEarlier()
{
	return HasDomChild(NodeType.Element, "", "IsEarlier");
}

public Altova.Types.SchemaBoolean GetIsEarlierAt(int index)
{
	return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsEarlier", index)));
}

public Altova.Types.SchemaBoolean GetIsEarlier()
{
		return GetIsEarlierAt(0);
}

public void RemoveIsEarlierAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "IsEarlier", index);
}

public void RemoveIsEarlier()
{
	while (HasIsEarlier())
		RemoveIsEarlierAt(0);
}

public void AddIsEarlier(Altova.Types.SchemaBoolean newValue)
{
	AppendDomChild(NodeType.Element, "", "IsEarlier", newValue.ToString());
}

public void InsertIsEarlierAt(Altova.Types.SchemaBoolean newValue, int index)
{
	InsertDomChildAt(NodeType.Element, "", "IsEarlier", index, newValue.ToString());
}

public void ReplaceIsEarlierAt(Altova.Types.SchemaBoolean newValue, int index)
{
	ReplaceDomChildAt(NodeType.Element, "", "IsEarlier", index, newValue.ToString());
}

/// <summary>
/// IsConfirmed is an optional boolean.
/// </summary>
public int GetIsConfirmedMinCount()
{
	return 0;
}

public int GetIsConfirmedMaxCount()
{
	return 1;
}

public int GetIsConfirmedCount()
{
	return DomChildCount(NodeType.Element, "", "IsConfirmed");
}

public bool HasIsConfirmed()
{
	return HasDomChild(NodeType.Element, "", "IsConfirmed");
}

public Altova.Types.SchemaBoolean GetIsConfirmedAt(int index)
{
	return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsConfirmed", index)));
}

public Altova.Types.SchemaBoolean GetIsConfirmed()
{
		return GetIsConfirmedAt(0);
}

public void RemoveIsConfirmedAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "IsConfirmed", index);
}

public void RemoveIsConfirmed()
{
	while (HasIsConfirmed())
		RemoveIsConfirmedAt(0);
}

public void AddIsConfirmed(Altova.Types.SchemaBoolean newValue)
{
	AppendDomChild(NodeType.Element, "", "IsConfirmed", newValue.ToString());
}

public void InsertIsConfirmedAt(Altova.Types.SchemaBoolean newValue, int index)
{
	InsertDomChildAt(NodeType.Element, "", "IsConfirmed", index, newValue.ToString());
}

public void ReplaceIsConfirmedAt(Altova.Types.SchemaBoolean newValue, int index)
{
	ReplaceDomChildAt(NodeType.Element, "", "IsConfirmed", index, newValue.ToString());
}

/// <summary>
/// NewCompDate is required, the counterpart of OrigCompDate, and is likewise read without date
/// parsing.
/// </summary>
public int GetNewCompDateMinCount()
{
	return 1;
}

public int GetNewCompDateMaxCount()
{
	return 1;
}

public int GetNewCompDateCount()
{
	return DomChildCount(NodeType.Element, "", "NewCompDate");
}

public bool HasNewCompDate()
{
	return HasDomChild(NodeType.Element, "", "NewCompDate");
}

public Altova.Types.SchemaString GetNewCompDateAt(int index)
{
	return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NewCompDate", index)));
}

public Altova.Types.SchemaString GetNewCompDate()
{
		return GetNewCompDateAt(0);
}

public void RemoveNewCompDateAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "NewCompDate", index);
}

public void RemoveNewCompDate()
{
	while (HasNewCompDate())
		RemoveNewCompDateAt(0);
}

public void AddNewCompDate(Altova.Types.SchemaString newValue)
{
	AppendDomChild(NodeType.Element, "", "NewCompDate", newValue.ToString());
}

public void InsertNewCompDateAt(Altova.Types.SchemaString newValue, int index)
{
	InsertDomChildAt(NodeType.Element, "", "NewCompDate", index, newValue.ToString());
}

public void ReplaceNewCompDateAt(Altova.Types.SchemaString newValue, int index)
{
	ReplaceDomChildAt(NodeType.Element, "", "NewCompDate", index, newValue.ToString());
}

/// <summary>
/// Despite the flag-like name, IsRelEvent is a complex element of type IsRelEventType.
/// </summary>
public int GetIsRelEventMinCount()
{
	return 0;
}

public int GetIsRelEventMaxCount()
{
	return 1;
}

public int GetIsRelEventCount()
{
	return DomChildCount(NodeType.Element, "", "IsRelEvent");
}

public bool HasIsRelEvent()
{
	return HasDomChild(NodeType.Element, "", "IsRelEvent");
}

public CaltaDor.IsRelEventType GetIsRelEventAt(int index)
{
	// Wraps the indexed element rather than parsing its text, because the type is complex.
	return new CaltaDor.IsRelEventType(GetDomChildAt(NodeType.Element, "", "IsRelEvent", index));
}

public CaltaDor.IsRelEventType GetIsRelEvent()
{
		return GetIsRelEventAt(0);
}

public void RemoveIsRelEventAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "IsRelEvent", index);
}

public void RemoveIsRelEvent()
{
	while (HasIsRelEvent())
		RemoveIsRelEventAt(0);
}

public void AddIsRelEvent(CaltaDor.IsRelEventType newValue)
{
	// Uses AppendDomElement with the wrapper, in the same way as the other complex names.
	AppendDomElement("", "IsRelEvent", newValue);
}

public void InsertIsRelEventAt(CaltaDor.IsRelEventType newValue, int index)
{
	InsertDomElementAt("", "IsRelEvent", index, newValue);
}

public void ReplaceIsRelEventAt(CaltaDor.IsRelEventType newValue, int index)
{
	ReplaceDomElementAt("", "IsRelEvent", index, newValue);
}

/// <summary>
/// IsInstruction is optional and complex, and mirrors IsRelEvent.
/// </summary>
public int GetIsInstructionMinCount()
{
	return 0;
}

public int GetIsInstructionMaxCount()
{
	return 1;
}

public int GetIsInstructionCount()
{
	return DomChildCount(NodeType.Element, "", "IsInstruction");
}

public bool HasIsInstruction()
{
	return HasDomChild(NodeType.Element, "", "IsInstruction");
}

public CaltaDor.IsInstructionType GetIsInstructionAt(int index)
{
	// Returns a new IsInstructionType over the indexed element.
	return new CaltaDor.IsInstructionType(GetDomChildAt(NodeType.Element, "", "IsInstruction", index));
}

public CaltaDor.IsInstructionType GetIsInstruction()
{
		return GetIsInstructionAt(0);
}

public void RemoveIsInstructionAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "IsInstruction", index);
}

public void RemoveIsInstruction()
{
	while (HasIsInstruction())
		RemoveIsInstructionAt(0);
}

public void AddIsInstruction(CaltaDor.IsInstructionType newValue)
{
	AppendDomElement("", "IsInstruction", newValue);
}

public void InsertIsInstructionAt(CaltaDor.IsInstructionType newValue, int index)
{
	InsertDomElementAt("", "IsInstruction", index, newValue);
}

public void ReplaceIsInstructionAt(CaltaDor.IsInstructionType newValue, int index)
{
	ReplaceDomElementAt("", "IsInstruction", index, newValue);
}

/// <summary>
/// IsReviewed is an optional boolean element.
/// </summary>
public int GetIsReviewedMinCount()
{
	return 0;
}

public int GetIsReviewedMaxCount()
{
	return 1;
}

public int GetIsReviewedCount()
{
	return DomChildCount(NodeType.Element, "", "IsReviewed");
}

public bool HasIsReviewed()
{
	return HasDomChild(NodeType.Element, "", "IsReviewed");
}

public Altova.Types.SchemaBoolean GetIsReviewedAt(int index)
{
	return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsReviewed", index)));
}

public Altova.Types.SchemaBoolean GetIsReviewed()
{
		return GetIsReviewedAt(0);
}

public void RemoveIsReviewedAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "IsReviewed", index);
}

public void RemoveIsReviewed()
{
	while (HasIsReviewed())
		RemoveIsReviewedAt(0);
}

public void AddIsReviewed(Altova.Types.SchemaBoolean newValue)
{
	AppendDomChild(NodeType.Element, "", "IsReviewed", newValue.ToString());
}

public void InsertIsReviewedAt(Altova.Types.SchemaBoolean newValue, int index)
{
	InsertDomChildAt(NodeType.Element, "", "IsReviewed", index, newValue.ToString());
}

public void ReplaceIsReviewedAt(Altova.Types.SchemaBoolean newValue, int index)
{
	ReplaceDomChildAt(NodeType.Element, "", "IsReviewed", index, newValue.ToString());
}

/// <summary>
/// Notes is an optional single string; it is the last name in both the accessors and the
/// AdjustPrefix order.
/// </summary>
public int GetNotesMinCount()
{
	return 0;
}

public int GetNotesMaxCount()
{
	return 1;
}

public int GetNotesCount()
{
	return DomChildCount(NodeType.Element, "", "Notes");
}

public bool HasNotes()
{
	return HasDomChild(NodeType.Element, "", "Notes");
}

public Altova.Types.SchemaString GetNotesAt(int index)
{
	// The text is returned as a SchemaString with no trimming or conversion in this class.
	return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Notes", index)));
}

public Altova.Types.SchemaString GetNotes()
{
		return GetNotesAt(0);
}

public void RemoveNotesAt(int index)
{
	RemoveDomChildAt(NodeType.Element, "", "Notes", index);
}

public void RemoveNotes()
{
	// Removes the entry at index 0 until HasNotes is false, so every Notes element goes.
	while (HasNotes())
		RemoveNotesAt(0);
}

public void AddNotes(Altova.Types.SchemaString newValue)
{
	// Appends another Notes element with the value's ToString text; an existing one is left as it
	// is.
	AppendDomChild(NodeType.Element, "", "Notes", newValue.ToString());
}

public void InsertNotesAt(Altova.Types.SchemaString newValue, int index)
{
	InsertDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString());
}

/// <summary>
/// Overwrites the Notes text at the given index, for example index 0 for the single usual
/// occurrence.
/// </summary>
public void ReplaceNotesAt(Altova.Types.SchemaString newValue, int index)
{
	ReplaceDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString());
}

	}
}
