/*
 * Wraps an XML element holding a personal name and gives typed access to its five child element
 * kinds: Family, Given, Other, Prefix and Suffix. Every accessor reads or edits the DOM through
 * the inherited Altova.Node helpers, so the object holds no state beyond the node it was built on.
 * Each name part has the same method set: bounds, count, presence test, indexed get, remove, add,
 * insert and replace. AdjustPrefix walks the five parts in that fixed order, with one call per
 * child element.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova.Types;

	// The NType is a complex element and therefore is implemented as a class.
	///<summary>A personal name, split into its parts.</summary>
	public class NType : Altova.Node
	{
		#region Constructors and init methods
		/// <summary>
		/// The four constructors only pass their argument to the matching base constructor; none of
		/// them creates or checks any child elements.
		/// </summary>
		public NType() : base()
		{
		}
		
		public NType(XmlDocument doc) : base(doc)
		{
		}
		
		public NType(XmlNode node) : base(node)
		{
		}
		
		public NType(Altova.Node node) : base(node)
		{
		}

		/// <summary>
		/// Passes every Family, Given, Other, Prefix and Suffix child to InternalAdjustPrefix with
		/// true, the flag this code uses for elements, while attributes elsewhere get false. A name
		/// part with no children yields a count of zero and its loop body never runs.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// Family
			nCount = DomChildCount(NodeType.Element, "", "Family");
			// The count is read once before the loop, so the loop relies on InternalAdjustPrefix
			// neither adding nor removing Family children.
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Family", i), true);
			}

			// Given
			nCount = DomChildCount(NodeType.Element, "", "Given");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Given", i), true);
			}

			// Other
			nCount = DomChildCount(NodeType.Element, "", "Other");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Other", i), true);
			}

			// Prefix
			nCount = DomChildCount(NodeType.Element, "", "Prefix");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Prefix", i), true);
			}

			// Suffix
			nCount = DomChildCount(NodeType.Element, "", "Suffix");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Suffix", i), true);
			}
		}

		#endregion // Constructors and init methods

		#region Family accessor methods
		/// <summary>
		/// Min 0 and max Int32.MaxValue mark Family as optional and in practice unbounded. These
		/// figures are only reported: AddFamily and InsertFamilyAt do not consult them.
		/// </summary>
		public int GetFamilyMinCount()
		{
			return 0;
		}
		
		public int GetFamilyMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetFamilyCount()
		{
			return DomChildCount(NodeType.Element, "", "Family");
		}
		
		public bool HasFamily()
		{
			return HasDomChild(NodeType.Element, "", "Family");
		}

		/// <summary>
		/// Reads the text value of the index-th Family child and wraps it in a new SchemaString;
		/// the index goes through unchecked, so range handling rests with GetDomChildAt.
		/// </summary>
		public SchemaString GetFamilyAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Family", index)));
		}
		
		/// <summary>
		/// Returns the first Family child, taking the same path as GetFamilyAt(0).
		/// </summary>
		public SchemaString GetFamily()
		{
			return GetFamilyAt(0);
		}

		public void RemoveFamilyAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Family", index);
		}
		
		/// <summary>
		/// Each pass removes the child at index 0 and then re-tests HasFamily, so the loop ends
		/// only once no Family child is left. Three Family children take three passes; none take
		/// zero.
		/// </summary>
		public void RemoveFamily()
		{
			while (HasFamily())
				RemoveFamilyAt(0);
		}

		/// <summary>
		/// newValue is turned into text with ToString() and appended as the last Family child; a
		/// null newValue throws NullReferenceException before the DOM is touched.
		/// </summary>
		public void AddFamily(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Family", newValue.ToString());
		}

		/// <summary>
		/// Puts the text of newValue at position index among the Family children; the position is
		/// not checked here, and a null newValue fails at ToString().
		/// </summary>
		public void InsertFamilyAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Family", index, newValue.ToString());
		}

		/// <summary>
		/// Sets the index-th Family child to the text of newValue instead of appending a new one.
		/// </summary>
		public void ReplaceFamilyAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Family", index, newValue.ToString());
		}
		#endregion // Family accessor methods

		#region Given accessor methods
		/// <summary>
		/// Given repeats the Family layout: optional, unbounded in practice, text values only.
		/// </summary>
		public int GetGivenMinCount()
		{
			return 0;
		}
		
		public int GetGivenMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetGivenCount()
		{
			return DomChildCount(NodeType.Element, "", "Given");
		}
		
		public bool HasGiven()
		{
			return HasDomChild(NodeType.Element, "", "Given");
		}

		public SchemaString GetGivenAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Given", index)));
		}
		
		public SchemaString GetGiven()
		{
			return GetGivenAt(0);
		}

		public void RemoveGivenAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Given", index);
		}
		
		/// <summary>
		/// As with RemoveFamily, index 0 is removed until HasGiven reports false.
		/// </summary>
		public void RemoveGiven()
		{
			while (HasGiven())
				RemoveGivenAt(0);
		}

		public void AddGiven(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Given", newValue.ToString());
		}

		public void InsertGivenAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Given", index, newValue.ToString());
		}

		public void ReplaceGivenAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Given", index, newValue.ToString());
		}
		#endregion // Given accessor methods

		#region Other accessor methods
		/// <summary>
		/// Other uses the same bounds and text handling as Family and Given.
		/// </summary>
		public int GetOtherMinCount()
		{
			return 0;
		}
		
		public int GetOtherMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetOtherCount()
		{
			return DomChildCount(NodeType.Element, "", "Other");
		}
		
		public bool HasOther()
		{
			return HasDomChild(NodeType.Element, "", "Other");
		}

		public SchemaString GetOtherAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Other", index)));
		}
		
		public SchemaString GetOther()
		{
			return GetOtherAt(0);
		}

		public void RemoveOtherAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Other", index);
		}
		
		public void RemoveOther()
		{
			while (HasOther())
				RemoveOtherAt(0);
		}

		public void AddOther(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Other", newValue.ToString());
		}

		public void InsertOtherAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Other", index, newValue.ToString());
		}

		public void ReplaceOtherAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Other", index, newValue.ToString());
		}
		#endregion // Other accessor methods

		#region Prefix accessor methods
		/// <summary>
		/// Prefix here is the name part element, unrelated to AdjustPrefix; it is optional and in
		/// practice unbounded.
		/// </summary>
		public int GetPrefixMinCount()
		{
			return 0;
		}
		
		public int GetPrefixMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetPrefixCount()
		{
			return DomChildCount(NodeType.Element, "", "Prefix");
		}
		
		public bool HasPrefix()
		{
			return HasDomChild(NodeType.Element, "", "Prefix");
		}

		public SchemaString GetPrefixAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Prefix", index)));
		}
		
		public SchemaString GetPrefix()
		{
			return GetPrefixAt(0);
		}

		public void RemovePrefixAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Prefix", index);
		}
		
		public void RemovePrefix()
		{
			while (HasPrefix())
				RemovePrefixAt(0);
		}

		public void AddPrefix(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Prefix", newValue.ToString());
		}

		public void InsertPrefixAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Prefix", index, newValue.ToString());
		}

		public void ReplacePrefixAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Prefix", index, newValue.ToString());
		}
		#endregion // Prefix accessor methods

		#region Suffix accessor methods
		/// <summary>
		/// Suffix is the last name part visited by AdjustPrefix, with the same 0 to Int32.MaxValue
		/// bounds.
		/// </summary>
		public int GetSuffixMinCount()
		{
			return 0;
		}
		
		public int GetSuffixMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetSuffixCount()
		{
			return DomChildCount(NodeType.Element, "", "Suffix");
		}
		
		public bool HasSuffix()
		{
			return HasDomChild(NodeType.Element, "", "Suffix");
		}

		public SchemaString GetSuffixAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Suffix", index)));
		}
		
		public SchemaString GetSuffix()
		{
			return GetSuffixAt(0);
		}

		public void RemoveSuffixAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Suffix", index);
		}
		
		public void RemoveSuffix()
		{
			// Loops on index 0 until no Suffix child remains; with none present it does nothing.
			while (HasSuffix())
				RemoveSuffixAt(0);
		}

		public void AddSuffix(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Suffix", newValue.ToString());
		}

		public void InsertSuffixAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Suffix", index, newValue.ToString());
		}

		public void ReplaceSuffixAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Suffix", index, newValue.ToString());
		}
		#endregion // Suffix accessor methods
	}
}
