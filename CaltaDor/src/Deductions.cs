/*
 * Wraps an XML element pairing a text Description with a money Amount, each expected exactly once.
 * Description is handled as a plain string through the DOM child-value helpers. Amount is a
 * MonetaryValueType wrapper on its own child node, appended or replaced through the element
 * helpers. AdjustPrefix follows that split: Description is adjusted alone, while Amount is
 * adjusted and then descended into.
 */
using System.Xml;
using Altova;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class Deductions : Node
	{
		public Deductions() : base()
		{
		}

		public Deductions(XmlDocument doc) : base(doc)
		{
		}

		public Deductions(XmlNode node) : base(node)
		{
		}

		public Deductions(Node node) : base(node)
		{
		}

		public override void AdjustPrefix()
		{
			int nCount;

			// Description holds only text, so it gets InternalAdjustPrefix with no nested wrapper
			// call.
			nCount = DomChildCount(NodeType.Element, "", "Description");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Description", i), true);
			nCount = DomChildCount(NodeType.Element, "", "Amount");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Amount", i);
				InternalAdjustPrefix(domNode, true);
				(new MonetaryValueType(domNode)).AdjustPrefix();
			}
		}

		// Description accessor methods
		public int GetDescriptionMinCount()
		{
			return 1;
		}

		public int GetDescriptionMaxCount()
		{
			return 1;
		}

		public int GetDescriptionCount()
		{
			return DomChildCount(NodeType.Element, "", "Description");
		}

		public bool HasDescription()
		{
			return HasDomChild(NodeType.Element, "", "Description");
		}

		public SchemaString GetDescriptionAt(int index)
		{
			// Returns the element's text wrapped in a new SchemaString, not the element itself.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Description", index)));
		}

		public SchemaString GetDescription()
		{
			return GetDescriptionAt(0);
		}

		public void RemoveDescriptionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Description", index);
		}

		public void RemoveDescription()
		{
			// Removes index 0 repeatedly until none is left, and does nothing when there is no
			// Description.
			while (HasDescription())
				RemoveDescriptionAt(0);
		}

		public void AddDescription(SchemaString newValue)
		{
			// Writes newValue.ToString() as the text of a new Description element, so a null
			// newValue throws first.
			AppendDomChild(NodeType.Element, "", "Description", newValue.ToString());
		}

		public void InsertDescriptionAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Description", index, newValue.ToString());
		}

		public void ReplaceDescriptionAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Description", index, newValue.ToString());
		}

		// Amount accessor methods
		public int GetAmountMinCount()
		{
			return 1;
		}

		public int GetAmountMaxCount()
		{
			return 1;
		}

		public int GetAmountCount()
		{
			return DomChildCount(NodeType.Element, "", "Amount");
		}

		public bool HasAmount()
		{
			return HasDomChild(NodeType.Element, "", "Amount");
		}

		public MonetaryValueType GetAmountAt(int index)
		{
			// Unlike Description, Amount is returned as a wrapper on the DOM child rather than as
			// its text.
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "Amount", index));
		}

		public MonetaryValueType GetAmount()
		{
			return GetAmountAt(0);
		}

		public void RemoveAmountAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Amount", index);
		}

		public void RemoveAmount()
		{
			while (HasAmount())
				RemoveAmountAt(0);
		}

		public void AddAmount(MonetaryValueType newValue)
		{
			// The wrapper is passed whole to AppendDomElement instead of being turned into a
			// string.
			AppendDomElement("", "Amount", newValue);
		}

		public void InsertAmountAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "Amount", index, newValue);
		}

		public void ReplaceAmountAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "Amount", index, newValue);
		}

	}
}
