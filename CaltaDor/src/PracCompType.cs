/*
 * Wraps one XML element and gives typed read and write access to its seven kinds of child element,
 * each found by local name with an empty namespace string. Every child kind has the same set of
 * members: fixed min and max counts, count and presence checks, indexed reads, and removal,
 * append, insert and replace. Plain children are read by turning the element's text into a
 * SchemaString or SchemaBoolean, and written from the value's ToString(). Section is the only
 * child handled as a node: it is wrapped in a SectionType and passed as an object when written,
 * and AdjustPrefix recurses into it. The class has no fields, so all state lives in the DOM node
 * held by the base class, and any wrapper around the same node sees the same children.
 */
using System;
using Altova.Types;

namespace CaltaDor
{
	public class PracCompType : Altova.Node
	{
		/// <summary>
		/// The constructors only forward to the base class; which node is wrapped depends entirely
		/// on the argument.
		/// </summary>
		public PracCompType() : base()
		{
		}
		public PracCompType(System.Xml.XmlDocument doc) : base(doc)
		{
		}
		public PracCompType(System.Xml.XmlNode node) : base(node)
		{
		}
		public PracCompType(Altova.Node node) : base(node)
		{
		}

		/// <summary>
		/// Visits every child element this type knows by name and calls InternalAdjustPrefix(node,
		/// true) on each, group by group. For Section it also builds a SectionType on the same node
		/// and calls its AdjustPrefix, so grandchildren are handled too. A child name added to this
		/// class but not given a loop here is skipped.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// The count is read once before each loop; the loop bodies neither add nor remove
			// children, so indexes 0 to nCount-1 stay valid throughout.
			nCount = DomChildCount(NodeType.Element, "", "NSCID");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "NSCID", i);
				InternalAdjustPrefix(node, true);
			}

			nCount = DomChildCount(NodeType.Element, "", "Section");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "Section", i);
				InternalAdjustPrefix(node, true);
				// The SectionType shares the DOM node it is given, so its AdjustPrefix acts on
				// this document's own Section subtree.
				SectionType tmp = new SectionType(node);
				tmp.AdjustPrefix();
			}

			nCount = DomChildCount(NodeType.Element, "", "DateAcheived");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "DateAcheived", i);
				InternalAdjustPrefix(node, true);
			}

			nCount = DomChildCount(NodeType.Element, "", "OutstandingItem");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "OutstandingItem", i);
				InternalAdjustPrefix(node, true);
			}


			nCount = DomChildCount(NodeType.Element, "", "IsHealthy");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "IsHealthy", i);
				InternalAdjustPrefix(node, true);
			}

			nCount = DomChildCount(NodeType.Element, "", "IsSupplied");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "IsSupplied", i);
				InternalAdjustPrefix(node, true);
			}

			nCount = DomChildCount(NodeType.Element, "", "UserDefinedClauseNumber");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode node = GetDomChildAt(NodeType.Element, "", "UserDefinedClauseNumber", i);
				InternalAdjustPrefix(node, true);
			}
		}
		/// <summary>
		/// These two constants mean NSCID is optional and may appear at most once. Nothing in this
		/// class checks them when adding or inserting, so a caller can still append a second NSCID.
		/// </summary>
		public int GetNSCIDMinCount()
		{
			return 0;
		}
		public int GetNSCIDMaxCount()
		{
			return 1;
		}

		public int GetNSCIDCount()
		{
			return DomChildCount(NodeType.Element, "", "NSCID");
		}
		public bool HasNSCID()
		{
			return HasDomChild(NodeType.Element, "", "NSCID");
		}
		public Altova.Types.SchemaString GetNSCIDAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NSCID", index)));
		}
		/// <summary>
		/// Reads index 0 only, so if several NSCID children exist, the later ones are ignored here.
		/// </summary>
		public Altova.Types.SchemaString GetNSCID()
		{
			return GetNSCIDAt(0);
		}
		public void RemoveNSCIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NSCID", index);
		}
		/// <summary>
		/// Removes every NSCID. Each RemoveNSCIDAt(0) shifts the remaining children down one place,
		/// and the loop stops once HasNSCID is false. For example, three children take three
		/// passes, and zero children take none.
		/// </summary>
		public void RemoveNSCID()
		{
			while (HasNSCID())
				RemoveNSCIDAt(0);
		}

		/// <summary>
		/// The new child's text is newValue.ToString(), which is also the text GetNSCIDAt later
		/// wraps again.
		/// </summary>
		public void AddNSCID(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "NSCID", newValue.ToString());
		}
		public void InsertNSCIDAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "NSCID", index, newValue.ToString());
		}
		public void ReplaceNSCIDAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "NSCID", index, newValue.ToString());
		}

		/// <summary>
		/// Section is required exactly once (1 to 1), but like every count here it is reported, not
		/// enforced.
		/// </summary>
		public int GetSectionMinCount()
		{
			return 1;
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
		/// Each call builds a new SectionType around the existing child node. Edits made through
		/// the returned wrapper change this document directly.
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
		/// Unlike the string children, a Section is handed over as a node object rather than as
		/// text.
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
		/// DateAcheived is required once and is stored and read as a SchemaString, not as a date
		/// type.
		/// </summary>
		public int GetDateAcheivedMinCount()
		{
			return 1;
		}
		public int GetDateAcheivedMaxCount()
		{
			return 1;
		}

		public int GetDateAcheivedCount()
		{
			return DomChildCount(NodeType.Element, "", "DateAcheived");
		}
		public bool HasDateAcheived()
		{
			return HasDomChild(NodeType.Element, "", "DateAcheived");
		}
		public Altova.Types.SchemaString GetDateAcheivedAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateAcheived", index)));
		}
		public Altova.Types.SchemaString GetDateAcheived()
		{
			return GetDateAcheivedAt(0);
		}
		public void RemoveDateAcheivedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DateAcheived", index);
		}
		public void RemoveDateAcheived()
		{
			while (HasDateAcheived())
				RemoveDateAcheivedAt(0);
		}

		public void AddDateAcheived(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "DateAcheived", newValue.ToString());
		}
		public void InsertDateAcheivedAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DateAcheived", index, newValue.ToString());
		}
		public void ReplaceDateAcheivedAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DateAcheived", index, newValue.ToString());
		}

		/// <summary>
		/// OutstandingItem is optional and unbounded, with Int32.MaxValue standing for no upper
		/// limit. It is the only child here meant to repeat.
		/// </summary>
		public int GetOutstandingItemMinCount()
		{
			return 0;
		}
		public int GetOutstandingItemMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetOutstandingItemCount()
		{
			return DomChildCount(NodeType.Element, "", "OutstandingItem");
		}
		public bool HasOutstandingItem()
		{
			return HasDomChild(NodeType.Element, "", "OutstandingItem");
		}
		/// <summary>
		/// Valid indexes run from 0 to GetOutstandingItemCount() - 1, counting only OutstandingItem
		/// children and not siblings with other names.
		/// </summary>
		public Altova.Types.SchemaString GetOutstandingItemAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "OutstandingItem", index)));
		}
		public Altova.Types.SchemaString GetOutstandingItem()
		{
			return GetOutstandingItemAt(0);
		}
		public void RemoveOutstandingItemAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "OutstandingItem", index);
		}
		/// <summary>
		/// Clears the whole list from the front, so the cost grows with the number of items. The
		/// loop does nothing when the list is empty.
		/// </summary>
		public void RemoveOutstandingItem()
		{
			while (HasOutstandingItem())
				RemoveOutstandingItemAt(0);
		}

		public void AddOutstandingItem(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "OutstandingItem", newValue.ToString());
		}
		public void InsertOutstandingItemAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "OutstandingItem", index, newValue.ToString());
		}
		public void ReplaceOutstandingItemAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "OutstandingItem", index, newValue.ToString());
		}

		public int GetIsHealthyMinCount()
		{
			return 0;
		}
		public int GetIsHealthyMaxCount()
		{
			return 1;
		}

		public int GetIsHealthyCount()
		{
			return DomChildCount(NodeType.Element, "", "IsHealthy");
		}
		public bool HasIsHealthy()
		{
			return HasDomChild(NodeType.Element, "", "IsHealthy");
		}
		/// <summary>
		/// The boolean is built from the element's text by SchemaBoolean, so how that text is
		/// interpreted is left to that type.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsHealthyAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsHealthy", index)));
		}
		public Altova.Types.SchemaBoolean GetIsHealthy()
		{
			return GetIsHealthyAt(0);
		}
		public void RemoveIsHealthyAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsHealthy", index);
		}
		public void RemoveIsHealthy()
		{
			while (HasIsHealthy())
				RemoveIsHealthyAt(0);
		}

		/// <summary>
		/// The stored text is whatever SchemaBoolean.ToString() produces. Reading it back through
		/// GetIsHealthyAt parses that same text.
		/// </summary>
		public void AddIsHealthy(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsHealthy", newValue.ToString());
		}
		public void InsertIsHealthyAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsHealthy", index, newValue.ToString());
		}
		public void ReplaceIsHealthyAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsHealthy", index, newValue.ToString());
		}

		public int GetIsSuppliedMinCount()
		{
			return 0;
		}
		public int GetIsSuppliedMaxCount()
		{
			return 1;
		}

		public int GetIsSuppliedCount()
		{
			return DomChildCount(NodeType.Element, "", "IsSupplied");
		}
		public bool HasIsSupplied()
		{
			return HasDomChild(NodeType.Element, "", "IsSupplied");
		}
		/// <summary>
		/// Works the same way as IsHealthy: optional, at most one, read from the element text as a
		/// SchemaBoolean.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsSuppliedAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsSupplied", index)));
		}
		public Altova.Types.SchemaBoolean GetIsSupplied()
		{
			return GetIsSuppliedAt(0);
		}
		public void RemoveIsSuppliedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsSupplied", index);
		}
		public void RemoveIsSupplied()
		{
			while (HasIsSupplied())
				RemoveIsSuppliedAt(0);
		}

		public void AddIsSupplied(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsSupplied", newValue.ToString());
		}
		public void InsertIsSuppliedAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsSupplied", index, newValue.ToString());
		}
		public void ReplaceIsSuppliedAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsSupplied", index, newValue.ToString());
		}

		/// <summary>
		/// Despite its name, UserDefinedClauseNumber is typed as SchemaString, so non-numeric text
		/// passes through unchanged.
		/// </summary>
		public int GetUserDefinedClauseNumberMinCount()
		{
			return 0;
		}
		public int GetUserDefinedClauseNumberMaxCount()
		{
			return 1;
		}

		public int GetUserDefinedClauseNumberCount()
		{
			return DomChildCount(NodeType.Element, "", "UserDefinedClauseNumber");
		}
		public bool HasUserDefinedClauseNumber()
		{
			return HasDomChild(NodeType.Element, "", "UserDefinedClauseNumber");
		}
		public Altova.Types.SchemaString GetUserDefinedClauseNumberAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "UserDefinedClauseNumber", index)));
		}
		public Altova.Types.SchemaString GetUserDefinedClauseNumber()
		{
			return GetUserDefinedClauseNumberAt(0);
		}
		public void RemoveUserDefinedClauseNumberAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "UserDefinedClauseNumber", index);
		}
		/// <summary>
		/// Removes every UserDefinedClauseNumber child by repeatedly deleting index 0 until none
		/// remain.
		/// </summary>
		public void RemoveUserDefinedClauseNumber()
		{
			while (HasUserDefinedClauseNumber())
				RemoveUserDefinedClauseNumberAt(0);
		}

		public void AddUserDefinedClauseNumber(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "UserDefinedClauseNumber", newValue.ToString());
		}
		public void InsertUserDefinedClauseNumberAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "UserDefinedClauseNumber", index, newValue.ToString());
		}
		public void ReplaceUserDefinedClauseNumberAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "UserDefinedClauseNumber", index, newValue.ToString());
		}
	}
}
