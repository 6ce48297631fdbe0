/*
 * Wraps one XML element and gives typed access to its named child elements, with one block of
 * count, test, read, remove, add, insert and replace methods for each child name. Every method
 * hands the element name as a string to a DOM helper inherited from the base Node class, so the
 * wrapped DOM node is the only state and nothing is cached between calls. Children that hold plain
 * text are read and written as SchemaString values. The structured children ADR, TEL, URL, AGENT,
 * EMAIL, GROUP, LABEL, N and ORG are handed out and taken in as their own wrapper types.
 * AdjustPrefix walks the same child names and recurses into the structured ones, so one call fixes
 * up the whole subtree below this node.
 */
using System;
using System.Xml;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// Declares no fields of its own, so every read and write goes through inherited helpers keyed
	/// by element name. Two blocks use member names that differ from their elements: CLASS2 maps to
	/// the element CLASS, and SORT_STRING maps to SORT-STRING.
	/// </summary>
	public class NBSvCardType : Altova.Node
	{
		#region Forward constructors

		/// <summary>
		/// The four constructors add no checks and only forward to the base class: one with no
		/// argument, one given an XmlDocument, one over an existing XmlNode, and one built from
		/// another Node wrapper.
		/// </summary>
		public NBSvCardType() : base() { }
		public NBSvCardType(XmlDocument doc) : base(doc) { }
		public NBSvCardType(XmlNode node) : base(node) { }
		public NBSvCardType(Altova.Node node) : base(node) { }

		#endregion // Forward constructors

		/// <summary>
		/// Visits each child element of every known name in a fixed order and calls
		/// InternalAdjustPrefix on it with true. For structured children it then wraps the same DOM
		/// node in the matching type and calls that type's AdjustPrefix, so grandchildren are
		/// reached too. Text-only children stop at the node-level call. For example, with two TEL
		/// children and nothing else, the TEL loop body runs twice and recurses twice, while every
		/// other loop reads a count of zero and does nothing.
		/// </summary>
		public override void AdjustPrefix()
		{
			// All the loops below share count and i. count is read again from the DOM before each
			// loop, so it always belongs to the name that loop visits, and i restarts at zero each
			// time.
			int count;
			int i;

			// FN holds text only, so each FN node gets the prefix call and no recursion.
			count = DomChildCount(NodeType.Element, "", "FN");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "FN", i), true);
			// ROLE is another text-only child and gets the same single call per node.
			count = DomChildCount(NodeType.Element, "", "ROLE");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ROLE", i), true);
			count = DomChildCount(NodeType.Element, "", "ADR");
			for (i = 0; i < count; ++i)
			{
				// The node is fetched once into domNode, so the prefix call and the wrapper built
				// for recursion work on the same element.
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ADR", i);
				// The element's own prefix is adjusted before its wrapper descends into its
				// children, which makes the walk top-down.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				// The ADRType wrapper is used only to run its own AdjustPrefix over this node's
				// subtree and is not kept.
				new CaltaDor.ADRType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "TEL");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "TEL", i);
				// As with ADR, the TEL node is adjusted first and then its wrapper recurses.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.TELType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "URL");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "URL", i);
				// URL follows the same two-step pattern: node-level call, then a recursive call
				// through URLType.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.URLType(domNode).AdjustPrefix();
			}

			// CATEGORIES is text-only, so its loop has no wrapper step.
			count = DomChildCount(NodeType.Element, "", "CATEGORIES");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "CATEGORIES", i), true);
			// The element name here is CLASS, the same element that the CLASS2 accessors further
			// down read and write.
			count = DomChildCount(NodeType.Element, "", "CLASS");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "CLASS", i), true);
			count = DomChildCount(NodeType.Element, "", "AGENT");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "AGENT", i);
				// AGENT children are structured, so AGENTType's AdjustPrefix continues the walk
				// inside each one.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.AGENTType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "EMAIL");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "EMAIL", i);
				// Each EMAIL node is adjusted, then wrapped so that its own children are visited.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.EMAILType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "GROUP");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "GROUP", i);
				// GROUP recurses the same way through GROUPType.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.GROUPType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "LABEL");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "LABEL", i);
				// LABEL nodes are adjusted and then recursed into through LABELType.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.LABELType(domNode).AdjustPrefix();
			}

			// LOGO is read and written as text elsewhere in this class, so here it gets only the
			// node-level call.
			count = DomChildCount(NodeType.Element, "", "LOGO");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "LOGO", i), true);
			count = DomChildCount(NodeType.Element, "", "N");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "N", i);
				// N is one of the structured children; NType handles its subtree after this call.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.NType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "NAME");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "NAME", i), true);
			count = DomChildCount(NodeType.Element, "", "ORG");
			for (i = 0; i < count; ++i)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ORG", i);
				// ORG is the last structured name in the walk; every name after it is text-only.
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new CaltaDor.ORGType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "PRODID");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "PRODID", i), true);
			count = DomChildCount(NodeType.Element, "", "NOTE");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "NOTE", i), true);
			count = DomChildCount(NodeType.Element, "", "REV");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "REV", i), true);
			count = DomChildCount(NodeType.Element, "", "TITLE");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "TITLE", i), true);
			count = DomChildCount(NodeType.Element, "", "UID");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "UID", i), true);
			// A hyphen is not allowed in a C# identifier, so this element is named SORT-STRING in
			// the DOM while its accessors spell it SORT_STRING.
			count = DomChildCount(NodeType.Element, "", "SORT-STRING");
			for (i = 0; i < count; ++i)
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "SORT-STRING", i), true);
		}
		#region FN accessor methods

		/// <summary>
		/// FN is bounded to exactly one occurrence, with a minimum and a maximum of 1. These bounds
		/// are only reported. AddFN and InsertFNAt do not consult them, so a caller who wants to
		/// keep the bound must check GetFNCount or HasFN first.
		/// </summary>
		public int GetFNMinCount() { return 1; }

		public int GetFNMaxCount() { return 1; }

		/// <summary>
		/// Counts the live DOM children named FN on every call, so the result reflects any edit
		/// made since the last call.
		/// </summary>
		public int GetFNCount()
		{
			return DomChildCount(NodeType.Element, "", "FN");
		}

		/// <summary>
		/// True when at least one FN child exists. RemoveFN uses it as its stop test.
		/// </summary>
		public bool HasFN()
		{
			return HasDomChild(NodeType.Element, "", "FN");
		}

		/// <summary>
		/// Reads the text of the FN child at a zero-based index through GetDomNodeValue and wraps
		/// it in a new SchemaString, so each call returns a fresh value object.
		/// </summary>
		public Altova.Types.SchemaString GetFNAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FN", index)));
		}

		/// <summary>
		/// Shortcut for index 0. Check HasFN first when the element may be absent.
		/// </summary>
		public Altova.Types.SchemaString GetFN()
		{
			return GetFNAt(0);
		}

		/// <summary>
		/// Removes one FN child selected by its position among the FN children only, not among all
		/// children.
		/// </summary>
		public void RemoveFNAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "FN", index);
		}
		/// <summary>
		/// Keeps removing index 0 until HasFN becomes false. With three FN children the loop runs
		/// three times, each pass taking whichever FN child is first at that moment. With none, the
		/// body never runs.
		/// </summary>
		public void RemoveFN()
		{
			while (HasFN())
				RemoveFNAt(0);
		}
		/// <summary>
		/// Appends a new FN child whose text is newValue.ToString(). Text children are stored as
		/// strings, unlike the structured children below, which are passed as wrappers.
		/// </summary>
		public void AddFN(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "FN", newValue.ToString());
		}

		/// <summary>
		/// Places the new FN text at the given position among FN children. ReplaceFNAt below uses
		/// the same index to swap out an existing child instead of adding one.
		/// </summary>
		public void InsertFNAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "FN", index, newValue.ToString());
		}

		public void ReplaceFNAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "FN", index, newValue.ToString());
		}
		#endregion // FN accessor methods

		#region ROLE accessor methods

		/// <summary>
		/// ROLE reports a minimum of 0 and a maximum of int.MaxValue, meaning optional and with no
		/// practical upper limit. Every later name except UID and SORT-STRING reports the same
		/// pair.
		/// </summary>
		public int GetROLEMinCount() { return 0; }

		public int GetROLEMaxCount() { return int.MaxValue; }

		/// <summary>
		/// Returns 0 when no ROLE child is present, which the 0 minimum allows.
		/// </summary>
		public int GetROLECount()
		{
			return DomChildCount(NodeType.Element, "", "ROLE");
		}

		public bool HasROLE()
		{
			return HasDomChild(NodeType.Element, "", "ROLE");
		}

		/// <summary>
		/// Returns the text of the ROLE child at a zero-based index as a new SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetROLEAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ROLE", index)));
		}

		public Altova.Types.SchemaString GetROLE()
		{
			return GetROLEAt(0);
		}

		public void RemoveROLEAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ROLE", index);
		}
		/// <summary>
		/// Clears every ROLE child by repeatedly removing the first one, the same loop shape used
		/// for FN.
		/// </summary>
		public void RemoveROLE()
		{
			while (HasROLE())
				RemoveROLEAt(0);
		}
		/// <summary>
		/// Adds ROLE text at the end without checking the count; the int.MaxValue maximum leaves
		/// nothing to check in any case.
		/// </summary>
		public void AddROLE(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ROLE", newValue.ToString());
		}

		public void InsertROLEAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ROLE", index, newValue.ToString());
		}

		public void ReplaceROLEAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ROLE", index, newValue.ToString());
		}
		#endregion // ROLE accessor methods

		#region ADR accessor methods

		public int GetADRMinCount() { return 0; }

		public int GetADRMaxCount() { return int.MaxValue; }

		public int GetADRCount()
		{
			return DomChildCount(NodeType.Element, "", "ADR");
		}

		public bool HasADR()
		{
			return HasDomChild(NodeType.Element, "", "ADR");
		}

		/// <summary>
		/// ADR is structured: instead of text, this returns a new ADRType built over the DOM node
		/// at that index, and callers reach that node's own children through it.
		/// </summary>
		public CaltaDor.ADRType GetADRAt(int index)
		{
			return new CaltaDor.ADRType(GetDomChildAt(NodeType.Element, "", "ADR", index));
		}

		/// <summary>
		/// Returns the wrapper for the first ADR child. Check HasADR first when none may exist.
		/// </summary>
		public CaltaDor.ADRType GetADR()
		{
			return GetADRAt(0);
		}

		public void RemoveADRAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ADR", index);
		}
		/// <summary>
		/// Removes every ADR child one at a time from index 0 until HasADR reports none are left.
		/// </summary>
		public void RemoveADR()
		{
			while (HasADR())
				RemoveADRAt(0);
		}
		/// <summary>
		/// Takes an ADRType and passes the wrapper itself to AppendDomElement rather than
		/// converting it to text; this is where structured children differ from the SchemaString
		/// ones.
		/// </summary>
		public void AddADR(CaltaDor.ADRType newValue)
		{
			AppendDomElement("", "ADR", newValue);
		}

		/// <summary>
		/// Inserts the given ADRType's element at the position among ADR children named by index.
		/// </summary>
		public void InsertADRAt(CaltaDor.ADRType newValue, int index)
		{
			InsertDomElementAt("", "ADR", index, newValue);
		}

		/// <summary>
		/// Puts the given ADRType's element in place of the ADR child at index, using the same
		/// indexing as GetADRAt.
		/// </summary>
		public void ReplaceADRAt(CaltaDor.ADRType newValue, int index)
		{
			ReplaceDomElementAt("", "ADR", index, newValue);
		}
		#endregion // ADR accessor methods

		#region TEL accessor methods

		public int GetTELMinCount() { return 0; }

		public int GetTELMaxCount() { return int.MaxValue; }

		public int GetTELCount()
		{
			return DomChildCount(NodeType.Element, "", "TEL");
		}

		public bool HasTEL()
		{
			return HasDomChild(NodeType.Element, "", "TEL");
		}

		/// <summary>
		/// Builds a new TELType over the TEL node at index on every call.
		/// </summary>
		public CaltaDor.TELType GetTELAt(int index)
		{
			return new CaltaDor.TELType(GetDomChildAt(NodeType.Element, "", "TEL", index));
		}

		public CaltaDor.TELType GetTEL()
		{
			return GetTELAt(0);
		}

		public void RemoveTELAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "TEL", index);
		}
		/// <summary>
		/// Same drain-from-the-front loop as ADR, stopping when HasTEL turns false.
		/// </summary>
		public void RemoveTEL()
		{
			while (HasTEL())
				RemoveTELAt(0);
		}
		/// <summary>
		/// Structured append: the TELType wrapper is handed to AppendDomElement.
		/// </summary>
		public void AddTEL(CaltaDor.TELType newValue)
		{
			AppendDomElement("", "TEL", newValue);
		}

		public void InsertTELAt(CaltaDor.TELType newValue, int index)
		{
			InsertDomElementAt("", "TEL", index, newValue);
		}

		public void ReplaceTELAt(CaltaDor.TELType newValue, int index)
		{
			ReplaceDomElementAt("", "TEL", index, newValue);
		}
		#endregion // TEL accessor methods

		#region URL accessor methods

		public int GetURLMinCount() { return 0; }

		public int GetURLMaxCount() { return int.MaxValue; }

		public int GetURLCount()
		{
			return DomChildCount(NodeType.Element, "", "URL");
		}

		public bool HasURL()
		{
			return HasDomChild(NodeType.Element, "", "URL");
		}

		/// <summary>
		/// Returns the URL child at index wrapped as URLType, ready for its own accessors.
		/// </summary>
		public CaltaDor.URLType GetURLAt(int index)
		{
			return new CaltaDor.URLType(GetDomChildAt(NodeType.Element, "", "URL", index));
		}

		public CaltaDor.URLType GetURL()
		{
			return GetURLAt(0);
		}

		public void RemoveURLAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "URL", index);
		}
		/// <summary>
		/// Removes every URL child by repeatedly taking index 0.
		/// </summary>
		public void RemoveURL()
		{
			while (HasURL())
				RemoveURLAt(0);
		}
		/// <summary>
		/// Appends a URL element from the given wrapper rather than from text.
		/// </summary>
		public void AddURL(CaltaDor.URLType newValue)
		{
			AppendDomElement("", "URL", newValue);
		}

		public void InsertURLAt(CaltaDor.URLType newValue, int index)
		{
			InsertDomElementAt("", "URL", index, newValue);
		}

		public void ReplaceURLAt(CaltaDor.URLType newValue, int index)
		{
			ReplaceDomElementAt("", "URL", index, newValue);
		}
		#endregion // URL accessor methods

		#region CATEGORIES accessor methods

		public int GetCATEGORIESMinCount() { return 0; }

		public int GetCATEGORIESMaxCount() { return int.MaxValue; }

		public int GetCATEGORIESCount()
		{
			return DomChildCount(NodeType.Element, "", "CATEGORIES");
		}

		public bool HasCATEGORIES()
		{
			return HasDomChild(NodeType.Element, "", "CATEGORIES");
		}

		/// <summary>
		/// CATEGORIES is text-only; this reads the node value at index and wraps it in a
		/// SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetCATEGORIESAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "CATEGORIES", index)));
		}

		public Altova.Types.SchemaString GetCATEGORIES()
		{
			return GetCATEGORIESAt(0);
		}

		public void RemoveCATEGORIESAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "CATEGORIES", index);
		}
		/// <summary>
		/// Empties CATEGORIES by repeated removal at index 0.
		/// </summary>
		public void RemoveCATEGORIES()
		{
			while (HasCATEGORIES())
				RemoveCATEGORIESAt(0);
		}
		/// <summary>
		/// Writes newValue.ToString() as the text of a new CATEGORIES element.
		/// </summary>
		public void AddCATEGORIES(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "CATEGORIES", newValue.ToString());
		}

		public void InsertCATEGORIESAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "CATEGORIES", index, newValue.ToString());
		}

		public void ReplaceCATEGORIESAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "CATEGORIES", index, newValue.ToString());
		}
		#endregion // CATEGORIES accessor methods

		#region CLASS2 accessor methods

		/// <summary>
		/// The CLASS2 members work on DOM elements named CLASS. Trace them by the element name, not
		/// by the member name.
		/// </summary>
		public int GetCLASS2MinCount() { return 0; }

		public int GetCLASS2MaxCount() { return int.MaxValue; }

		/// <summary>
		/// Counts CLASS elements, matching the name that the AdjustPrefix walk uses.
		/// </summary>
		public int GetCLASS2Count()
		{
			return DomChildCount(NodeType.Element, "", "CLASS");
		}

		public bool HasCLASS2()
		{
			return HasDomChild(NodeType.Element, "", "CLASS");
		}

		/// <summary>
		/// Reads the text of the CLASS child at index.
		/// </summary>
		public Altova.Types.SchemaString GetCLASS2At(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "CLASS", index)));
		}

		public Altova.Types.SchemaString GetCLASS2()
		{
			return GetCLASS2At(0);
		}

		public void RemoveCLASS2At(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "CLASS", index);
		}
		/// <summary>
		/// Removes every CLASS child one at a time from the front.
		/// </summary>
		public void RemoveCLASS2()
		{
			while (HasCLASS2())
				RemoveCLASS2At(0);
		}
		/// <summary>
		/// Appends a CLASS element carrying the given text.
		/// </summary>
		public void AddCLASS2(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "CLASS", newValue.ToString());
		}

		public void InsertCLASS2At(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "CLASS", index, newValue.ToString());
		}

		public void ReplaceCLASS2At(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "CLASS", index, newValue.ToString());
		}
		#endregion // CLASS2 accessor methods

		#region AGENT accessor methods

		public int GetAGENTMinCount() { return 0; }

		public int GetAGENTMaxCount() { return int.MaxValue; }

		public int GetAGENTCount()
		{
			return DomChildCount(NodeType.Element, "", "AGENT");
		}

		public bool HasAGENT()
		{
			return HasDomChild(NodeType.Element, "", "AGENT");
		}

		/// <summary>
		/// AGENT is structured; the returned AGENTType is the same wrapper type that the
		/// AdjustPrefix walk uses for recursion.
		/// </summary>
		public CaltaDor.AGENTType GetAGENTAt(int index)
		{
			return new CaltaDor.AGENTType(GetDomChildAt(NodeType.Element, "", "AGENT", index));
		}

		public CaltaDor.AGENTType GetAGENT()
		{
			return GetAGENTAt(0);
		}

		public void RemoveAGENTAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AGENT", index);
		}
		/// <summary>
		/// Drains AGENT children from index 0 until none remain.
		/// </summary>
		public void RemoveAGENT()
		{
			while (HasAGENT())
				RemoveAGENTAt(0);
		}
		/// <summary>
		/// Appends the AGENTType's element as a new AGENT child.
		/// </summary>
		public void AddAGENT(CaltaDor.AGENTType newValue)
		{
			AppendDomElement("", "AGENT", newValue);
		}

		public void InsertAGENTAt(CaltaDor.AGENTType newValue, int index)
		{
			InsertDomElementAt("", "AGENT", index, newValue);
		}

		public void ReplaceAGENTAt(CaltaDor.AGENTType newValue, int index)
		{
			ReplaceDomElementAt("", "AGENT", index, newValue);
		}
		#endregion // AGENT accessor methods

		#region EMAIL accessor methods

		public int GetEMAILMinCount() { return 0; }

		public int GetEMAILMaxCount() { return int.MaxValue; }

		public int GetEMAILCount()
		{
			return DomChildCount(NodeType.Element, "", "EMAIL");
		}

		public bool HasEMAIL()
		{
			return HasDomChild(NodeType.Element, "", "EMAIL");
		}

		/// <summary>
		/// Wraps the EMAIL node at index as EMAILType.
		/// </summary>
		public CaltaDor.EMAILType GetEMAILAt(int index)
		{
			return new CaltaDor.EMAILType(GetDomChildAt(NodeType.Element, "", "EMAIL", index));
		}

		public CaltaDor.EMAILType GetEMAIL()
		{
			return GetEMAILAt(0);
		}

		public void RemoveEMAILAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "EMAIL", index);
		}
		/// <summary>
		/// Removes every EMAIL child by repeatedly taking the first one.
		/// </summary>
		public void RemoveEMAIL()
		{
			while (HasEMAIL())
				RemoveEMAILAt(0);
		}
		/// <summary>
		/// Appends an EMAIL element from the given wrapper.
		/// </summary>
		public void AddEMAIL(CaltaDor.EMAILType newValue)
		{
			AppendDomElement("", "EMAIL", newValue);
		}

		public void InsertEMAILAt(CaltaDor.EMAILType newValue, int index)
		{
			InsertDomElementAt("", "EMAIL", index, newValue);
		}

		public void ReplaceEMAILAt(CaltaDor.EMAILType newValue, int index)
		{
			ReplaceDomElementAt("", "EMAIL", index, newValue);
		}
		#endregion // EMAIL accessor methods

		#region GROUP accessor methods

		public int GetGROUPMinCount() { return 0; }

		public int GetGROUPMaxCount() { return int.MaxValue; }

		public int GetGROUPCount()
		{
			return DomChildCount(NodeType.Element, "", "GROUP");
		}

		public bool HasGROUP()
		{
			return HasDomChild(NodeType.Element, "", "GROUP");
		}

		/// <summary>
		/// Returns a new GROUPType over the GROUP node at index.
		/// </summary>
		public CaltaDor.GROUPType GetGROUPAt(int index)
		{
			return new CaltaDor.GROUPType(GetDomChildAt(NodeType.Element, "", "GROUP", index));
		}

		public CaltaDor.GROUPType GetGROUP()
		{
			return GetGROUPAt(0);
		}

		public void RemoveGROUPAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "GROUP", index);
		}
		/// <summary>
		/// Same front-removal loop, ending once HasGROUP is false.
		/// </summary>
		public void RemoveGROUP()
		{
			while (HasGROUP())
				RemoveGROUPAt(0);
		}
		public void AddGROUP(CaltaDor.GROUPType newValue)
		{
			AppendDomElement("", "GROUP", newValue);
		}

		public void InsertGROUPAt(CaltaDor.GROUPType newValue, int index)
		{
			InsertDomElementAt("", "GROUP", index, newValue);
		}

		public void ReplaceGROUPAt(CaltaDor.GROUPType newValue, int index)
		{
			ReplaceDomElementAt("", "GROUP", index, newValue);
		}
		#endregion // GROUP accessor methods

		#region LABEL accessor methods

		public int GetLABELMinCount() { return 0; }

		public int GetLABELMaxCount() { return int.MaxValue; }

		public int GetLABELCount()
		{
			return DomChildCount(NodeType.Element, "", "LABEL");
		}

		public bool HasLABEL()
		{
			return HasDomChild(NodeType.Element, "", "LABEL");
		}

		/// <summary>
		/// LABEL is structured; this wraps the node at index as LABELType.
		/// </summary>
		public CaltaDor.LABELType GetLABELAt(int index)
		{
			return new CaltaDor.LABELType(GetDomChildAt(NodeType.Element, "", "LABEL", index));
		}

		public CaltaDor.LABELType GetLABEL()
		{
			return GetLABELAt(0);
		}

		public void RemoveLABELAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "LABEL", index);
		}
		/// <summary>
		/// Clears all LABEL children from index 0 onward.
		/// </summary>
		public void RemoveLABEL()
		{
			while (HasLABEL())
				RemoveLABELAt(0);
		}
		public void AddLABEL(CaltaDor.LABELType newValue)
		{
			AppendDomElement("", "LABEL", newValue);
		}

		public void InsertLABELAt(CaltaDor.LABELType newValue, int index)
		{
			InsertDomElementAt("", "LABEL", index, newValue);
		}

		public void ReplaceLABELAt(CaltaDor.LABELType newValue, int index)
		{
			ReplaceDomElementAt("", "LABEL", index, newValue);
		}
		#endregion // LABEL accessor methods

		#region LOGO accessor methods

		public int GetLOGOMinCount() { return 0; }

		public int GetLOGOMaxCount() { return int.MaxValue; }

		public int GetLOGOCount()
		{
			return DomChildCount(NodeType.Element, "", "LOGO");
		}

		public bool HasLOGO()
		{
			return HasDomChild(NodeType.Element, "", "LOGO");
		}

		/// <summary>
		/// LOGO is handled as plain text here, so the read returns a SchemaString of the node's
		/// value.
		/// </summary>
		public Altova.Types.SchemaString GetLOGOAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "LOGO", index)));
		}

		public Altova.Types.SchemaString GetLOGO()
		{
			return GetLOGOAt(0);
		}

		public void RemoveLOGOAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "LOGO", index);
		}
		/// <summary>
		/// Removes every LOGO child by repeated removal at index 0.
		/// </summary>
		public void RemoveLOGO()
		{
			while (HasLOGO())
				RemoveLOGOAt(0);
		}
		/// <summary>
		/// Stores the LOGO value as text via ToString(), like the other text-only children.
		/// </summary>
		public void AddLOGO(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "LOGO", newValue.ToString());
		}

		public void InsertLOGOAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "LOGO", index, newValue.ToString());
		}

		public void ReplaceLOGOAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "LOGO", index, newValue.ToString());
		}
		#endregion // LOGO accessor methods

		#region N accessor methods

		public int GetNMinCount() { return 0; }

		public int GetNMaxCount() { return int.MaxValue; }

		public int GetNCount()
		{
			return DomChildCount(NodeType.Element, "", "N");
		}

		public bool HasN()
		{
			return HasDomChild(NodeType.Element, "", "N");
		}

		/// <summary>
		/// N is structured; GetNAt returns an NType over the node at index.
		/// </summary>
		public CaltaDor.NType GetNAt(int index)
		{
			return new CaltaDor.NType(GetDomChildAt(NodeType.Element, "", "N", index));
		}

		public CaltaDor.NType GetN()
		{
			return GetNAt(0);
		}

		public void RemoveNAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "N", index);
		}
		/// <summary>
		/// Removes all N children one by one from the front.
		/// </summary>
		public void RemoveN()
		{
			while (HasN())
				RemoveNAt(0);
		}
		/// <summary>
		/// Appends the NType's element as a new N child.
		/// </summary>
		public void AddN(CaltaDor.NType newValue)
		{
			AppendDomElement("", "N", newValue);
		}

		public void InsertNAt(CaltaDor.NType newValue, int index)
		{
			InsertDomElementAt("", "N", index, newValue);
		}

		public void ReplaceNAt(CaltaDor.NType newValue, int index)
		{
			ReplaceDomElementAt("", "N", index, newValue);
		}
		#endregion // N accessor methods

		#region NAME accessor methods

		public int GetNAMEMinCount() { return 0; }

		public int GetNAMEMaxCount() { return int.MaxValue; }

		public int GetNAMECount()
		{
			return DomChildCount(NodeType.Element, "", "NAME");
		}

		public bool HasNAME()
		{
			return HasDomChild(NodeType.Element, "", "NAME");
		}

		/// <summary>
		/// NAME is a separate text child from the structured N above and is read as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetNAMEAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NAME", index)));
		}

		public Altova.Types.SchemaString GetNAME()
		{
			return GetNAMEAt(0);
		}

		public void RemoveNAMEAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NAME", index);
		}
		/// <summary>
		/// Clears every NAME child from index 0 until HasNAME is false.
		/// </summary>
		public void RemoveNAME()
		{
			while (HasNAME())
				RemoveNAMEAt(0);
		}
		public void AddNAME(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "NAME", newValue.ToString());
		}

		public void InsertNAMEAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "NAME", index, newValue.ToString());
		}

		public void ReplaceNAMEAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "NAME", index, newValue.ToString());
		}
		#endregion // NAME accessor methods

		#region ORG accessor methods

		public int GetORGMinCount() { return 0; }

		public int GetORGMaxCount() { return int.MaxValue; }

		public int GetORGCount()
		{
			return DomChildCount(NodeType.Element, "", "ORG");
		}

		public bool HasORG()
		{
			return HasDomChild(NodeType.Element, "", "ORG");
		}

		/// <summary>
		/// Wraps the ORG node at index as ORGType.
		/// </summary>
		public CaltaDor.ORGType GetORGAt(int index)
		{
			return new CaltaDor.ORGType(GetDomChildAt(NodeType.Element, "", "ORG", index));
		}

		public CaltaDor.ORGType GetORG()
		{
			return GetORGAt(0);
		}

		public void RemoveORGAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ORG", index);
		}
		/// <summary>
		/// Drains ORG children from the front until none are left.
		/// </summary>
		public void RemoveORG()
		{
			while (HasORG())
				RemoveORGAt(0);
		}
		public void AddORG(CaltaDor.ORGType newValue)
		{
			AppendDomElement("", "ORG", newValue);
		}

		public void InsertORGAt(CaltaDor.ORGType newValue, int index)
		{
			InsertDomElementAt("", "ORG", index, newValue);
		}

		public void ReplaceORGAt(CaltaDor.ORGType newValue, int index)
		{
			ReplaceDomElementAt("", "ORG", index, newValue);
		}
		#endregion // ORG accessor methods

		#region PRODID accessor methods

		public int GetPRODIDMinCount() { return 0; }

		public int GetPRODIDMaxCount() { return int.MaxValue; }

		public int GetPRODIDCount()
		{
			return DomChildCount(NodeType.Element, "", "PRODID");
		}

		public bool HasPRODID()
		{
			return HasDomChild(NodeType.Element, "", "PRODID");
		}

		/// <summary>
		/// Reads PRODID text at index as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetPRODIDAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "PRODID", index)));
		}

		public Altova.Types.SchemaString GetPRODID()
		{
			return GetPRODIDAt(0);
		}

		public void RemovePRODIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PRODID", index);
		}
		/// <summary>
		/// Removes all PRODID children by repeatedly taking index 0.
		/// </summary>
		public void RemovePRODID()
		{
			while (HasPRODID())
				RemovePRODIDAt(0);
		}
		public void AddPRODID(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "PRODID", newValue.ToString());
		}

		public void InsertPRODIDAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "PRODID", index, newValue.ToString());
		}

		public void ReplacePRODIDAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "PRODID", index, newValue.ToString());
		}
		#endregion // PRODID accessor methods

		#region NOTE accessor methods

		public int GetNOTEMinCount() { return 0; }

		public int GetNOTEMaxCount() { return int.MaxValue; }

		public int GetNOTECount()
		{
			return DomChildCount(NodeType.Element, "", "NOTE");
		}

		public bool HasNOTE()
		{
			return HasDomChild(NodeType.Element, "", "NOTE");
		}

		/// <summary>
		/// Reads NOTE text at index as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetNOTEAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NOTE", index)));
		}

		public Altova.Types.SchemaString GetNOTE()
		{
			return GetNOTEAt(0);
		}

		public void RemoveNOTEAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NOTE", index);
		}
		/// <summary>
		/// Clears every NOTE child one at a time from the front.
		/// </summary>
		public void RemoveNOTE()
		{
			while (HasNOTE())
				RemoveNOTEAt(0);
		}
		public void AddNOTE(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "NOTE", newValue.ToString());
		}

		public void InsertNOTEAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "NOTE", index, newValue.ToString());
		}

		public void ReplaceNOTEAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "NOTE", index, newValue.ToString());
		}
		#endregion // NOTE accessor methods

		#region REV accessor methods

		public int GetREVMinCount() { return 0; }

		public int GetREVMaxCount() { return int.MaxValue; }

		public int GetREVCount()
		{
			return DomChildCount(NodeType.Element, "", "REV");
		}

		public bool HasREV()
		{
			return HasDomChild(NodeType.Element, "", "REV");
		}

		/// <summary>
		/// Reads REV text at index as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetREVAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "REV", index)));
		}

		public Altova.Types.SchemaString GetREV()
		{
			return GetREVAt(0);
		}

		public void RemoveREVAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "REV", index);
		}
		/// <summary>
		/// Removes all REV children from index 0 onward.
		/// </summary>
		public void RemoveREV()
		{
			while (HasREV())
				RemoveREVAt(0);
		}
		public void AddREV(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "REV", newValue.ToString());
		}

		public void InsertREVAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "REV", index, newValue.ToString());
		}

		public void ReplaceREVAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "REV", index, newValue.ToString());
		}
		#endregion // REV accessor methods

		#region TITLE accessor methods

		public int GetTITLEMinCount() { return 0; }

		public int GetTITLEMaxCount() { return int.MaxValue; }

		public int GetTITLECount()
		{
			return DomChildCount(NodeType.Element, "", "TITLE");
		}

		public bool HasTITLE()
		{
			return HasDomChild(NodeType.Element, "", "TITLE");
		}

		/// <summary>
		/// Reads TITLE text at index as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetTITLEAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "TITLE", index)));
		}

		public Altova.Types.SchemaString GetTITLE()
		{
			return GetTITLEAt(0);
		}

		public void RemoveTITLEAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "TITLE", index);
		}
		/// <summary>
		/// Clears TITLE children by repeated removal of the first one.
		/// </summary>
		public void RemoveTITLE()
		{
			while (HasTITLE())
				RemoveTITLEAt(0);
		}
		public void AddTITLE(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "TITLE", newValue.ToString());
		}

		public void InsertTITLEAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "TITLE", index, newValue.ToString());
		}

		public void ReplaceTITLEAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "TITLE", index, newValue.ToString());
		}
		#endregion // TITLE accessor methods

		#region UID accessor methods

		/// <summary>
		/// Like FN, UID reports exactly one occurrence, with a minimum and a maximum of 1, and
		/// AddUID does not enforce it.
		/// </summary>
		public int GetUIDMinCount() { return 1; }

		public int GetUIDMaxCount() { return 1; }

		public int GetUIDCount()
		{
			return DomChildCount(NodeType.Element, "", "UID");
		}

		public bool HasUID()
		{
			return HasDomChild(NodeType.Element, "", "UID");
		}

		/// <summary>
		/// Returns the UID text at index. With the bound of one kept, only index 0 is meaningful.
		/// </summary>
		public Altova.Types.SchemaString GetUIDAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "UID", index)));
		}

		public Altova.Types.SchemaString GetUID()
		{
			return GetUIDAt(0);
		}

		public void RemoveUIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "UID", index);
		}
		/// <summary>
		/// Removes every UID child, which leaves the element below its reported minimum of 1 until
		/// a new one is added.
		/// </summary>
		public void RemoveUID()
		{
			while (HasUID())
				RemoveUIDAt(0);
		}
		/// <summary>
		/// Appends another UID without checking GetUIDCount, so a second call produces two UID
		/// children.
		/// </summary>
		public void AddUID(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "UID", newValue.ToString());
		}

		public void InsertUIDAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "UID", index, newValue.ToString());
		}

		public void ReplaceUIDAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "UID", index, newValue.ToString());
		}
		#endregion // UID accessor methods

		#region SORT_STRING accessor methods

		/// <summary>
		/// SORT_STRING also reports exactly one occurrence, and every method in this block passes
		/// the hyphenated element name SORT-STRING to the DOM helpers.
		/// </summary>
		public int GetSORT_STRINGMinCount() { return 1; }

		public int GetSORT_STRINGMaxCount() { return 1; }

		public int GetSORT_STRINGCount()
		{
			return DomChildCount(NodeType.Element, "", "SORT-STRING");
		}

		public bool HasSORT_STRING()
		{
			return HasDomChild(NodeType.Element, "", "SORT-STRING");
		}

		/// <summary>
		/// Reads the text of the SORT-STRING child at index as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetSORT_STRINGAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SORT-STRING", index)));
		}

		public Altova.Types.SchemaString GetSORT_STRING()
		{
			return GetSORT_STRINGAt(0);
		}

		public void RemoveSORT_STRINGAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SORT-STRING", index);
		}
		/// <summary>
		/// Removes every SORT-STRING child by repeated removal at index 0.
		/// </summary>
		public void RemoveSORT_STRING()
		{
			while (HasSORT_STRING())
				RemoveSORT_STRINGAt(0);
		}
		/// <summary>
		/// Appends SORT-STRING text without checking the bound of one.
		/// </summary>
		public void AddSORT_STRING(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "SORT-STRING", newValue.ToString());
		}

		public void InsertSORT_STRINGAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "SORT-STRING", index, newValue.ToString());
		}

		/// <summary>
		/// Swaps the text of the SORT-STRING child at index. This is the way to change its value
		/// while keeping exactly one such child.
		/// </summary>
		public void ReplaceSORT_STRINGAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "SORT-STRING", index, newValue.ToString());
		}
		#endregion // SORT_STRING accessor methods

    }
}
