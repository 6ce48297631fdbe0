/*
 * Exposes one XML node's contract-conditions content as typed accessors: 21 attributes (dates,
 * flags, numbers and custom-typed values) and 10 child elements. Three of those elements' kinds
 * are wrapped in ContactType, MonetaryValueType or DamagesType. The class declares no fields, so
 * every read and write goes through the inherited Altova.Node helpers, keyed by node type, an
 * empty namespace and a fixed local name. AdjustPrefix walks the same names in the same order as
 * the accessor regions and recurses into the wrapped element children. The Min/Max count methods
 * only report fixed bounds, and no add, insert, replace or remove method consults them.
 */
using System;
using System.Xml;
using Altova;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// Each accessor region repeats one pattern: bounds, count, presence test, indexed and index-0
	/// getters, indexed and drain-all removal, then append, insert and replace. Attribute regions
	/// pass NodeType.Attribute and element regions pass NodeType.Element.
	/// </summary>
	public class ContractConditionsType : Altova.Node
	{ 
		#region Constructors
		/// <summary>
		/// The four constructors only forward to the matching Altova.Node constructor and add
		/// nothing, since the class has no fields of its own to set up.
		/// </summary>
		public ContractConditionsType() : base() { }

		public ContractConditionsType(XmlDocument doc) : base(doc) { }

		public ContractConditionsType(XmlNode node) : base(node) { }

		public ContractConditionsType(Altova.Node node) : base(node) {}
		#endregion // Constructors

		/// <summary>
		/// For each known name, in region order, calls InternalAdjustPrefix on every occurrence
		/// found, passing false for attributes and true for elements. Elements of a wrapped kind
		/// are also wrapped, and their own AdjustPrefix is called, so the pass reaches every
		/// subtree below this node.
		/// </summary>
		public override void AdjustPrefix() {
			// count is reused for every name and is read once before each loop, so each loop's
			// bound is the number of that name present when its pass begins.
			int count;

		  // A name with no occurrences gives count 0 and its loop body never runs. Absent optional
		  // attributes are therefore skipped without any separate Has check.
		  count = DomChildCount(NodeType.Attribute, "", "Dated");
		  for (int iDated = 0; iDated < count; iDated++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Dated", iDated), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "CommissionedDate");
		  for (int iCommissionedDate = 0; iCommissionedDate < count; iCommissionedDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "CommissionedDate", iCommissionedDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "PossessionDate");
		  for (int iPossessionDate = 0; iPossessionDate < count; iPossessionDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "PossessionDate", iPossessionDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "BaseDate");
		  for (int iBaseDate = 0; iBaseDate < count; iBaseDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "BaseDate", iBaseDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "OriginalCompletionDate");
		  for (int iOriginalCompletionDate = 0; iOriginalCompletionDate < count; iOriginalCompletionDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "OriginalCompletionDate", iOriginalCompletionDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "DefectsLiabilityPeriod");
		  for (int iDefectsLiabilityPeriod = 0; iDefectsLiabilityPeriod < count; iDefectsLiabilityPeriod++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "DefectsLiabilityPeriod", iDefectsLiabilityPeriod), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "RetentionBond");
		  for (int iRetentionBond = 0; iRetentionBond < count; iRetentionBond++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "RetentionBond", iRetentionBond), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "FullRetentionPercentage");
		  for (int iFullRetentionPercentage = 0; iFullRetentionPercentage < count; iFullRetentionPercentage++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "FullRetentionPercentage", iFullRetentionPercentage), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "HalfRetention");
		  for (int iHalfRetention = 0; iHalfRetention < count; iHalfRetention++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "HalfRetention", iHalfRetention), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "IsPeriodic");
		  for (int iIsPeriodic = 0; iIsPeriodic < count; iIsPeriodic++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsPeriodic", iIsPeriodic), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "SectionalCompletionAllowed");
		  for (int iSectionalCompletionAllowed = 0; iSectionalCompletionAllowed < count; iSectionalCompletionAllowed++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "SectionalCompletionAllowed", iSectionalCompletionAllowed), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "HasVATAlternativeProvisions");
		  for (int iHasVATAlternativeProvisions = 0; iHasVATAlternativeProvisions < count; iHasVATAlternativeProvisions++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "HasVATAlternativeProvisions", iHasVATAlternativeProvisions), false);
      }
		  // VATRate is visited here as an attribute and again further down as an element. Only the
		  // NodeType argument keeps the two passes apart, since the local name is the same.
		  count = DomChildCount(NodeType.Attribute, "", "VATRate");
		  for (int iVATRate = 0; iVATRate < count; iVATRate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "VATRate", iVATRate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "NominatedSubContractorsAllowed");
		  for (int iNominatedSubContractorsAllowed = 0; iNominatedSubContractorsAllowed < count; iNominatedSubContractorsAllowed++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "NominatedSubContractorsAllowed", iNominatedSubContractorsAllowed), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "ProgrammedStartDate");
		  for (int iProgrammedStartDate = 0; iProgrammedStartDate < count; iProgrammedStartDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ProgrammedStartDate", iProgrammedStartDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "RevisedStartDate");
		  for (int iRevisedStartDate = 0; iRevisedStartDate < count; iRevisedStartDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "RevisedStartDate", iRevisedStartDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "ActualStartDate");
		  for (int iActualStartDate = 0; iActualStartDate < count; iActualStartDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ActualStartDate", iActualStartDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "ProgrammedCompletionDate");
		  for (int iProgrammedCompletionDate = 0; iProgrammedCompletionDate < count; iProgrammedCompletionDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ProgrammedCompletionDate", iProgrammedCompletionDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "RevisedCompletionDate");
		  for (int iRevisedCompletionDate = 0; iRevisedCompletionDate < count; iRevisedCompletionDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "RevisedCompletionDate", iRevisedCompletionDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "ActualCompletionDate");
		  for (int iActualCompletionDate = 0; iActualCompletionDate < count; iActualCompletionDate++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ActualCompletionDate", iActualCompletionDate), false);
      }
		  count = DomChildCount(NodeType.Attribute, "", "PeriodFinalDateOfPayment");
		  for (int iPeriodFinalDateOfPayment = 0; iPeriodFinalDateOfPayment < count; iPeriodFinalDateOfPayment++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "PeriodFinalDateOfPayment", iPeriodFinalDateOfPayment), false);
      }
		  // The element passes start here and pass true to InternalAdjustPrefix. Complex children
		  // are then handed to their wrapper type's AdjustPrefix.
		  count = DomChildCount(NodeType.Element, "", "Employer");
		  for (int iEmployer = 0; iEmployer < count; iEmployer++)
      {
		   	// The node is held in domChild so the same XmlNode goes both to InternalAdjustPrefix
		   	// and to the ContactType wrapper, whose AdjustPrefix then covers the Employer subtree.
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "Employer", iEmployer);
			  InternalAdjustPrefix(domChild, true);
			  new ContactType(domChild).AdjustPrefix();
		  }
		  count = DomChildCount(NodeType.Element, "", "Contractor");
		  for (int iContractor = 0; iContractor < count; iContractor++)
      {
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "Contractor", iContractor);
			  InternalAdjustPrefix(domChild, true);
			  new ContactType(domChild).AdjustPrefix();
		  }
		  // ContractSum, AnticipatedValue, AdvancePayment and MainContractorAdvancePayment all
		  // recurse through MonetaryValueType, matching the type their getters return.
		  count = DomChildCount(NodeType.Element, "", "ContractSum");
		  for (int iContractSum = 0; iContractSum < count; iContractSum++)
      {
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "ContractSum", iContractSum);
			  InternalAdjustPrefix(domChild, true);
			  new MonetaryValueType(domChild).AdjustPrefix();
		  }
		  count = DomChildCount(NodeType.Element, "", "AnticipatedValue");
		  for (int iAnticipatedValue = 0; iAnticipatedValue < count; iAnticipatedValue++)
      {
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "AnticipatedValue", iAnticipatedValue);
			  InternalAdjustPrefix(domChild, true);
			  new MonetaryValueType(domChild).AdjustPrefix();
		  }
		  // Damages recurses through DamagesType, the same wrapper the Defects pass at the end
		  // uses.
		  count = DomChildCount(NodeType.Element, "", "Damages");
		  for (int iDamages = 0; iDamages < count; iDamages++)
      {
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "Damages", iDamages);
			  InternalAdjustPrefix(domChild, true);
			  new DamagesType(domChild).AdjustPrefix();
		  }
		  count = DomChildCount(NodeType.Element, "", "AdvancePayment");
		  for (int iAdvancePayment = 0; iAdvancePayment < count; iAdvancePayment++)
      {
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "AdvancePayment", iAdvancePayment);
			  InternalAdjustPrefix(domChild, true);
			  new MonetaryValueType(domChild).AdjustPrefix();
		  }
		  count = DomChildCount(NodeType.Element, "", "MainContractorAdvancePayment");
		  for (int iMainContractorAdvancePayment = 0; iMainContractorAdvancePayment < count; iMainContractorAdvancePayment++)
      {
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "MainContractorAdvancePayment", iMainContractorAdvancePayment);
			  InternalAdjustPrefix(domChild, true);
			  new MonetaryValueType(domChild).AdjustPrefix();
		  }
		  // VATAltProvs and the VATRate element hold simple values, since their getters read
		  // GetDomNodeValue. They get InternalAdjustPrefix only, with no wrapper and no recursion.
		  count = DomChildCount(NodeType.Element, "", "VATAltProvs");
		  for (int iVATAltProvs = 0; iVATAltProvs < count; iVATAltProvs++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "VATAltProvs", iVATAltProvs), true);
      }
		  count = DomChildCount(NodeType.Element, "", "VATRate");
		  // The loop variable iVATRate2 echoes the VATRate2 accessors, which are the element form
		  // of VATRate. This keeps it distinct from iVATRate in the attribute pass above.
		  for (int iVATRate2 = 0; iVATRate2 < count; iVATRate2++)
      {
		   	InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "VATRate", iVATRate2), true);
      }
		  // Defects is wrapped in DamagesType, the same type as Damages, so both element kinds are
		  // adjusted by one AdjustPrefix implementation.
		  count = DomChildCount(NodeType.Element, "", "Defects");
		  for (int iDefects = 0; iDefects < count; iDefects++)
      {
		   	XmlNode domChild = GetDomChildAt(NodeType.Element, "", "Defects", iDefects);
			  InternalAdjustPrefix(domChild, true);
			  new DamagesType(domChild).AdjustPrefix();
		  }
		}

		#region Dated accessor methods
		/// <summary>
		/// Dated is bounded to exactly one occurrence. These are constants, not computed from the
		/// DOM, and none of the Dated methods below compares against them.
		/// </summary>
		public int GetDatedMinCount() { return 1; }

		public int GetDatedMaxCount() { return 1; }

		/// <summary>
		/// Counts the Dated attributes present in the empty namespace. AdjustPrefix uses this
		/// number as the exclusive upper bound for the index passed to the At methods.
		/// </summary>
		public int GetDatedCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "Dated"); 
		}

		/// <summary>
		/// RemoveDated re-asks this after every deletion to know when to stop.
		/// </summary>
		public bool HasDated()
		{
			return HasDomChild(NodeType.Attribute, "", "Dated");
		}

		/// <summary>
		/// Reads the text of the index-th Dated attribute through GetDomNodeValue and wraps it in a
		/// new SchemaString. The date stays a string, so no date format is checked here.
		/// </summary>
		public SchemaString GetDatedAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Dated", index)));
		}

		/// <summary>
		/// Shorthand for index 0. It has a node to read only when HasDated is true.
		/// </summary>
		public SchemaString GetDated()
		{
			return GetDatedAt(0);
		}

		public void RemoveDatedAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "Dated", index);
		}

		/// <summary>
		/// Drains all Dated attributes by deleting index 0 and re-asking HasDated, instead of
		/// looping over a count taken up front. With two present, the first pass removes one,
		/// HasDated is still true, the second removes the other, and the loop exits. With none
		/// present the body never runs.
		/// </summary>
		public void RemoveDated()
		{
			while (HasDated())
				RemoveDatedAt(0);
		}

		/// <summary>
		/// Appends newValue.ToString() as a Dated attribute without consulting GetDatedMaxCount, so
		/// the call goes ahead whatever the current count. A null newValue throws
		/// NullReferenceException at ToString before the DOM helper is reached.
		/// </summary>
		public void AddDated(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "Dated", newValue.ToString());
		}

		/// <summary>
		/// index goes to InsertDomChildAt unchanged, with no range check in this class.
		/// </summary>
		public void InsertDatedAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "Dated", index, newValue.ToString());
		}

		/// <summary>
		/// Like Add and Insert, converts the value to text with ToString before handing it to the
		/// DOM helper.
		/// </summary>
		public void ReplaceDatedAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "Dated", index, newValue.ToString());
		}
		#endregion // Dated accessor methods

		#region CommissionedDate accessor methods
		/// <summary>
		/// CommissionedDate shares Dated's fixed 1..1 bounds and string-typed value. Its methods
		/// differ only in the attribute name they pass.
		/// </summary>
		public int GetCommissionedDateMinCount() { return 1; }

		public int GetCommissionedDateMaxCount() { return 1; }

		public int GetCommissionedDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "CommissionedDate"); 
		}

		public bool HasCommissionedDate()
		{
			return HasDomChild(NodeType.Attribute, "", "CommissionedDate");
		}

		/// <summary>
		/// Returns the raw attribute text as a SchemaString, not a parsed date.
		/// </summary>
		public SchemaString GetCommissionedDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "CommissionedDate", index)));
		}

		public SchemaString GetCommissionedDate()
		{
			return GetCommissionedDateAt(0);
		}

		public void RemoveCommissionedDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "CommissionedDate", index);
		}

		/// <summary>
		/// The same drain loop as RemoveDated: delete index 0 until HasCommissionedDate reports
		/// false.
		/// </summary>
		public void RemoveCommissionedDate()
		{
			while (HasCommissionedDate())
				RemoveCommissionedDateAt(0);
		}

		public void AddCommissionedDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "CommissionedDate", newValue.ToString());
		}

		public void InsertCommissionedDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "CommissionedDate", index, newValue.ToString());
		}

		public void ReplaceCommissionedDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "CommissionedDate", index, newValue.ToString());
		}
		#endregion // CommissionedDate accessor methods

		#region PossessionDate accessor methods
		/// <summary>
		/// PossessionDate is another required single attribute. The bound is reported here but not
		/// enforced by AddPossessionDate or InsertPossessionDateAt.
		/// </summary>
		public int GetPossessionDateMinCount() { return 1; }

		public int GetPossessionDateMaxCount() { return 1; }

		public int GetPossessionDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "PossessionDate"); 
		}

		public bool HasPossessionDate()
		{
			return HasDomChild(NodeType.Attribute, "", "PossessionDate");
		}

		/// <summary>
		/// The value is read as text and wrapped in SchemaString, as for the other date attributes
		/// in this class.
		/// </summary>
		public SchemaString GetPossessionDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "PossessionDate", index)));
		}

		public SchemaString GetPossessionDate()
		{
			return GetPossessionDateAt(0);
		}

		public void RemovePossessionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "PossessionDate", index);
		}

		public void RemovePossessionDate()
		{
			while (HasPossessionDate())
				RemovePossessionDateAt(0);
		}

		/// <summary>
		/// Writes newValue.ToString(), so the stored text is whatever SchemaString produces for
		/// that value.
		/// </summary>
		public void AddPossessionDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "PossessionDate", newValue.ToString());
		}

		public void InsertPossessionDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "PossessionDate", index, newValue.ToString());
		}

		public void ReplacePossessionDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "PossessionDate", index, newValue.ToString());
		}
		#endregion // PossessionDate accessor methods

		#region BaseDate accessor methods
		/// <summary>
		/// BaseDate follows the same required-single bounds as the earlier date attributes.
		/// </summary>
		public int GetBaseDateMinCount() { return 1; }

		public int GetBaseDateMaxCount() { return 1; }

		public int GetBaseDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "BaseDate"); 
		}

		public bool HasBaseDate()
		{
			return HasDomChild(NodeType.Attribute, "", "BaseDate");
		}

		/// <summary>
		/// Passes index straight to GetDomChildAt. A valid index runs from 0 to GetBaseDateCount()
		/// minus one, the range AdjustPrefix iterates.
		/// </summary>
		public SchemaString GetBaseDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "BaseDate", index)));
		}

		public SchemaString GetBaseDate()
		{
			return GetBaseDateAt(0);
		}

		public void RemoveBaseDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "BaseDate", index);
		}

		/// <summary>
		/// Stops as soon as HasBaseDate is false, so calling it on a node with no BaseDate does
		/// nothing.
		/// </summary>
		public void RemoveBaseDate()
		{
			while (HasBaseDate())
				RemoveBaseDateAt(0);
		}

		public void AddBaseDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "BaseDate", newValue.ToString());
		}

		public void InsertBaseDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "BaseDate", index, newValue.ToString());
		}

		public void ReplaceBaseDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "BaseDate", index, newValue.ToString());
		}
		#endregion // BaseDate accessor methods

		#region OriginalCompletionDate accessor methods
		/// <summary>
		/// OriginalCompletionDate is required and single. Its optional counterparts,
		/// ProgrammedCompletionDate and the others further down, report a minimum of 0 instead.
		/// </summary>
		public int GetOriginalCompletionDateMinCount() { return 1; }

		public int GetOriginalCompletionDateMaxCount() { return 1; }

		public int GetOriginalCompletionDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "OriginalCompletionDate"); 
		}

		public bool HasOriginalCompletionDate()
		{
			return HasDomChild(NodeType.Attribute, "", "OriginalCompletionDate");
		}

		/// <summary>
		/// The result wraps the attribute text as a SchemaString. No date type is used for any of
		/// the date-named attributes here.
		/// </summary>
		public SchemaString GetOriginalCompletionDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "OriginalCompletionDate", index)));
		}

		public SchemaString GetOriginalCompletionDate()
		{
			return GetOriginalCompletionDateAt(0);
		}

		public void RemoveOriginalCompletionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "OriginalCompletionDate", index);
		}

		public void RemoveOriginalCompletionDate()
		{
			while (HasOriginalCompletionDate())
				RemoveOriginalCompletionDateAt(0);
		}

		/// <summary>
		/// Appends regardless of any existing OriginalCompletionDate, since nothing checks
		/// GetOriginalCompletionDateMaxCount.
		/// </summary>
		public void AddOriginalCompletionDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "OriginalCompletionDate", newValue.ToString());
		}

		public void InsertOriginalCompletionDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "OriginalCompletionDate", index, newValue.ToString());
		}

		public void ReplaceOriginalCompletionDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "OriginalCompletionDate", index, newValue.ToString());
		}
		#endregion // OriginalCompletionDate accessor methods

		#region DefectsLiabilityPeriod accessor methods
		/// <summary>
		/// DefectsLiabilityPeriod is a required single attribute, and unlike the dates it is typed
		/// as SchemaLong.
		/// </summary>
		public int GetDefectsLiabilityPeriodMinCount() { return 1; }

		public int GetDefectsLiabilityPeriodMaxCount() { return 1; }

		public int GetDefectsLiabilityPeriodCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "DefectsLiabilityPeriod"); 
		}

		public bool HasDefectsLiabilityPeriod()
		{
			return HasDomChild(NodeType.Attribute, "", "DefectsLiabilityPeriod");
		}

		/// <summary>
		/// Wraps the attribute text in a new SchemaLong. Conversion from text is left to the
		/// SchemaLong constructor.
		/// </summary>
		public SchemaLong GetDefectsLiabilityPeriodAt(int index)
		{
			return new SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "DefectsLiabilityPeriod", index)));
		}

		public SchemaLong GetDefectsLiabilityPeriod()
		{
			return GetDefectsLiabilityPeriodAt(0);
		}

		public void RemoveDefectsLiabilityPeriodAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "DefectsLiabilityPeriod", index);
		}

		public void RemoveDefectsLiabilityPeriod()
		{
			while (HasDefectsLiabilityPeriod())
				RemoveDefectsLiabilityPeriodAt(0);
		}

		/// <summary>
		/// The number is stored as the text newValue.ToString() returns, the same string form the
		/// getter reads back.
		/// </summary>
		public void AddDefectsLiabilityPeriod(SchemaLong newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "DefectsLiabilityPeriod", newValue.ToString());
		}

		public void InsertDefectsLiabilityPeriodAt(SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "DefectsLiabilityPeriod", index, newValue.ToString());
		}

		public void ReplaceDefectsLiabilityPeriodAt(SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "DefectsLiabilityPeriod", index, newValue.ToString());
		}
		#endregion // DefectsLiabilityPeriod accessor methods

		#region RetentionBond accessor methods
		/// <summary>
		/// RetentionBond is a required single flag typed as SchemaBoolean.
		/// </summary>
		public int GetRetentionBondMinCount() { return 1; }

		public int GetRetentionBondMaxCount() { return 1; }

		public int GetRetentionBondCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "RetentionBond"); 
		}

		public bool HasRetentionBond()
		{
			return HasDomChild(NodeType.Attribute, "", "RetentionBond");
		}

		/// <summary>
		/// Builds a SchemaBoolean from the attribute text. How that text is interpreted is up to
		/// the SchemaBoolean constructor.
		/// </summary>
		public SchemaBoolean GetRetentionBondAt(int index)
		{
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "RetentionBond", index)));
		}

		public SchemaBoolean GetRetentionBond()
		{
			return GetRetentionBondAt(0);
		}

		public void RemoveRetentionBondAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "RetentionBond", index);
		}

		public void RemoveRetentionBond()
		{
			while (HasRetentionBond())
				RemoveRetentionBondAt(0);
		}

		/// <summary>
		/// Stores the flag as newValue.ToString(), which is the text the getter later passes back
		/// to the SchemaBoolean constructor.
		/// </summary>
		public void AddRetentionBond(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "RetentionBond", newValue.ToString());
		}

		public void InsertRetentionBondAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "RetentionBond", index, newValue.ToString());
		}

		public void ReplaceRetentionBondAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "RetentionBond", index, newValue.ToString());
		}
		#endregion // RetentionBond accessor methods

		#region FullRetentionPercentage accessor methods
		/// <summary>
		/// FullRetentionPercentage is required and single, and is typed by its own
		/// FullRetentionPercentageType rather than a generic Schema type.
		/// </summary>
		public int GetFullRetentionPercentageMinCount() { return 1; }

		public int GetFullRetentionPercentageMaxCount() { return 1; }

		public int GetFullRetentionPercentageCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "FullRetentionPercentage"); 
		}

		public bool HasFullRetentionPercentage()
		{
			return HasDomChild(NodeType.Attribute, "", "FullRetentionPercentage");
		}

		/// <summary>
		/// Constructs FullRetentionPercentageType from the attribute's text value. Any rules on
		/// that value live in that type, not here.
		/// </summary>
		public FullRetentionPercentageType GetFullRetentionPercentageAt(int index)
		{
			return new FullRetentionPercentageType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "FullRetentionPercentage", index)));
		}

		public FullRetentionPercentageType GetFullRetentionPercentage()
		{
			return GetFullRetentionPercentageAt(0);
		}

		public void RemoveFullRetentionPercentageAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "FullRetentionPercentage", index);
		}

		public void RemoveFullRetentionPercentage()
		{
			while (HasFullRetentionPercentage())
				RemoveFullRetentionPercentageAt(0);
		}

		/// <summary>
		/// Only newValue.ToString() reaches the DOM, so what gets stored depends on that type's
		/// ToString.
		/// </summary>
		public void AddFullRetentionPercentage(FullRetentionPercentageType newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "FullRetentionPercentage", newValue.ToString());
		}

		public void InsertFullRetentionPercentageAt(FullRetentionPercentageType newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "FullRetentionPercentage", index, newValue.ToString());
		}

		public void ReplaceFullRetentionPercentageAt(FullRetentionPercentageType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "FullRetentionPercentage", index, newValue.ToString());
		}
		#endregion // FullRetentionPercentage accessor methods

		#region HalfRetention accessor methods
		/// <summary>
		/// HalfRetention is required and single, typed by HalfRetentionType.
		/// </summary>
		public int GetHalfRetentionMinCount() { return 1; }

		public int GetHalfRetentionMaxCount() { return 1; }

		public int GetHalfRetentionCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "HalfRetention"); 
		}

		public bool HasHalfRetention()
		{
			return HasDomChild(NodeType.Attribute, "", "HalfRetention");
		}

		/// <summary>
		/// Wraps the attribute text in a new HalfRetentionType, like the percentage getter above.
		/// </summary>
		public HalfRetentionType GetHalfRetentionAt(int index)
		{
			return new HalfRetentionType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "HalfRetention", index)));
		}

		public HalfRetentionType GetHalfRetention()
		{
			return GetHalfRetentionAt(0);
		}

		public void RemoveHalfRetentionAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "HalfRetention", index);
		}

		public void RemoveHalfRetention()
		{
			while (HasHalfRetention())
				RemoveHalfRetentionAt(0);
		}

		/// <summary>
		/// Appends the text form of newValue without checking GetHalfRetentionMaxCount.
		/// </summary>
		public void AddHalfRetention(HalfRetentionType newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "HalfRetention", newValue.ToString());
		}

		public void InsertHalfRetentionAt(HalfRetentionType newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "HalfRetention", index, newValue.ToString());
		}

		public void ReplaceHalfRetentionAt(HalfRetentionType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "HalfRetention", index, newValue.ToString());
		}
		#endregion // HalfRetention accessor methods

		#region IsPeriodic accessor methods
		/// <summary>
		/// IsPeriodic is a required single SchemaBoolean flag.
		/// </summary>
		public int GetIsPeriodicMinCount() { return 1; }

		public int GetIsPeriodicMaxCount() { return 1; }

		public int GetIsPeriodicCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "IsPeriodic"); 
		}

		public bool HasIsPeriodic()
		{
			return HasDomChild(NodeType.Attribute, "", "IsPeriodic");
		}

		/// <summary>
		/// The getter builds a fresh SchemaBoolean from the current attribute text on every call,
		/// so later DOM changes show up on the next call.
		/// </summary>
		public SchemaBoolean GetIsPeriodicAt(int index)
		{
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsPeriodic", index)));
		}

		public SchemaBoolean GetIsPeriodic()
		{
			return GetIsPeriodicAt(0);
		}

		public void RemoveIsPeriodicAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsPeriodic", index);
		}

		public void RemoveIsPeriodic()
		{
			while (HasIsPeriodic())
				RemoveIsPeriodicAt(0);
		}

		public void AddIsPeriodic(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "IsPeriodic", newValue.ToString());
		}

		public void InsertIsPeriodicAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "IsPeriodic", index, newValue.ToString());
		}

		public void ReplaceIsPeriodicAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "IsPeriodic", index, newValue.ToString());
		}
		#endregion // IsPeriodic accessor methods

		#region SectionalCompletionAllowed accessor methods
		/// <summary>
		/// SectionalCompletionAllowed is another required single SchemaBoolean flag.
		/// </summary>
		public int GetSectionalCompletionAllowedMinCount() { return 1; }

		public int GetSectionalCompletionAllowedMaxCount() { return 1; }

		public int GetSectionalCompletionAllowedCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "SectionalCompletionAllowed"); 
		}

		public bool HasSectionalCompletionAllowed()
		{
			return HasDomChild(NodeType.Attribute, "", "SectionalCompletionAllowed");
		}

		/// <summary>
		/// Reads the index-th SectionalCompletionAllowed attribute. GetSectionalCompletionAllowed
		/// is the index-0 case.
		/// </summary>
		public SchemaBoolean GetSectionalCompletionAllowedAt(int index)
		{
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "SectionalCompletionAllowed", index)));
		}

		public SchemaBoolean GetSectionalCompletionAllowed()
		{
			return GetSectionalCompletionAllowedAt(0);
		}

		public void RemoveSectionalCompletionAllowedAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "SectionalCompletionAllowed", index);
		}

		public void RemoveSectionalCompletionAllowed()
		{
			while (HasSectionalCompletionAllowed())
				RemoveSectionalCompletionAllowedAt(0);
		}

		public void AddSectionalCompletionAllowed(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "SectionalCompletionAllowed", newValue.ToString());
		}

		public void InsertSectionalCompletionAllowedAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "SectionalCompletionAllowed", index, newValue.ToString());
		}

		public void ReplaceSectionalCompletionAllowedAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "SectionalCompletionAllowed", index, newValue.ToString());
		}
		#endregion // SectionalCompletionAllowed accessor methods

		#region HasVATAlternativeProvisions accessor methods
		/// <summary>
		/// HasVATAlternativeProvisions is a required single boolean attribute. It is a separate
		/// name from the VATAltProvs element further down, and each is read independently.
		/// </summary>
		public int GetHasVATAlternativeProvisionsMinCount() { return 1; }

		public int GetHasVATAlternativeProvisionsMaxCount() { return 1; }

		public int GetHasVATAlternativeProvisionsCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "HasVATAlternativeProvisions"); 
		}

		/// <summary>
		/// The doubled prefix comes from joining Has with an attribute name that already begins
		/// with Has. This method tests presence, while GetHasVATAlternativeProvisions reads the
		/// flag's value.
		/// </summary>
		public bool HasHasVATAlternativeProvisions()
		{
			return HasDomChild(NodeType.Attribute, "", "HasVATAlternativeProvisions");
		}

		/// <summary>
		/// Returns the attribute's value as a SchemaBoolean. Presence alone does not tell you
		/// whether the flag is true.
		/// </summary>
		public SchemaBoolean GetHasVATAlternativeProvisionsAt(int index)
		{
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "HasVATAlternativeProvisions", index)));
		}

		public SchemaBoolean GetHasVATAlternativeProvisions()
		{
			return GetHasVATAlternativeProvisionsAt(0);
		}

		public void RemoveHasVATAlternativeProvisionsAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "HasVATAlternativeProvisions", index);
		}

		public void RemoveHasVATAlternativeProvisions()
		{
			while (HasHasVATAlternativeProvisions())
				RemoveHasVATAlternativeProvisionsAt(0);
		}

		public void AddHasVATAlternativeProvisions(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "HasVATAlternativeProvisions", newValue.ToString());
		}

		public void InsertHasVATAlternativeProvisionsAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "HasVATAlternativeProvisions", index, newValue.ToString());
		}

		public void ReplaceHasVATAlternativeProvisionsAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "HasVATAlternativeProvisions", index, newValue.ToString());
		}
		#endregion // HasVATAlternativeProvisions accessor methods

		#region VATRate accessor methods
		/// <summary>
		/// The attribute form of VATRate, required and single. Its element twin is handled by the
		/// VATRate2 methods.
		/// </summary>
		public int GetVATRateMinCount() { return 1; }

		public int GetVATRateMaxCount() { return 1; }

		public int GetVATRateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "VATRate"); 
		}

		public bool HasVATRate()
		{
			return HasDomChild(NodeType.Attribute, "", "VATRate");
		}

		/// <summary>
		/// Builds VATRateType from the attribute's text. GetVATRate2At builds the same type from
		/// the element with the same name.
		/// </summary>
		public VATRateType GetVATRateAt(int index)
		{
			return new VATRateType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "VATRate", index)));
		}

		public VATRateType GetVATRate()
		{
			return GetVATRateAt(0);
		}

		public void RemoveVATRateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "VATRate", index);
		}

		public void RemoveVATRate()
		{
			while (HasVATRate())
				RemoveVATRateAt(0);
		}

		/// <summary>
		/// Appends a VATRate attribute only. The VATRate element is untouched, since AppendDomChild
		/// is called with NodeType.Attribute.
		/// </summary>
		public void AddVATRate(VATRateType newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "VATRate", newValue.ToString());
		}

		public void InsertVATRateAt(VATRateType newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "VATRate", index, newValue.ToString());
		}

		public void ReplaceVATRateAt(VATRateType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "VATRate", index, newValue.ToString());
		}
		#endregion // VATRate accessor methods

		#region NominatedSubContractorsAllowed accessor methods
		/// <summary>
		/// NominatedSubContractorsAllowed is the last required attribute. Every attribute region
		/// after it reports a minimum of 0.
		/// </summary>
		public int GetNominatedSubContractorsAllowedMinCount() { return 1; }

		public int GetNominatedSubContractorsAllowedMaxCount() { return 1; }

		public int GetNominatedSubContractorsAllowedCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "NominatedSubContractorsAllowed"); 
		}

		public bool HasNominatedSubContractorsAllowed()
		{
			return HasDomChild(NodeType.Attribute, "", "NominatedSubContractorsAllowed");
		}

		/// <summary>
		/// Wraps the attribute text in SchemaBoolean, like the other flag attributes.
		/// </summary>
		public SchemaBoolean GetNominatedSubContractorsAllowedAt(int index)
		{
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "NominatedSubContractorsAllowed", index)));
		}

		public SchemaBoolean GetNominatedSubContractorsAllowed()
		{
			return GetNominatedSubContractorsAllowedAt(0);
		}

		public void RemoveNominatedSubContractorsAllowedAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "NominatedSubContractorsAllowed", index);
		}

		public void RemoveNominatedSubContractorsAllowed()
		{
			while (HasNominatedSubContractorsAllowed())
				RemoveNominatedSubContractorsAllowedAt(0);
		}

		public void AddNominatedSubContractorsAllowed(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "NominatedSubContractorsAllowed", newValue.ToString());
		}

		public void InsertNominatedSubContractorsAllowedAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "NominatedSubContractorsAllowed", index, newValue.ToString());
		}

		public void ReplaceNominatedSubContractorsAllowedAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "NominatedSubContractorsAllowed", index, newValue.ToString());
		}
		#endregion // NominatedSubContractorsAllowed accessor methods

		#region ProgrammedStartDate accessor methods
		/// <summary>
		/// ProgrammedStartDate is optional, with bounds 0..1, so HasProgrammedStartDate can
		/// legitimately be false on a node that meets the reported bounds.
		/// </summary>
		public int GetProgrammedStartDateMinCount() { return 0; }

		public int GetProgrammedStartDateMaxCount() { return 1; }

		public int GetProgrammedStartDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "ProgrammedStartDate"); 
		}

		public bool HasProgrammedStartDate()
		{
			return HasDomChild(NodeType.Attribute, "", "ProgrammedStartDate");
		}

		public SchemaString GetProgrammedStartDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "ProgrammedStartDate", index)));
		}

		/// <summary>
		/// Reads index 0, which exists only when HasProgrammedStartDate is true. Since the
		/// attribute is optional, that test comes before this call.
		/// </summary>
		public SchemaString GetProgrammedStartDate()
		{
			return GetProgrammedStartDateAt(0);
		}

		public void RemoveProgrammedStartDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "ProgrammedStartDate", index);
		}

		public void RemoveProgrammedStartDate()
		{
			while (HasProgrammedStartDate())
				RemoveProgrammedStartDateAt(0);
		}

		/// <summary>
		/// The optional date is added like the required ones, as the text of a SchemaString, with
		/// no maximum check.
		/// </summary>
		public void AddProgrammedStartDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "ProgrammedStartDate", newValue.ToString());
		}

		public void InsertProgrammedStartDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "ProgrammedStartDate", index, newValue.ToString());
		}

		public void ReplaceProgrammedStartDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "ProgrammedStartDate", index, newValue.ToString());
		}
		#endregion // ProgrammedStartDate accessor methods

		#region RevisedStartDate accessor methods
		/// <summary>
		/// RevisedStartDate is optional, 0..1, and string-typed like the other dates.
		/// </summary>
		public int GetRevisedStartDateMinCount() { return 0; }

		public int GetRevisedStartDateMaxCount() { return 1; }

		public int GetRevisedStartDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "RevisedStartDate"); 
		}

		public bool HasRevisedStartDate()
		{
			return HasDomChild(NodeType.Attribute, "", "RevisedStartDate");
		}

		public SchemaString GetRevisedStartDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "RevisedStartDate", index)));
		}

		/// <summary>
		/// Index-0 shorthand. It has an attribute to read only when HasRevisedStartDate is true.
		/// </summary>
		public SchemaString GetRevisedStartDate()
		{
			return GetRevisedStartDateAt(0);
		}

		public void RemoveRevisedStartDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "RevisedStartDate", index);
		}

		public void RemoveRevisedStartDate()
		{
			while (HasRevisedStartDate())
				RemoveRevisedStartDateAt(0);
		}

		public void AddRevisedStartDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "RevisedStartDate", newValue.ToString());
		}

		public void InsertRevisedStartDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "RevisedStartDate", index, newValue.ToString());
		}

		public void ReplaceRevisedStartDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "RevisedStartDate", index, newValue.ToString());
		}
		#endregion // RevisedStartDate accessor methods

		#region ActualStartDate accessor methods
		/// <summary>
		/// ActualStartDate is optional, 0..1.
		/// </summary>
		public int GetActualStartDateMinCount() { return 0; }

		public int GetActualStartDateMaxCount() { return 1; }

		public int GetActualStartDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "ActualStartDate"); 
		}

		public bool HasActualStartDate()
		{
			return HasDomChild(NodeType.Attribute, "", "ActualStartDate");
		}

		public SchemaString GetActualStartDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "ActualStartDate", index)));
		}

		/// <summary>
		/// Reads the first ActualStartDate only. Since the reported maximum is 1, that is the only
		/// one the bounds allow.
		/// </summary>
		public SchemaString GetActualStartDate()
		{
			return GetActualStartDateAt(0);
		}

		public void RemoveActualStartDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "ActualStartDate", index);
		}

		public void RemoveActualStartDate()
		{
			while (HasActualStartDate())
				RemoveActualStartDateAt(0);
		}

		public void AddActualStartDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "ActualStartDate", newValue.ToString());
		}

		public void InsertActualStartDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "ActualStartDate", index, newValue.ToString());
		}

		public void ReplaceActualStartDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "ActualStartDate", index, newValue.ToString());
		}
		#endregion // ActualStartDate accessor methods

		#region ProgrammedCompletionDate accessor methods
		/// <summary>
		/// ProgrammedCompletionDate is optional, 0..1. Compare OriginalCompletionDate, which
		/// reports a minimum of 1.
		/// </summary>
		public int GetProgrammedCompletionDateMinCount() { return 0; }

		public int GetProgrammedCompletionDateMaxCount() { return 1; }

		public int GetProgrammedCompletionDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "ProgrammedCompletionDate"); 
		}

		public bool HasProgrammedCompletionDate()
		{
			return HasDomChild(NodeType.Attribute, "", "ProgrammedCompletionDate");
		}

		public SchemaString GetProgrammedCompletionDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "ProgrammedCompletionDate", index)));
		}

		/// <summary>
		/// Reads index 0, so it applies only when HasProgrammedCompletionDate is true.
		/// </summary>
		public SchemaString GetProgrammedCompletionDate()
		{
			return GetProgrammedCompletionDateAt(0);
		}

		public void RemoveProgrammedCompletionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "ProgrammedCompletionDate", index);
		}

		public void RemoveProgrammedCompletionDate()
		{
			while (HasProgrammedCompletionDate())
				RemoveProgrammedCompletionDateAt(0);
		}

		public void AddProgrammedCompletionDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "ProgrammedCompletionDate", newValue.ToString());
		}

		public void InsertProgrammedCompletionDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "ProgrammedCompletionDate", index, newValue.ToString());
		}

		public void ReplaceProgrammedCompletionDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "ProgrammedCompletionDate", index, newValue.ToString());
		}
		#endregion // ProgrammedCompletionDate accessor methods

		#region RevisedCompletionDate accessor methods
		/// <summary>
		/// RevisedCompletionDate is optional, 0..1, string-typed.
		/// </summary>
		public int GetRevisedCompletionDateMinCount() { return 0; }

		public int GetRevisedCompletionDateMaxCount() { return 1; }

		public int GetRevisedCompletionDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "RevisedCompletionDate"); 
		}

		public bool HasRevisedCompletionDate()
		{
			return HasDomChild(NodeType.Attribute, "", "RevisedCompletionDate");
		}

		public SchemaString GetRevisedCompletionDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "RevisedCompletionDate", index)));
		}

		public SchemaString GetRevisedCompletionDate()
		{
			return GetRevisedCompletionDateAt(0);
		}

		public void RemoveRevisedCompletionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "RevisedCompletionDate", index);
		}

		public void RemoveRevisedCompletionDate()
		{
			// On a node without RevisedCompletionDate the loop condition is false at once and
			// nothing is removed.
			while (HasRevisedCompletionDate())
				RemoveRevisedCompletionDateAt(0);
		}

		public void AddRevisedCompletionDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "RevisedCompletionDate", newValue.ToString());
		}

		public void InsertRevisedCompletionDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "RevisedCompletionDate", index, newValue.ToString());
		}

		public void ReplaceRevisedCompletionDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "RevisedCompletionDate", index, newValue.ToString());
		}
		#endregion // RevisedCompletionDate accessor methods

		#region ActualCompletionDate accessor methods
		/// <summary>
		/// ActualCompletionDate is optional, 0..1, string-typed.
		/// </summary>
		public int GetActualCompletionDateMinCount() { return 0; }

		public int GetActualCompletionDateMaxCount() { return 1; }

		public int GetActualCompletionDateCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "ActualCompletionDate"); 
		}

		public bool HasActualCompletionDate()
		{
			return HasDomChild(NodeType.Attribute, "", "ActualCompletionDate");
		}

		public SchemaString GetActualCompletionDateAt(int index)
		{
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "ActualCompletionDate", index)));
		}

		public SchemaString GetActualCompletionDate()
		{
			return GetActualCompletionDateAt(0);
		}

		public void RemoveActualCompletionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "ActualCompletionDate", index);
		}

		/// <summary>
		/// Draining an optional attribute leaves the node within the reported 0..1 bounds.
		/// </summary>
		public void RemoveActualCompletionDate()
		{
			while (HasActualCompletionDate())
				RemoveActualCompletionDateAt(0);
		}

		public void AddActualCompletionDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "ActualCompletionDate", newValue.ToString());
		}

		public void InsertActualCompletionDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "ActualCompletionDate", index, newValue.ToString());
		}

		public void ReplaceActualCompletionDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "ActualCompletionDate", index, newValue.ToString());
		}
		#endregion // ActualCompletionDate accessor methods

		#region PeriodFinalDateOfPayment accessor methods
		/// <summary>
		/// PeriodFinalDateOfPayment is optional, 0..1, and despite its name is typed as SchemaInt,
		/// not as a date string.
		/// </summary>
		public int GetPeriodFinalDateOfPaymentMinCount() { return 0; }

		public int GetPeriodFinalDateOfPaymentMaxCount() { return 1; }

		public int GetPeriodFinalDateOfPaymentCount() 
		{ 
			return DomChildCount(NodeType.Attribute, "", "PeriodFinalDateOfPayment"); 
		}

		public bool HasPeriodFinalDateOfPayment()
		{
			return HasDomChild(NodeType.Attribute, "", "PeriodFinalDateOfPayment");
		}

		/// <summary>
		/// Wraps the attribute text in SchemaInt. Unlike the date-named attributes above, this
		/// value is handed to a numeric type.
		/// </summary>
		public SchemaInt GetPeriodFinalDateOfPaymentAt(int index)
		{
			return new SchemaInt(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "PeriodFinalDateOfPayment", index)));
		}

		public SchemaInt GetPeriodFinalDateOfPayment()
		{
			return GetPeriodFinalDateOfPaymentAt(0);
		}

		public void RemovePeriodFinalDateOfPaymentAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "PeriodFinalDateOfPayment", index);
		}

		public void RemovePeriodFinalDateOfPayment()
		{
			while (HasPeriodFinalDateOfPayment())
				RemovePeriodFinalDateOfPaymentAt(0);
		}

		/// <summary>
		/// Stores the integer as newValue.ToString(), the same text the getter hands back to
		/// SchemaInt.
		/// </summary>
		public void AddPeriodFinalDateOfPayment(SchemaInt newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "PeriodFinalDateOfPayment", newValue.ToString());
		}

		public void InsertPeriodFinalDateOfPaymentAt(SchemaInt newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "PeriodFinalDateOfPayment", index, newValue.ToString());
		}

		public void ReplacePeriodFinalDateOfPaymentAt(SchemaInt newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "PeriodFinalDateOfPayment", index, newValue.ToString());
		}
		#endregion // PeriodFinalDateOfPayment accessor methods

		#region Employer accessor methods
		/// <summary>
		/// Employer is the first element region: one required ContactType child. From here on the
		/// getters wrap nodes rather than reading text values.
		/// </summary>
		public int GetEmployerMinCount() { return 1; }

		public int GetEmployerMaxCount() { return 1; }

		public int GetEmployerCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "Employer"); 
		}

		public bool HasEmployer()
		{
			return HasDomChild(NodeType.Element, "", "Employer");
		}

		/// <summary>
		/// Wraps the index-th Employer element node itself in a ContactType rather than reading its
		/// text. Callers then use ContactType's accessors on that child.
		/// </summary>
		public ContactType GetEmployerAt(int index)
		{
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

		/// <summary>
		/// Drains Employer elements by deleting index 0 until HasEmployer is false, as the
		/// attribute regions do.
		/// </summary>
		public void RemoveEmployer()
		{
			while (HasEmployer())
				RemoveEmployerAt(0);
		}

		/// <summary>
		/// Element regions with complex content pass the ContactType object to AppendDomElement
		/// instead of a ToString value. How its node is attached is up to that helper.
		/// </summary>
		public void AddEmployer(ContactType newValue)
		{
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
		/// <summary>
		/// Contractor mirrors Employer: one required ContactType element.
		/// </summary>
		public int GetContractorMinCount() { return 1; }

		public int GetContractorMaxCount() { return 1; }

		public int GetContractorCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "Contractor"); 
		}

		public bool HasContractor()
		{
			return HasDomChild(NodeType.Element, "", "Contractor");
		}

		/// <summary>
		/// Returns a ContactType wrapper around the Contractor element found at index.
		/// </summary>
		public ContactType GetContractorAt(int index)
		{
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
			while (HasContractor())
				RemoveContractorAt(0);
		}

		/// <summary>
		/// Appends the given ContactType under the name Contractor, with no check against
		/// GetContractorMaxCount.
		/// </summary>
		public void AddContractor(ContactType newValue)
		{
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

		#region ContractSum accessor methods
		/// <summary>
		/// ContractSum is one required element of MonetaryValueType.
		/// </summary>
		public int GetContractSumMinCount() { return 1; }

		public int GetContractSumMaxCount() { return 1; }

		public int GetContractSumCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "ContractSum"); 
		}

		public bool HasContractSum()
		{
			return HasDomChild(NodeType.Element, "", "ContractSum");
		}

		/// <summary>
		/// Wraps the ContractSum element node in MonetaryValueType. Amounts are then read through
		/// that type.
		/// </summary>
		public MonetaryValueType GetContractSumAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "ContractSum", index));
		}

		public MonetaryValueType GetContractSum()
		{
			return GetContractSumAt(0);
		}

		public void RemoveContractSumAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractSum", index);
		}

		public void RemoveContractSum()
		{
			while (HasContractSum())
				RemoveContractSumAt(0);
		}

		/// <summary>
		/// Hands the MonetaryValueType object to AppendDomElement under the name ContractSum.
		/// </summary>
		public void AddContractSum(MonetaryValueType newValue)
		{
			AppendDomElement("", "ContractSum", newValue);
		}

		public void InsertContractSumAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "ContractSum", index, newValue);
		}

		public void ReplaceContractSumAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "ContractSum", index, newValue);
		}
		#endregion // ContractSum accessor methods

		#region AnticipatedValue accessor methods
		/// <summary>
		/// AnticipatedValue is one required MonetaryValueType element, with the same shape as
		/// ContractSum.
		/// </summary>
		public int GetAnticipatedValueMinCount() { return 1; }

		public int GetAnticipatedValueMaxCount() { return 1; }

		public int GetAnticipatedValueCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "AnticipatedValue"); 
		}

		public bool HasAnticipatedValue()
		{
			return HasDomChild(NodeType.Element, "", "AnticipatedValue");
		}

		/// <summary>
		/// Wraps the index-th AnticipatedValue node in a new MonetaryValueType.
		/// </summary>
		public MonetaryValueType GetAnticipatedValueAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "AnticipatedValue", index));
		}

		public MonetaryValueType GetAnticipatedValue()
		{
			return GetAnticipatedValueAt(0);
		}

		public void RemoveAnticipatedValueAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AnticipatedValue", index);
		}

		public void RemoveAnticipatedValue()
		{
			while (HasAnticipatedValue())
				RemoveAnticipatedValueAt(0);
		}

		public void AddAnticipatedValue(MonetaryValueType newValue)
		{
			AppendDomElement("", "AnticipatedValue", newValue);
		}

		public void InsertAnticipatedValueAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "AnticipatedValue", index, newValue);
		}

		public void ReplaceAnticipatedValueAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "AnticipatedValue", index, newValue);
		}
		#endregion // AnticipatedValue accessor methods

		#region Damages accessor methods
		/// <summary>
		/// Damages is one required DamagesType element.
		/// </summary>
		public int GetDamagesMinCount() { return 1; }

		public int GetDamagesMaxCount() { return 1; }

		public int GetDamagesCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "Damages"); 
		}

		public bool HasDamages()
		{
			return HasDomChild(NodeType.Element, "", "Damages");
		}

		/// <summary>
		/// Wraps the Damages node in DamagesType, the type GetDefectsAt also returns.
		/// </summary>
		public DamagesType GetDamagesAt(int index)
		{
			return new DamagesType(GetDomChildAt(NodeType.Element, "", "Damages", index));
		}

		public DamagesType GetDamages()
		{
			return GetDamagesAt(0);
		}

		public void RemoveDamagesAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Damages", index);
		}

		public void RemoveDamages()
		{
			while (HasDamages())
				RemoveDamagesAt(0);
		}

		/// <summary>
		/// Appends the DamagesType object under the name Damages. AddDefects uses the same type
		/// under a different name.
		/// </summary>
		public void AddDamages(DamagesType newValue)
		{
			AppendDomElement("", "Damages", newValue);
		}

		public void InsertDamagesAt(DamagesType newValue, int index)
		{
			InsertDomElementAt("", "Damages", index, newValue);
		}

		public void ReplaceDamagesAt(DamagesType newValue, int index)
		{
			ReplaceDomElementAt("", "Damages", index, newValue);
		}
		#endregion // Damages accessor methods

		#region AdvancePayment accessor methods
		/// <summary>
		/// AdvancePayment is optional, 0..1, and MonetaryValueType-typed.
		/// </summary>
		public int GetAdvancePaymentMinCount() { return 0; }

		public int GetAdvancePaymentMaxCount() { return 1; }

		public int GetAdvancePaymentCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "AdvancePayment"); 
		}

		public bool HasAdvancePayment()
		{
			return HasDomChild(NodeType.Element, "", "AdvancePayment");
		}

		public MonetaryValueType GetAdvancePaymentAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "AdvancePayment", index));
		}

		/// <summary>
		/// Reads index 0, which exists only when HasAdvancePayment is true.
		/// </summary>
		public MonetaryValueType GetAdvancePayment()
		{
			return GetAdvancePaymentAt(0);
		}

		public void RemoveAdvancePaymentAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AdvancePayment", index);
		}

		public void RemoveAdvancePayment()
		{
			while (HasAdvancePayment())
				RemoveAdvancePaymentAt(0);
		}

		/// <summary>
		/// Appends an AdvancePayment element even if one is already present, since nothing checks
		/// GetAdvancePaymentMaxCount.
		/// </summary>
		public void AddAdvancePayment(MonetaryValueType newValue)
		{
			AppendDomElement("", "AdvancePayment", newValue);
		}

		public void InsertAdvancePaymentAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "AdvancePayment", index, newValue);
		}

		public void ReplaceAdvancePaymentAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "AdvancePayment", index, newValue);
		}
		#endregion // AdvancePayment accessor methods

		#region MainContractorAdvancePayment accessor methods
		/// <summary>
		/// MainContractorAdvancePayment is optional, 0..1, MonetaryValueType.
		/// </summary>
		public int GetMainContractorAdvancePaymentMinCount() { return 0; }

		public int GetMainContractorAdvancePaymentMaxCount() { return 1; }

		public int GetMainContractorAdvancePaymentCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "MainContractorAdvancePayment"); 
		}

		public bool HasMainContractorAdvancePayment()
		{
			return HasDomChild(NodeType.Element, "", "MainContractorAdvancePayment");
		}

		/// <summary>
		/// Wraps the index-th MainContractorAdvancePayment node. It is a separate element from
		/// AdvancePayment, even though both use MonetaryValueType.
		/// </summary>
		public MonetaryValueType GetMainContractorAdvancePaymentAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "MainContractorAdvancePayment", index));
		}

		public MonetaryValueType GetMainContractorAdvancePayment()
		{
			return GetMainContractorAdvancePaymentAt(0);
		}

		public void RemoveMainContractorAdvancePaymentAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "MainContractorAdvancePayment", index);
		}

		public void RemoveMainContractorAdvancePayment()
		{
			while (HasMainContractorAdvancePayment())
				RemoveMainContractorAdvancePaymentAt(0);
		}

		public void AddMainContractorAdvancePayment(MonetaryValueType newValue)
		{
			AppendDomElement("", "MainContractorAdvancePayment", newValue);
		}

		public void InsertMainContractorAdvancePaymentAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "MainContractorAdvancePayment", index, newValue);
		}

		public void ReplaceMainContractorAdvancePaymentAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "MainContractorAdvancePayment", index, newValue);
		}
		#endregion // MainContractorAdvancePayment accessor methods

		#region VATAltProvs accessor methods
		/// <summary>
		/// VATAltProvs is one required element carrying a simple boolean value, so its methods
		/// follow the attribute pattern with NodeType.Element.
		/// </summary>
		public int GetVATAltProvsMinCount() { return 1; }

		public int GetVATAltProvsMaxCount() { return 1; }

		public int GetVATAltProvsCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "VATAltProvs"); 
		}

		public bool HasVATAltProvs()
		{
			return HasDomChild(NodeType.Element, "", "VATAltProvs");
		}

		/// <summary>
		/// Unlike the other element getters, this reads the element's value through GetDomNodeValue
		/// and wraps the text in SchemaBoolean, not the node.
		/// </summary>
		public SchemaBoolean GetVATAltProvsAt(int index)
		{
			return new SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "VATAltProvs", index)));
		}

		public SchemaBoolean GetVATAltProvs()
		{
			return GetVATAltProvsAt(0);
		}

		public void RemoveVATAltProvsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "VATAltProvs", index);
		}

		public void RemoveVATAltProvs()
		{
			while (HasVATAltProvs())
				RemoveVATAltProvsAt(0);
		}

		/// <summary>
		/// Uses AppendDomChild with the value's text, like the attribute regions, rather than
		/// AppendDomElement, because there is no wrapper object to hand over.
		/// </summary>
		public void AddVATAltProvs(SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "VATAltProvs", newValue.ToString());
		}

		public void InsertVATAltProvsAt(SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "VATAltProvs", index, newValue.ToString());
		}

		public void ReplaceVATAltProvsAt(SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "VATAltProvs", index, newValue.ToString());
		}
		#endregion // VATAltProvs accessor methods

		#region VATRate accessor methods
		/// <summary>
		/// VATRate2 is the C# name for the VATRate element. The suffix only separates these methods
		/// from the VATRate attribute accessors, since the XML name is the same for both.
		/// </summary>
		public int GetVATRate2MinCount() { return 1; }

		public int GetVATRate2MaxCount() { return 1; }

		public int GetVATRate2Count() 
		{ 
			// Counts VATRate elements only. GetVATRateCount counts the attribute, so the two
			// counts are independent.
			return DomChildCount(NodeType.Element, "", "VATRate"); 
		}

		public bool HasVATRate2()
		{
			return HasDomChild(NodeType.Element, "", "VATRate");
		}

		/// <summary>
		/// Reads the element's text and wraps it in VATRateType, the same type the attribute getter
		/// returns.
		/// </summary>
		public VATRateType GetVATRate2At(int index)
		{
			return new VATRateType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "VATRate", index)));
		}

		public VATRateType GetVATRate2()
		{
			return GetVATRate2At(0);
		}

		public void RemoveVATRate2At(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "VATRate", index);
		}

		public void RemoveVATRate2()
		{
			while (HasVATRate2())
				RemoveVATRate2At(0);
		}

		/// <summary>
		/// Appends a VATRate element carrying the text of newValue. The VATRate attribute is
		/// untouched.
		/// </summary>
		public void AddVATRate2(VATRateType newValue)
		{
			AppendDomChild(NodeType.Element, "", "VATRate", newValue.ToString());
		}

		public void InsertVATRate2At(VATRateType newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "VATRate", index, newValue.ToString());
		}

		public void ReplaceVATRate2At(VATRateType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "VATRate", index, newValue.ToString());
		}
		#endregion // VATRate accessor methods

		#region Defects accessor methods
		/// <summary>
		/// Defects is one required element, typed as DamagesType like Damages.
		/// </summary>
		public int GetDefectsMinCount() { return 1; }

		public int GetDefectsMaxCount() { return 1; }

		public int GetDefectsCount() 
		{ 
			return DomChildCount(NodeType.Element, "", "Defects"); 
		}

		public bool HasDefects()
		{
			return HasDomChild(NodeType.Element, "", "Defects");
		}

		/// <summary>
		/// Wraps the Defects node in DamagesType, so Defects and Damages are read through identical
		/// accessors.
		/// </summary>
		public DamagesType GetDefectsAt(int index)
		{
			return new DamagesType(GetDomChildAt(NodeType.Element, "", "Defects", index));
		}

		public DamagesType GetDefects()
		{
			return GetDefectsAt(0);
		}

		public void RemoveDefectsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Defects", index);
		}

		public void RemoveDefects()
		{
			while (HasDefects())
				RemoveDefectsAt(0);
		}

		/// <summary>
		/// Appends the DamagesType object under the name Defects, with no check against
		/// GetDefectsMaxCount.
		/// </summary>
		public void AddDefects(DamagesType newValue)
		{
			AppendDomElement("", "Defects", newValue);
		}

		public void InsertDefectsAt(DamagesType newValue, int index)
		{
			InsertDomElementAt("", "Defects", index, newValue);
		}

		public void ReplaceDefectsAt(DamagesType newValue, int index)
		{
			ReplaceDomElementAt("", "Defects", index, newValue);
		}
		#endregion // Defects accessor methods
}
}
