/*
 * Wraps an XML element holding three money-valued child elements, Estimated, Claimed and Agreed,
 * each read and written as a MonetaryValueType on the child DOM node. Each name gets the same
 * accessor set: fixed minimum and maximum counts of 1, a live count and presence test against the
 * DOM, indexed get, insert, replace and remove, and an append. AdjustPrefix visits all three kinds
 * of children and hands each to MonetaryValueType so nested content is processed too.
 */
using System.Xml;
using Altova;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class CostType : Node
	{
		public CostType() : base()
		{
		}

		public CostType(XmlDocument doc) : base(doc)
		{
		}

		public CostType(XmlNode node) : base(node)
		{
		}

		public CostType(Node node) : base(node)
		{
		}

		/// <summary>
		/// Children are processed in the order Estimated, Claimed, Agreed, each element passed with
		/// flag true before its MonetaryValueType wrapper recurses.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			nCount = DomChildCount(NodeType.Element, "", "Estimated");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Estimated", i);
				InternalAdjustPrefix(domNode, true);
				(new MonetaryValueType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Claimed");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Claimed", i);
				InternalAdjustPrefix(domNode, true);
				(new MonetaryValueType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "Agreed");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Agreed", i);
				InternalAdjustPrefix(domNode, true);
				(new MonetaryValueType(domNode)).AdjustPrefix();
			}
		}

		// Estimated accessor methods
		public int GetEstimatedMinCount()
		{
			// The bounds are constants, not read from the document, and nothing in this class
			// compares a live count against them, so callers must check GetEstimatedCount
			// themselves to keep the one-only rule.
			return 1;
		}

		public int GetEstimatedMaxCount()
		{
			return 1;
		}

		public int GetEstimatedCount()
		{
			return DomChildCount(NodeType.Element, "", "Estimated");
		}

		public bool HasEstimated()
		{
			return HasDomChild(NodeType.Element, "", "Estimated");
		}

		/// <summary>
		/// The index counts only Estimated siblings, so 0 means the first Estimated element
		/// whatever other children surround it.
		/// </summary>
		public MonetaryValueType GetEstimatedAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "Estimated", index));
		}

		public MonetaryValueType GetEstimated()
		{
			return GetEstimatedAt(0);
		}

		public void RemoveEstimatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Estimated", index);
		}

		public void RemoveEstimated()
		{
			// Always deletes index 0 and rechecks HasEstimated, so the loop needs no counter,
			// removes every Estimated child, and does nothing when none exists.
			while (HasEstimated())
				RemoveEstimatedAt(0);
		}

		public void AddEstimated(MonetaryValueType newValue)
		{
			// Complex values go through AppendDomElement with the wrapper itself, unlike the
			// text-valued accessors elsewhere that pass a string.
			AppendDomElement("", "Estimated", newValue);
		}

		public void InsertEstimatedAt(MonetaryValueType newValue, int index)
		{
			// The value comes first and the index second, the reverse of InsertDomElementAt's
			// argument order.
			InsertDomElementAt("", "Estimated", index, newValue);
		}

		public void ReplaceEstimatedAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "Estimated", index, newValue);
		}

		// Claimed accessor methods
		public int GetClaimedMinCount()
		{
			// Claimed follows the same pattern as Estimated: exactly one expected, the same
			// removal loop and the same append path.
			return 1;
		}

		public int GetClaimedMaxCount()
		{
			return 1;
		}

		public int GetClaimedCount()
		{
			return DomChildCount(NodeType.Element, "", "Claimed");
		}

		public bool HasClaimed()
		{
			return HasDomChild(NodeType.Element, "", "Claimed");
		}

		public MonetaryValueType GetClaimedAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "Claimed", index));
		}

		public MonetaryValueType GetClaimed()
		{
			return GetClaimedAt(0);
		}

		public void RemoveClaimedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Claimed", index);
		}

		public void RemoveClaimed()
		{
			while (HasClaimed())
				RemoveClaimedAt(0);
		}

		public void AddClaimed(MonetaryValueType newValue)
		{
			AppendDomElement("", "Claimed", newValue);
		}

		public void InsertClaimedAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "Claimed", index, newValue);
		}

		public void ReplaceClaimedAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "Claimed", index, newValue);
		}

		// Agreed accessor methods
		public int GetAgreedMinCount()
		{
			// Agreed repeats the pattern; GetAgreed reads index 0, the only slot expected to
			// exist.
			return 1;
		}

		public int GetAgreedMaxCount()
		{
			return 1;
		}

		public int GetAgreedCount()
		{
			return DomChildCount(NodeType.Element, "", "Agreed");
		}

		public bool HasAgreed()
		{
			return HasDomChild(NodeType.Element, "", "Agreed");
		}

		public MonetaryValueType GetAgreedAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "Agreed", index));
		}

		public MonetaryValueType GetAgreed()
		{
			return GetAgreedAt(0);
		}

		public void RemoveAgreedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Agreed", index);
		}

		public void RemoveAgreed()
		{
			while (HasAgreed())
				RemoveAgreedAt(0);
		}

		public void AddAgreed(MonetaryValueType newValue)
		{
			AppendDomElement("", "Agreed", newValue);
		}

		public void InsertAgreedAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "Agreed", index, newValue);
		}

		public void ReplaceAgreedAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "Agreed", index, newValue);
		}

	}
}
