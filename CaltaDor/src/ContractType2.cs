/*
 * Extends ContractType with an AdjustPrefix override that walks one contract node of an XML DOM
 * tree. It first passes each of twelve named attributes to InternalAdjustPrefix with false. It
 * then passes each of twelve named child element kinds with true. For every element found, it
 * builds the matching typed wrapper on that same DOM node and calls its AdjustPrefix, so the walk
 * descends through ContactType, ContractConditionsType, FormLibType and the other nested types.
 * The override does not call base.AdjustPrefix, so it visits only the names listed here.
 */
using System;
using System.Xml;
using Altova;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class ContractType2 : ContractType
	{
		/// <summary>
		/// The four constructors only forward to ContractType, so a wrapper can start empty or sit
		/// on an existing XmlDocument, XmlNode or Node.
		/// </summary>
		public ContractType2() : base()
		{
		}

		public ContractType2(XmlDocument doc) : base(doc)
		{
		}

		public ContractType2(XmlNode node) : base(node)
		{
		}

		public ContractType2(Node node) : base(node)
		{
		}

		/// <summary>
		/// Attributes come first and elements second, and each element is adjusted itself before
		/// its wrapper handles its descendants, so within this walk a parent is processed before
		/// its children.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// Each count is read once before its loop, and children are fetched by index i among
			// same-named siblings, so a name that is absent (count 0) is simply skipped.
			nCount = DomChildCount(NodeType.Attribute, "", "Reference");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Reference", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "GUID");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "GUID", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "LastEdited");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "LastEdited", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "IsJobInProgress");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsJobInProgress", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "IsDemoJob");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsDemoJob", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedJob");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedJob", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "IsArchivedJob");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsArchivedJob", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "IsRecallable");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsRecallable", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "RecallableFormRef");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "RecallableFormRef", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "RecallableFormName");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "RecallableFormName", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "Currency");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Currency", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "ContractRevision");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ContractRevision", i), false);
			// For elements the flag is true, unlike the attributes above, and each node is then
			// handed to a new ContactType so its own attributes and children get the same
			// treatment.
			nCount = DomChildCount(NodeType.Element, "", "Issuer");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Issuer", i);
				InternalAdjustPrefix(domNode, true);
				(new ContactType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "AllocatedStaff");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "AllocatedStaff", i);
				InternalAdjustPrefix(domNode, true);
				(new ContactType(domNode)).AdjustPrefix();
			}
			// Works is wrapped as ContactType, the same wrapper used for Issuer and
			// AllocatedStaff.
			nCount = DomChildCount(NodeType.Element, "", "Works");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Works", i);
				InternalAdjustPrefix(domNode, true);
				(new ContactType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractConditions");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractConditions", i);
				InternalAdjustPrefix(domNode, true);
				(new ContractConditionsType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractForm");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractForm", i);
				InternalAdjustPrefix(domNode, true);
				(new ContractFormType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "OutTurn");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "OutTurn", i);
				InternalAdjustPrefix(domNode, true);
				(new OutTurnType(domNode)).AdjustPrefix();
			}
			// NominatedSubContract is the one element here handed to NSCType.
			nCount = DomChildCount(NodeType.Element, "", "NominatedSubContract");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NominatedSubContract", i);
				InternalAdjustPrefix(domNode, true);
				(new NSCType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ContractSection");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractSection", i);
				InternalAdjustPrefix(domNode, true);
				(new ContractSectionType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "JobTeam");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "JobTeam", i);
				InternalAdjustPrefix(domNode, true);
				(new JobTeamType(domNode)).AdjustPrefix();
			}
			// IssuedForms, DraftForms and JobInProgressForms all share FormLibType, so the three
			// form lists are walked by the same nested logic.
			nCount = DomChildCount(NodeType.Element, "", "IssuedForms");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedForms", i);
				InternalAdjustPrefix(domNode, true);
				(new FormLibType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "DraftForms");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "DraftForms", i);
				InternalAdjustPrefix(domNode, true);
				(new FormLibType(domNode)).AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "JobInProgressForms");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "JobInProgressForms", i);
				InternalAdjustPrefix(domNode, true);
				(new FormLibType(domNode)).AdjustPrefix();
			}
		}
	}
}
