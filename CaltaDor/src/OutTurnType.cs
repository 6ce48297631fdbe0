/*
 * Wraps an XML element with three optional attributes and four monetary child elements. The
 * attributes are PractionalCompletionDate, ExtendedCompletionDate and EndOfDefectsLiabilityPeriod,
 * all read and written as SchemaString text. The child elements are
 * CurrentEstimatedFinalContractSum, TotalEstimatedAdditions, TotalEstimatedOmmissions and
 * AmountCertified, each exposed as a MonetaryValueType wrapper over its node. Every read and edit
 * goes straight to the DOM through the inherited Altova.Node helpers, so nothing is cached.
 * AdjustPrefix handles the attributes first, then the elements, and descends into each monetary
 * child so that its own contents are visited too.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova.Types;

	// The OutTurnType is a complex element and therefore is implemented as a class.
	///<summary>Outturn statement can only be sent by the CA to the CS if the works have been substantially completed and all necessary tests have been successfully carried out.</summary>
	public class OutTurnType : Altova.Node
	{
		#region Constructors and init methods
		/// <summary>
		/// The four constructors only forward their argument to the base class and add no
		/// attributes or children.
		/// </summary>
		public OutTurnType() : base()
		{
		}
		
		public OutTurnType(XmlDocument doc) : base(doc)
		{
		}
		
		public OutTurnType(XmlNode node) : base(node)
		{
		}
		
		public OutTurnType(Altova.Node node) : base(node)
		{
		}

		/// <summary>
		/// Works in two stages. Attributes go to InternalAdjustPrefix with false, and monetary
		/// elements with true. Each monetary element is then wrapped in a MonetaryValueType whose
		/// own AdjustPrefix runs. The order is fixed: the three attributes, then the four elements
		/// in declaration order.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// PractionalCompletionDate
			nCount = DomChildCount(NodeType.Attribute, "", "PractionalCompletionDate");
			// The attribute bounds are 0 to 1, so in a well-formed document this loop runs at most
			// once. The loop form still handles whatever count DomChildCount reports.
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "PractionalCompletionDate", i), false);
			}

			// ExtendedCompletionDate
			nCount = DomChildCount(NodeType.Attribute, "", "ExtendedCompletionDate");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ExtendedCompletionDate", i), false);
			}

			// EndOfDefectsLiabilityPeriod
			nCount = DomChildCount(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod", i), false);
			}

			// CurrentEstimatedFinalContractSum
			nCount = DomChildCount(NodeType.Element, "", "CurrentEstimatedFinalContractSum");
			// The element's own prefix is adjusted before its wrapper recurses into the children.
			// Dropping the second call would leave the inside of each monetary value untouched.
			for (int i = 0; i < nCount; i++)
			{
				XmlNode curNode = GetDomChildAt(NodeType.Element, "", "CurrentEstimatedFinalContractSum", i);
				InternalAdjustPrefix(curNode, true);
				// The wrapper is created only to run its AdjustPrefix and is not kept.
				new MonetaryValueType(curNode).AdjustPrefix();
			}

			// TotalEstimatedAdditions
			nCount = DomChildCount(NodeType.Element, "", "TotalEstimatedAdditions");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode curNode = GetDomChildAt(NodeType.Element, "", "TotalEstimatedAdditions", i);
				InternalAdjustPrefix(curNode, true);
				new MonetaryValueType(curNode).AdjustPrefix();
			}

			// TotalEstimatedOmmissions
			nCount = DomChildCount(NodeType.Element, "", "TotalEstimatedOmmissions");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode curNode = GetDomChildAt(NodeType.Element, "", "TotalEstimatedOmmissions", i);
				InternalAdjustPrefix(curNode, true);
				new MonetaryValueType(curNode).AdjustPrefix();
			}

			// AmountCertified
			nCount = DomChildCount(NodeType.Element, "", "AmountCertified");
			for (int i = 0; i < nCount; i++)
			{
				XmlNode curNode = GetDomChildAt(NodeType.Element, "", "AmountCertified", i);
				InternalAdjustPrefix(curNode, true);
				new MonetaryValueType(curNode).AdjustPrefix();
			}
		}

		#endregion // Constructors and init methods

		#region PractionalCompletionDate accessor methods
		/// <summary>
		/// Min 0 and max 1 mark PractionalCompletionDate as an optional single attribute. Like the
		/// other bounds, these numbers are only reported, and AddPractionalCompletionDate does not
		/// read them.
		/// </summary>
		public int GetPractionalCompletionDateMinCount()
		{
			return 0;
		}
		
		public int GetPractionalCompletionDateMaxCount()
		{
			return 1;
		}

		public int GetPractionalCompletionDateCount()
		{
			return DomChildCount(NodeType.Attribute, "", "PractionalCompletionDate");
		}
		
		public bool HasPractionalCompletionDate()
		{
			return HasDomChild(NodeType.Attribute, "", "PractionalCompletionDate");
		}

		/// <summary>
		/// Reads the attribute's text into a new SchemaString. Index 0 is the only position allowed
		/// by the max count of 1.
		/// </summary>
		public SchemaString GetPractionalCompletionDateAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "PractionalCompletionDate", index)));
		}
		
		public SchemaString GetPractionalCompletionDate()
		{
			return GetPractionalCompletionDateAt(0);
		}

		public void RemovePractionalCompletionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "PractionalCompletionDate", index);
		}
		
		/// <summary>
		/// Removes index 0 until HasPractionalCompletionDate is false; with the attribute absent,
		/// the loop does nothing.
		/// </summary>
		public void RemovePractionalCompletionDate()
		{
			while (HasPractionalCompletionDate())
				RemovePractionalCompletionDateAt(0);
		}

		/// <summary>
		/// Writes newValue's text as a PractionalCompletionDate attribute through AppendDomChild
		/// with NodeType.Attribute. A null newValue throws at ToString().
		/// </summary>
		public void AddPractionalCompletionDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "PractionalCompletionDate", newValue.ToString());
		}

		public void InsertPractionalCompletionDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "PractionalCompletionDate", index, newValue.ToString());
		}

		public void ReplacePractionalCompletionDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "PractionalCompletionDate", index, newValue.ToString());
		}
		#endregion // PractionalCompletionDate accessor methods

		#region ExtendedCompletionDate accessor methods
		/// <summary>
		/// ExtendedCompletionDate has the same 0 to 1 bounds and text handling as
		/// PractionalCompletionDate.
		/// </summary>
		public int GetExtendedCompletionDateMinCount()
		{
			return 0;
		}
		
		public int GetExtendedCompletionDateMaxCount()
		{
			return 1;
		}

		public int GetExtendedCompletionDateCount()
		{
			return DomChildCount(NodeType.Attribute, "", "ExtendedCompletionDate");
		}
		
		public bool HasExtendedCompletionDate()
		{
			return HasDomChild(NodeType.Attribute, "", "ExtendedCompletionDate");
		}

		/// <summary>
		/// Wraps the attribute's text in a new SchemaString, with no parsing of the value as a date
		/// in this method.
		/// </summary>
		public SchemaString GetExtendedCompletionDateAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "ExtendedCompletionDate", index)));
		}
		
		public SchemaString GetExtendedCompletionDate()
		{
			return GetExtendedCompletionDateAt(0);
		}

		public void RemoveExtendedCompletionDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "ExtendedCompletionDate", index);
		}
		
		public void RemoveExtendedCompletionDate()
		{
			while (HasExtendedCompletionDate())
				RemoveExtendedCompletionDateAt(0);
		}

		public void AddExtendedCompletionDate(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "ExtendedCompletionDate", newValue.ToString());
		}

		public void InsertExtendedCompletionDateAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "ExtendedCompletionDate", index, newValue.ToString());
		}

		public void ReplaceExtendedCompletionDateAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "ExtendedCompletionDate", index, newValue.ToString());
		}
		#endregion // ExtendedCompletionDate accessor methods

		#region EndOfDefectsLiabilityPeriod accessor methods
		/// <summary>
		/// EndOfDefectsLiabilityPeriod is the third optional attribute, also held as text and
		/// limited to at most one.
		/// </summary>
		public int GetEndOfDefectsLiabilityPeriodMinCount()
		{
			return 0;
		}
		
		public int GetEndOfDefectsLiabilityPeriodMaxCount()
		{
			return 1;
		}

		public int GetEndOfDefectsLiabilityPeriodCount()
		{
			return DomChildCount(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod");
		}
		
		public bool HasEndOfDefectsLiabilityPeriod()
		{
			return HasDomChild(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod");
		}

		public SchemaString GetEndOfDefectsLiabilityPeriodAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod", index)));
		}
		
		public SchemaString GetEndOfDefectsLiabilityPeriod()
		{
			return GetEndOfDefectsLiabilityPeriodAt(0);
		}

		public void RemoveEndOfDefectsLiabilityPeriodAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod", index);
		}
		
		public void RemoveEndOfDefectsLiabilityPeriod()
		{
			// Clears the attribute by removing index 0 until none remains.
			while (HasEndOfDefectsLiabilityPeriod())
				RemoveEndOfDefectsLiabilityPeriodAt(0);
		}

		public void AddEndOfDefectsLiabilityPeriod(SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod", newValue.ToString());
		}

		public void InsertEndOfDefectsLiabilityPeriodAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod", index, newValue.ToString());
		}

		public void ReplaceEndOfDefectsLiabilityPeriodAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "EndOfDefectsLiabilityPeriod", index, newValue.ToString());
		}
		#endregion // EndOfDefectsLiabilityPeriod accessor methods

		#region CurrentEstimatedFinalContractSum accessor methods
		/// <summary>
		/// Min 1 and max 1 mean exactly one CurrentEstimatedFinalContractSum element is expected.
		/// Nothing here creates it automatically, so a fresh OutTurnType has none until
		/// AddCurrentEstimatedFinalContractSum is called.
		/// </summary>
		public int GetCurrentEstimatedFinalContractSumMinCount()
		{
			return 1;
		}
		
		public int GetCurrentEstimatedFinalContractSumMaxCount()
		{
			return 1;
		}

		public int GetCurrentEstimatedFinalContractSumCount()
		{
			return DomChildCount(NodeType.Element, "", "CurrentEstimatedFinalContractSum");
		}
		
		public bool HasCurrentEstimatedFinalContractSum()
		{
			return HasDomChild(NodeType.Element, "", "CurrentEstimatedFinalContractSum");
		}

		/// <summary>
		/// Returns a new MonetaryValueType built on the child node itself, not a copy of its text.
		/// Each call yields a fresh wrapper over the same node.
		/// </summary>
		public MonetaryValueType GetCurrentEstimatedFinalContractSumAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "CurrentEstimatedFinalContractSum", index));
		}
		
		public MonetaryValueType GetCurrentEstimatedFinalContractSum()
		{
			return GetCurrentEstimatedFinalContractSumAt(0);
		}

		public void RemoveCurrentEstimatedFinalContractSumAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "CurrentEstimatedFinalContractSum", index);
		}
		
		public void RemoveCurrentEstimatedFinalContractSum()
		{
			// Removing this element drops the count below its minimum of 1, and this method does
			// not prevent that.
			while (HasCurrentEstimatedFinalContractSum())
				RemoveCurrentEstimatedFinalContractSumAt(0);
		}

		/// <summary>
		/// Passes the MonetaryValueType wrapper to AppendDomElement rather than calling ToString(),
		/// unlike the text accessors. How a null argument is handled depends on AppendDomElement.
		/// </summary>
		public void AddCurrentEstimatedFinalContractSum(MonetaryValueType newValue)
		{
			AppendDomElement("", "CurrentEstimatedFinalContractSum", newValue);
		}

		public void InsertCurrentEstimatedFinalContractSumAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "CurrentEstimatedFinalContractSum", index, newValue);
		}

		/// <summary>
		/// Replaces the index-th CurrentEstimatedFinalContractSum with the element carried by
		/// newValue, which also goes in as a node rather than text.
		/// </summary>
		public void ReplaceCurrentEstimatedFinalContractSumAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "CurrentEstimatedFinalContractSum", index, newValue);
		}
		#endregion // CurrentEstimatedFinalContractSum accessor methods

		#region TotalEstimatedAdditions accessor methods
		/// <summary>
		/// TotalEstimatedAdditions is another required single monetary element, with bounds of
		/// exactly 1.
		/// </summary>
		public int GetTotalEstimatedAdditionsMinCount()
		{
			return 1;
		}
		
		public int GetTotalEstimatedAdditionsMaxCount()
		{
			return 1;
		}

		public int GetTotalEstimatedAdditionsCount()
		{
			return DomChildCount(NodeType.Element, "", "TotalEstimatedAdditions");
		}
		
		public bool HasTotalEstimatedAdditions()
		{
			return HasDomChild(NodeType.Element, "", "TotalEstimatedAdditions");
		}

		/// <summary>
		/// Wraps the index-th TotalEstimatedAdditions node in a new MonetaryValueType; the index is
		/// not checked here.
		/// </summary>
		public MonetaryValueType GetTotalEstimatedAdditionsAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "TotalEstimatedAdditions", index));
		}
		
		public MonetaryValueType GetTotalEstimatedAdditions()
		{
			return GetTotalEstimatedAdditionsAt(0);
		}

		public void RemoveTotalEstimatedAdditionsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "TotalEstimatedAdditions", index);
		}
		
		public void RemoveTotalEstimatedAdditions()
		{
			while (HasTotalEstimatedAdditions())
				RemoveTotalEstimatedAdditionsAt(0);
		}

		/// <summary>
		/// Appends newValue's element as TotalEstimatedAdditions without checking the existing
		/// count, so a second call leaves two such elements against a max of 1.
		/// </summary>
		public void AddTotalEstimatedAdditions(MonetaryValueType newValue)
		{
			AppendDomElement("", "TotalEstimatedAdditions", newValue);
		}

		public void InsertTotalEstimatedAdditionsAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "TotalEstimatedAdditions", index, newValue);
		}

		public void ReplaceTotalEstimatedAdditionsAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "TotalEstimatedAdditions", index, newValue);
		}
		#endregion // TotalEstimatedAdditions accessor methods

		#region TotalEstimatedOmmissions accessor methods
		/// <summary>
		/// TotalEstimatedOmmissions follows the same required single-element pattern, under the
		/// name as spelled here.
		/// </summary>
		public int GetTotalEstimatedOmmissionsMinCount()
		{
			return 1;
		}
		
		public int GetTotalEstimatedOmmissionsMaxCount()
		{
			return 1;
		}

		public int GetTotalEstimatedOmmissionsCount()
		{
			return DomChildCount(NodeType.Element, "", "TotalEstimatedOmmissions");
		}
		
		public bool HasTotalEstimatedOmmissions()
		{
			return HasDomChild(NodeType.Element, "", "TotalEstimatedOmmissions");
		}

		public MonetaryValueType GetTotalEstimatedOmmissionsAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "TotalEstimatedOmmissions", index));
		}
		
		public MonetaryValueType GetTotalEstimatedOmmissions()
		{
			return GetTotalEstimatedOmmissionsAt(0);
		}

		public void RemoveTotalEstimatedOmmissionsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "TotalEstimatedOmmissions", index);
		}
		
		public void RemoveTotalEstimatedOmmissions()
		{
			// Loops on index 0 until HasTotalEstimatedOmmissions turns false.
			while (HasTotalEstimatedOmmissions())
				RemoveTotalEstimatedOmmissionsAt(0);
		}

		public void AddTotalEstimatedOmmissions(MonetaryValueType newValue)
		{
			AppendDomElement("", "TotalEstimatedOmmissions", newValue);
		}

		public void InsertTotalEstimatedOmmissionsAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "TotalEstimatedOmmissions", index, newValue);
		}

		public void ReplaceTotalEstimatedOmmissionsAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "TotalEstimatedOmmissions", index, newValue);
		}
		#endregion // TotalEstimatedOmmissions accessor methods

		#region AmountCertified accessor methods
		/// <summary>
		/// AmountCertified is the last required single monetary element, and the last one
		/// AdjustPrefix visits.
		/// </summary>
		public int GetAmountCertifiedMinCount()
		{
			return 1;
		}
		
		public int GetAmountCertifiedMaxCount()
		{
			return 1;
		}

		public int GetAmountCertifiedCount()
		{
			return DomChildCount(NodeType.Element, "", "AmountCertified");
		}
		
		public bool HasAmountCertified()
		{
			return HasDomChild(NodeType.Element, "", "AmountCertified");
		}

		/// <summary>
		/// Returns a fresh MonetaryValueType over the index-th AmountCertified node.
		/// </summary>
		public MonetaryValueType GetAmountCertifiedAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "AmountCertified", index));
		}
		
		public MonetaryValueType GetAmountCertified()
		{
			return GetAmountCertifiedAt(0);
		}

		public void RemoveAmountCertifiedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AmountCertified", index);
		}
		
		public void RemoveAmountCertified()
		{
			while (HasAmountCertified())
				RemoveAmountCertifiedAt(0);
		}

		/// <summary>
		/// Appends newValue's element through AppendDomElement, with the same element-passing path
		/// as the other monetary setters.
		/// </summary>
		public void AddAmountCertified(MonetaryValueType newValue)
		{
			AppendDomElement("", "AmountCertified", newValue);
		}

		public void InsertAmountCertifiedAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "AmountCertified", index, newValue);
		}

		/// <summary>
		/// Replaces the AmountCertified element at index with newValue's element instead of adding
		/// another.
		/// </summary>
		public void ReplaceAmountCertifiedAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "AmountCertified", index, newValue);
		}
		#endregion // AmountCertified accessor methods
	}
}
