namespace CaltaDor
{
	/// <summary>
	/// Typed wrapper over one nominated subcontractor element. Every accessor looks children up by
	/// local name with an empty namespace, so elements carrying a namespace URI are not matched.
	/// Each element has fixed occurrence bounds, reported by its Min/Max count methods. Date, works
	/// and reference values are plain schema strings stored as element text. The contact and money
	/// values are structured elements wrapped in their own types.
	/// </summary>
	public  class NSCType : Altova.Node
	{
		#region Forward constructors

		public NSCType() : base() {}
		public NSCType(System.Xml.XmlDocument doc) : base(doc) {}
		public NSCType(System.Xml.XmlNode node) : base(node) {}
		public NSCType(Altova.Node node) : base(node) {}

		#endregion // Forward constructors

		#region AdjustPrefix

		/// <summary>
		/// Walks every known child element and fixes its prefix. Only the contact and money
		/// children get an AdjustPrefix call of their own, because only they are complex types with
		/// descendants. The text-only children need just the prefix fix on the element itself.
		/// </summary>
		public override void AdjustPrefix()
		{

			// Each loop reads its count first and then indexes from 0 up to it. The loop body must
			// therefore not add or remove children of the same name, or the indices would shift
			// under it.
			int nCount;
			nCount = DomChildCount(NodeType.Element, "", "NominatedSubContractor");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NominatedSubContractor", i);
				// The element's own prefix is fixed before its wrapper is built and recursed into.
				// Its descendants are then adjusted while the element already carries its final
				// prefix.
				InternalAdjustPrefix(domNode, true);
				// The wrapper is built only to reach the contact type's own AdjustPrefix, which
				// walks the children of the contact element.
				ContactType inst = new ContactType(domNode);
				inst.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "NSCWorks");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NSCWorks", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "ProgrammedStartDate");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ProgrammedStartDate", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "RevisedStartDate");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "RevisedStartDate", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "ActualStartDate");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ActualStartDate", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "NSCAdvancePayment");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NSCAdvancePayment", i);
				InternalAdjustPrefix(domNode, true);
				// The money types recurse through the MonetaryValueType wrapper, the same way as
				// the contact above.
				MonetaryValueType inst = new MonetaryValueType(domNode);
				inst.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "NSCSum");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NSCSum", i);
				InternalAdjustPrefix(domNode, true);
				MonetaryValueType inst = new MonetaryValueType(domNode);
				inst.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "NSCOmissions");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NSCOmissions", i);
				InternalAdjustPrefix(domNode, true);
				MonetaryValueType inst = new MonetaryValueType(domNode);
				inst.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "NSCAdditions");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NSCAdditions", i);
				InternalAdjustPrefix(domNode, true);
				MonetaryValueType inst = new MonetaryValueType(domNode);
				inst.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "AdjustedNSCSum");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "AdjustedNSCSum", i);
				InternalAdjustPrefix(domNode, true);
				MonetaryValueType inst = new MonetaryValueType(domNode);
				inst.AdjustPrefix();
			}
			nCount = DomChildCount(NodeType.Element, "", "ProgrammedCompletion");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ProgrammedCompletion", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "RevisedCompletion");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "RevisedCompletion", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "ActualCompletion");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ActualCompletion", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "Reference");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Reference", i);
				InternalAdjustPrefix(domNode, true);
			}

		}

		#endregion // AdjustPrefix

		#region NominatedSubContractor accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'NominatedSubContractor' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetNominatedSubContractorMinCount()
		{
			// The bounds 1..1 mean exactly one subcontractor contact is expected. They are fixed
			// constants and are not derived from the current document.
			return 1;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'NominatedSubContractor' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetNominatedSubContractorMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'NominatedSubContractor' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'NominatedSubContractor' child elements.
		/// </returns>
		///
		public int GetNominatedSubContractorCount()
		{
			// Counts matching children as they are now, so the result can differ from the Min/Max
			// bounds when a document breaks them.
			return DomChildCount(NodeType.Element, "", "NominatedSubContractor");
		}

		/// <summary>
		/// Check existence of 'NominatedSubContractor' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'NominatedSubContractor' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasNominatedSubContractor()
		{
			return HasDomChild(NodeType.Element, "", "NominatedSubContractor");
		}

		///
		/// <summary>
		/// Gets 'NominatedSubContractor' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NominatedSubContractor' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'NominatedSubContractor' child element
		/// </returns>
		///
		public ContactType GetNominatedSubContractorAt(int index)
		{
			// Returns a fresh wrapper around the child element found at index. Nothing here checks
			// the index, so callers should keep it within 0..GetNominatedSubContractorCount()-1.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "NominatedSubContractor", index));
		}

		/// <summary>
		/// Gets first 'NominatedSubContractor' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'NominatedSubContractor' child element
		/// </returns>
		///
		public ContactType GetNominatedSubContractor()
		{
			// Index 0 is used with no existence check. Call HasNominatedSubContractor first when
			// the element may be absent.
			return GetNominatedSubContractorAt(0);
		}

		///
		/// <summary>
		/// Removes 'NominatedSubContractor' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NominatedSubContractor' child element.
		/// </param>
		///
		public void RemoveNominatedSubContractorAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NominatedSubContractor", index);
		}


		///
		/// <summary>
		/// Removes all 'NominatedSubContractor' child elements.
		/// </summary>
		///
		public void RemoveNominatedSubContractor()
		{
			// Removes from the front until none are left. This stays correct however many
			// duplicates exist, whereas a count-based loop would skip items as indices shift. With
			// no children, nothing happens.
			while(HasNominatedSubContractor())
			{
				RemoveNominatedSubContractorAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'NominatedSubContractor' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NominatedSubContractor' child element.
		/// </param>
		///
		public void AddNominatedSubContractor(ContactType newValue)
		{
			// Appends as a structured element built from the wrapper, not as text. This method
			// does not consult GetNominatedSubContractorMaxCount, so keeping at most one is up to
			// the caller.
			AppendDomElement("", "NominatedSubContractor", newValue);
		}

		///
		/// <summary>
		/// Inserts 'NominatedSubContractor' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NominatedSubContractor' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NominatedSubContractor' node is to be inserted.
		/// </param>
		///
		public void InsertNominatedSubContractorAt(ContactType newValue, int index)
		{
			// Inserts before the child at index among same-named siblings. The max count is not
			// checked here either.
			InsertDomElementAt("", "NominatedSubContractor", index, newValue);
		}

		///
		/// <summary>
		/// Replaces 'NominatedSubContractor' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NominatedSubContractor' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NominatedSubContractor' node is to be inserted.
		/// </param>
		///
		public void ReplaceNominatedSubContractorAt(ContactType newValue, int index)
		{
			// Swaps in the new element at index, so the count stays the same.
			ReplaceDomElementAt("", "NominatedSubContractor", index, newValue);
		}
		#endregion // NominatedSubContractor accessor methods

		#region NSCWorks accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'NSCWorks' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetNSCWorksMinCount()
		{
			// Exactly one works description is expected (bounds 1..1).
			return 1;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'NSCWorks' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetNSCWorksMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'NSCWorks' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'NSCWorks' child elements.
		/// </returns>
		///
		public int GetNSCWorksCount()
		{
			return DomChildCount(NodeType.Element, "", "NSCWorks");
		}

		/// <summary>
		/// Check existence of 'NSCWorks' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'NSCWorks' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasNSCWorks()
		{
			return HasDomChild(NodeType.Element, "", "NSCWorks");
		}

		///
		/// <summary>
		/// Gets 'NSCWorks' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCWorks' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'NSCWorks' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetNSCWorksAt(int index)
		{
			// Reads the element's text into a SchemaString. Structure below the element is not
			// kept.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "NSCWorks", index)));
		}

		/// <summary>
		/// Gets first 'NSCWorks' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'NSCWorks' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetNSCWorks()
		{
			// Reads index 0 with no existence check.
			return GetNSCWorksAt(0);
		}

		///
		/// <summary>
		/// Removes 'NSCWorks' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCWorks' child element.
		/// </param>
		///
		public void RemoveNSCWorksAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NSCWorks", index);
		}


		///
		/// <summary>
		/// Removes all 'NSCWorks' child elements.
		/// </summary>
		///
		public void RemoveNSCWorks()
		{
			// Removes from the front until none are left. This is correct even if duplicates
			// exist.
			while(HasNSCWorks())
			{
				RemoveNSCWorksAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'NSCWorks' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCWorks' child element.
		/// </param>
		///
		public void AddNSCWorks(Altova.Types.SchemaString newValue)
		{
			// Stored as text through ToString. The max of 1 is not enforced here.
			AppendDomChild(NodeType.Element, "", "NSCWorks", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'NSCWorks' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCWorks' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCWorks' node is to be inserted.
		/// </param>
		///
		public void InsertNSCWorksAt(Altova.Types.SchemaString newValue, int index)
		{
			// Inserted as a text element before the child at index.
			InsertDomChildAt(NodeType.Element, "", "NSCWorks", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'NSCWorks' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCWorks' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCWorks' node is to be inserted.
		/// </param>
		///
		public void ReplaceNSCWorksAt(Altova.Types.SchemaString newValue, int index)
		{
			// Replaces the text element at index, so the count stays the same.
			ReplaceDomChildAt(NodeType.Element, "", "NSCWorks", index, newValue.ToString());
		}
		#endregion // NSCWorks accessor methods

		#region ProgrammedStartDate accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'ProgrammedStartDate' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetProgrammedStartDateMinCount()
		{
			// The programmed start date is required and single (bounds 1..1). Its value is held as
			// a plain string, so no date format is checked by this class.
			return 1;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'ProgrammedStartDate' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetProgrammedStartDateMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'ProgrammedStartDate' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'ProgrammedStartDate' child elements.
		/// </returns>
		///
		public int GetProgrammedStartDateCount()
		{
			return DomChildCount(NodeType.Element, "", "ProgrammedStartDate");
		}

		/// <summary>
		/// Check existence of 'ProgrammedStartDate' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'ProgrammedStartDate' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasProgrammedStartDate()
		{
			return HasDomChild(NodeType.Element, "", "ProgrammedStartDate");
		}

		///
		/// <summary>
		/// Gets 'ProgrammedStartDate' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ProgrammedStartDate' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'ProgrammedStartDate' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetProgrammedStartDateAt(int index)
		{
			// Returns the raw text. No date parsing happens here.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ProgrammedStartDate", index)));
		}

		/// <summary>
		/// Gets first 'ProgrammedStartDate' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'ProgrammedStartDate' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetProgrammedStartDate()
		{
			// Reads index 0 with no existence check.
			return GetProgrammedStartDateAt(0);
		}

		///
		/// <summary>
		/// Removes 'ProgrammedStartDate' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ProgrammedStartDate' child element.
		/// </param>
		///
		public void RemoveProgrammedStartDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ProgrammedStartDate", index);
		}


		///
		/// <summary>
		/// Removes all 'ProgrammedStartDate' child elements.
		/// </summary>
		///
		public void RemoveProgrammedStartDate()
		{
			while(HasProgrammedStartDate())
			{
				// Always removes index 0, so the remaining children shift down until none remain.
				RemoveProgrammedStartDateAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'ProgrammedStartDate' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ProgrammedStartDate' child element.
		/// </param>
		///
		public void AddProgrammedStartDate(Altova.Types.SchemaString newValue)
		{
			// Stored as the string's ToString text, unchanged. The max of 1 is not enforced here.
			AppendDomChild(NodeType.Element, "", "ProgrammedStartDate", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'ProgrammedStartDate' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ProgrammedStartDate' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ProgrammedStartDate' node is to be inserted.
		/// </param>
		///
		public void InsertProgrammedStartDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ProgrammedStartDate", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'ProgrammedStartDate' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ProgrammedStartDate' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ProgrammedStartDate' node is to be inserted.
		/// </param>
		///
		public void ReplaceProgrammedStartDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ProgrammedStartDate", index, newValue.ToString());
		}
		#endregion // ProgrammedStartDate accessor methods

		#region RevisedStartDate accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'RevisedStartDate' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetRevisedStartDateMinCount()
		{
			// Optional (bounds 0..1). A document may lack it, so check HasRevisedStartDate before
			// reading.
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'RevisedStartDate' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetRevisedStartDateMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'RevisedStartDate' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'RevisedStartDate' child elements.
		/// </returns>
		///
		public int GetRevisedStartDateCount()
		{
			return DomChildCount(NodeType.Element, "", "RevisedStartDate");
		}

		/// <summary>
		/// Check existence of 'RevisedStartDate' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'RevisedStartDate' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasRevisedStartDate()
		{
			return HasDomChild(NodeType.Element, "", "RevisedStartDate");
		}

		///
		/// <summary>
		/// Gets 'RevisedStartDate' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'RevisedStartDate' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'RevisedStartDate' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetRevisedStartDateAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RevisedStartDate", index)));
		}

		/// <summary>
		/// Gets first 'RevisedStartDate' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'RevisedStartDate' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetRevisedStartDate()
		{
			// Uses index 0. Because the element is optional, test HasRevisedStartDate first.
			return GetRevisedStartDateAt(0);
		}

		///
		/// <summary>
		/// Removes 'RevisedStartDate' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'RevisedStartDate' child element.
		/// </param>
		///
		public void RemoveRevisedStartDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RevisedStartDate", index);
		}


		///
		/// <summary>
		/// Removes all 'RevisedStartDate' child elements.
		/// </summary>
		///
		public void RemoveRevisedStartDate()
		{
			while(HasRevisedStartDate())
			{
				// Removing from the front clears every copy, including duplicates.
				RemoveRevisedStartDateAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'RevisedStartDate' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'RevisedStartDate' child element.
		/// </param>
		///
		public void AddRevisedStartDate(Altova.Types.SchemaString newValue)
		{
			// Appends without checking whether a revised start date already exists.
			AppendDomChild(NodeType.Element, "", "RevisedStartDate", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'RevisedStartDate' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'RevisedStartDate' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'RevisedStartDate' node is to be inserted.
		/// </param>
		///
		public void InsertRevisedStartDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "RevisedStartDate", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'RevisedStartDate' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'RevisedStartDate' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'RevisedStartDate' node is to be inserted.
		/// </param>
		///
		public void ReplaceRevisedStartDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "RevisedStartDate", index, newValue.ToString());
		}
		#endregion // RevisedStartDate accessor methods

		#region ActualStartDate accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'ActualStartDate' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetActualStartDateMinCount()
		{
			// Optional (bounds 0..1). The actual start may be absent until it is recorded.
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'ActualStartDate' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetActualStartDateMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'ActualStartDate' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'ActualStartDate' child elements.
		/// </returns>
		///
		public int GetActualStartDateCount()
		{
			return DomChildCount(NodeType.Element, "", "ActualStartDate");
		}

		/// <summary>
		/// Check existence of 'ActualStartDate' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'ActualStartDate' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasActualStartDate()
		{
			return HasDomChild(NodeType.Element, "", "ActualStartDate");
		}

		///
		/// <summary>
		/// Gets 'ActualStartDate' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ActualStartDate' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'ActualStartDate' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetActualStartDateAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ActualStartDate", index)));
		}

		/// <summary>
		/// Gets first 'ActualStartDate' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'ActualStartDate' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetActualStartDate()
		{
			// Uses index 0. Because the element is optional, test HasActualStartDate first.
			return GetActualStartDateAt(0);
		}

		///
		/// <summary>
		/// Removes 'ActualStartDate' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ActualStartDate' child element.
		/// </param>
		///
		public void RemoveActualStartDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ActualStartDate", index);
		}


		///
		/// <summary>
		/// Removes all 'ActualStartDate' child elements.
		/// </summary>
		///
		public void RemoveActualStartDate()
		{
			while(HasActualStartDate())
			{
				// Removing from the front clears every copy.
				RemoveActualStartDateAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'ActualStartDate' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ActualStartDate' child element.
		/// </param>
		///
		public void AddActualStartDate(Altova.Types.SchemaString newValue)
		{
			// Appends without checking for an existing actual start date.
			AppendDomChild(NodeType.Element, "", "ActualStartDate", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'ActualStartDate' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ActualStartDate' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ActualStartDate' node is to be inserted.
		/// </param>
		///
		public void InsertActualStartDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ActualStartDate", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'ActualStartDate' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ActualStartDate' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ActualStartDate' node is to be inserted.
		/// </param>
		///
		public void ReplaceActualStartDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ActualStartDate", index, newValue.ToString());
		}
		#endregion // ActualStartDate accessor methods

		#region NSCAdvancePayment accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'NSCAdvancePayment' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetNSCAdvancePaymentMinCount()
		{
			// Optional money element (bounds 0..1).
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'NSCAdvancePayment' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetNSCAdvancePaymentMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'NSCAdvancePayment' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'NSCAdvancePayment' child elements.
		/// </returns>
		///
		public int GetNSCAdvancePaymentCount()
		{
			return DomChildCount(NodeType.Element, "", "NSCAdvancePayment");
		}

		/// <summary>
		/// Check existence of 'NSCAdvancePayment' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'NSCAdvancePayment' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasNSCAdvancePayment()
		{
			return HasDomChild(NodeType.Element, "", "NSCAdvancePayment");
		}

		///
		/// <summary>
		/// Gets 'NSCAdvancePayment' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCAdvancePayment' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'NSCAdvancePayment' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCAdvancePaymentAt(int index)
		{
			// Wraps the structured money element. Amount details are reached through
			// MonetaryValueType.
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "NSCAdvancePayment", index));
		}

		/// <summary>
		/// Gets first 'NSCAdvancePayment' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'NSCAdvancePayment' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCAdvancePayment()
		{
			// Uses index 0. Because the element is optional, test HasNSCAdvancePayment first.
			return GetNSCAdvancePaymentAt(0);
		}

		///
		/// <summary>
		/// Removes 'NSCAdvancePayment' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCAdvancePayment' child element.
		/// </param>
		///
		public void RemoveNSCAdvancePaymentAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NSCAdvancePayment", index);
		}


		///
		/// <summary>
		/// Removes all 'NSCAdvancePayment' child elements.
		/// </summary>
		///
		public void RemoveNSCAdvancePayment()
		{
			while(HasNSCAdvancePayment())
			{
				// Removing from the front clears every copy.
				RemoveNSCAdvancePaymentAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'NSCAdvancePayment' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCAdvancePayment' child element.
		/// </param>
		///
		public void AddNSCAdvancePayment(MonetaryValueType newValue)
		{
			// Appended as a structured element from the wrapper. The max of 1 is not checked here.
			AppendDomElement("", "NSCAdvancePayment", newValue);
		}

		///
		/// <summary>
		/// Inserts 'NSCAdvancePayment' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCAdvancePayment' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCAdvancePayment' node is to be inserted.
		/// </param>
		///
		public void InsertNSCAdvancePaymentAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "NSCAdvancePayment", index, newValue);
		}

		///
		/// <summary>
		/// Replaces 'NSCAdvancePayment' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCAdvancePayment' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCAdvancePayment' node is to be inserted.
		/// </param>
		///
		public void ReplaceNSCAdvancePaymentAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "NSCAdvancePayment", index, newValue);
		}
		#endregion // NSCAdvancePayment accessor methods

		#region NSCSum accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'NSCSum' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetNSCSumMinCount()
		{
			// The sum is required and single (bounds 1..1).
			return 1;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'NSCSum' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetNSCSumMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'NSCSum' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'NSCSum' child elements.
		/// </returns>
		///
		public int GetNSCSumCount()
		{
			return DomChildCount(NodeType.Element, "", "NSCSum");
		}

		/// <summary>
		/// Check existence of 'NSCSum' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'NSCSum' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasNSCSum()
		{
			return HasDomChild(NodeType.Element, "", "NSCSum");
		}

		///
		/// <summary>
		/// Gets 'NSCSum' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCSum' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'NSCSum' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCSumAt(int index)
		{
			// Wraps the structured money element found at index.
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "NSCSum", index));
		}

		/// <summary>
		/// Gets first 'NSCSum' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'NSCSum' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCSum()
		{
			// Reads index 0 with no existence check.
			return GetNSCSumAt(0);
		}

		///
		/// <summary>
		/// Removes 'NSCSum' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCSum' child element.
		/// </param>
		///
		public void RemoveNSCSumAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NSCSum", index);
		}


		///
		/// <summary>
		/// Removes all 'NSCSum' child elements.
		/// </summary>
		///
		public void RemoveNSCSum()
		{
			while(HasNSCSum())
			{
				// Removing from the front clears every copy.
				RemoveNSCSumAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'NSCSum' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCSum' child element.
		/// </param>
		///
		public void AddNSCSum(MonetaryValueType newValue)
		{
			// Appended as a structured element. The max of 1 is not checked here.
			AppendDomElement("", "NSCSum", newValue);
		}

		///
		/// <summary>
		/// Inserts 'NSCSum' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCSum' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCSum' node is to be inserted.
		/// </param>
		///
		public void InsertNSCSumAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "NSCSum", index, newValue);
		}

		///
		/// <summary>
		/// Replaces 'NSCSum' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCSum' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCSum' node is to be inserted.
		/// </param>
		///
		public void ReplaceNSCSumAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "NSCSum", index, newValue);
		}
		#endregion // NSCSum accessor methods

		#region NSCOmissions accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'NSCOmissions' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetNSCOmissionsMinCount()
		{
			// Optional money element (bounds 0..1).
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'NSCOmissions' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetNSCOmissionsMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'NSCOmissions' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'NSCOmissions' child elements.
		/// </returns>
		///
		public int GetNSCOmissionsCount()
		{
			return DomChildCount(NodeType.Element, "", "NSCOmissions");
		}

		/// <summary>
		/// Check existence of 'NSCOmissions' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'NSCOmissions' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasNSCOmissions()
		{
			return HasDomChild(NodeType.Element, "", "NSCOmissions");
		}

		///
		/// <summary>
		/// Gets 'NSCOmissions' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCOmissions' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'NSCOmissions' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCOmissionsAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "NSCOmissions", index));
		}

		/// <summary>
		/// Gets first 'NSCOmissions' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'NSCOmissions' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCOmissions()
		{
			// Uses index 0. Because the element is optional, test HasNSCOmissions first.
			return GetNSCOmissionsAt(0);
		}

		///
		/// <summary>
		/// Removes 'NSCOmissions' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCOmissions' child element.
		/// </param>
		///
		public void RemoveNSCOmissionsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NSCOmissions", index);
		}


		///
		/// <summary>
		/// Removes all 'NSCOmissions' child elements.
		/// </summary>
		///
		public void RemoveNSCOmissions()
		{
			while(HasNSCOmissions())
			{
				// Removing from the front clears every copy.
				RemoveNSCOmissionsAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'NSCOmissions' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCOmissions' child element.
		/// </param>
		///
		public void AddNSCOmissions(MonetaryValueType newValue)
		{
			// Appends without checking for an existing omissions element.
			AppendDomElement("", "NSCOmissions", newValue);
		}

		///
		/// <summary>
		/// Inserts 'NSCOmissions' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCOmissions' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCOmissions' node is to be inserted.
		/// </param>
		///
		public void InsertNSCOmissionsAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "NSCOmissions", index, newValue);
		}

		///
		/// <summary>
		/// Replaces 'NSCOmissions' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCOmissions' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCOmissions' node is to be inserted.
		/// </param>
		///
		public void ReplaceNSCOmissionsAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "NSCOmissions", index, newValue);
		}
		#endregion // NSCOmissions accessor methods

		#region NSCAdditions accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'NSCAdditions' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetNSCAdditionsMinCount()
		{
			// Optional money element (bounds 0..1).
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'NSCAdditions' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetNSCAdditionsMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'NSCAdditions' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'NSCAdditions' child elements.
		/// </returns>
		///
		public int GetNSCAdditionsCount()
		{
			return DomChildCount(NodeType.Element, "", "NSCAdditions");
		}

		/// <summary>
		/// Check existence of 'NSCAdditions' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'NSCAdditions' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasNSCAdditions()
		{
			return HasDomChild(NodeType.Element, "", "NSCAdditions");
		}

		///
		/// <summary>
		/// Gets 'NSCAdditions' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCAdditions' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'NSCAdditions' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCAdditionsAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "NSCAdditions", index));
		}

		/// <summary>
		/// Gets first 'NSCAdditions' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'NSCAdditions' child element
		/// </returns>
		///
		public MonetaryValueType GetNSCAdditions()
		{
			// Uses index 0. Because the element is optional, test HasNSCAdditions first.
			return GetNSCAdditionsAt(0);
		}

		///
		/// <summary>
		/// Removes 'NSCAdditions' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'NSCAdditions' child element.
		/// </param>
		///
		public void RemoveNSCAdditionsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "NSCAdditions", index);
		}


		///
		/// <summary>
		/// Removes all 'NSCAdditions' child elements.
		/// </summary>
		///
		public void RemoveNSCAdditions()
		{
			while(HasNSCAdditions())
			{
				// Removing from the front clears every copy.
				RemoveNSCAdditionsAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'NSCAdditions' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCAdditions' child element.
		/// </param>
		///
		public void AddNSCAdditions(MonetaryValueType newValue)
		{
			// Appends without checking for an existing additions element.
			AppendDomElement("", "NSCAdditions", newValue);
		}

		///
		/// <summary>
		/// Inserts 'NSCAdditions' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCAdditions' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCAdditions' node is to be inserted.
		/// </param>
		///
		public void InsertNSCAdditionsAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "NSCAdditions", index, newValue);
		}

		///
		/// <summary>
		/// Replaces 'NSCAdditions' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'NSCAdditions' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'NSCAdditions' node is to be inserted.
		/// </param>
		///
		public void ReplaceNSCAdditionsAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "NSCAdditions", index, newValue);
		}
		#endregion // NSCAdditions accessor methods

		#region AdjustedNSCSum accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'AdjustedNSCSum' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetAdjustedNSCSumMinCount()
		{
			// Optional (bounds 0..1). Nothing in this class computes the adjusted sum from the
			// sum, omissions or additions. It is stored and read only as given.
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'AdjustedNSCSum' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetAdjustedNSCSumMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'AdjustedNSCSum' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'AdjustedNSCSum' child elements.
		/// </returns>
		///
		public int GetAdjustedNSCSumCount()
		{
			return DomChildCount(NodeType.Element, "", "AdjustedNSCSum");
		}

		/// <summary>
		/// Check existence of 'AdjustedNSCSum' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'AdjustedNSCSum' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasAdjustedNSCSum()
		{
			return HasDomChild(NodeType.Element, "", "AdjustedNSCSum");
		}

		///
		/// <summary>
		/// Gets 'AdjustedNSCSum' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'AdjustedNSCSum' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'AdjustedNSCSum' child element
		/// </returns>
		///
		public MonetaryValueType GetAdjustedNSCSumAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "AdjustedNSCSum", index));
		}

		/// <summary>
		/// Gets first 'AdjustedNSCSum' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'AdjustedNSCSum' child element
		/// </returns>
		///
		public MonetaryValueType GetAdjustedNSCSum()
		{
			// Uses index 0. Because the element is optional, test HasAdjustedNSCSum first.
			return GetAdjustedNSCSumAt(0);
		}

		///
		/// <summary>
		/// Removes 'AdjustedNSCSum' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'AdjustedNSCSum' child element.
		/// </param>
		///
		public void RemoveAdjustedNSCSumAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AdjustedNSCSum", index);
		}


		///
		/// <summary>
		/// Removes all 'AdjustedNSCSum' child elements.
		/// </summary>
		///
		public void RemoveAdjustedNSCSum()
		{
			while(HasAdjustedNSCSum())
			{
				// Removing from the front clears every copy.
				RemoveAdjustedNSCSumAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'AdjustedNSCSum' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'AdjustedNSCSum' child element.
		/// </param>
		///
		public void AddAdjustedNSCSum(MonetaryValueType newValue)
		{
			// Appends without checking for an existing adjusted sum.
			AppendDomElement("", "AdjustedNSCSum", newValue);
		}

		///
		/// <summary>
		/// Inserts 'AdjustedNSCSum' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'AdjustedNSCSum' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'AdjustedNSCSum' node is to be inserted.
		/// </param>
		///
		public void InsertAdjustedNSCSumAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "AdjustedNSCSum", index, newValue);
		}

		///
		/// <summary>
		/// Replaces 'AdjustedNSCSum' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'AdjustedNSCSum' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'AdjustedNSCSum' node is to be inserted.
		/// </param>
		///
		public void ReplaceAdjustedNSCSumAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "AdjustedNSCSum", index, newValue);
		}
		#endregion // AdjustedNSCSum accessor methods

		#region ProgrammedCompletion accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'ProgrammedCompletion' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetProgrammedCompletionMinCount()
		{
			// The programmed completion is required and single (bounds 1..1). It is kept as plain
			// text.
			return 1;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'ProgrammedCompletion' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetProgrammedCompletionMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'ProgrammedCompletion' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'ProgrammedCompletion' child elements.
		/// </returns>
		///
		public int GetProgrammedCompletionCount()
		{
			return DomChildCount(NodeType.Element, "", "ProgrammedCompletion");
		}

		/// <summary>
		/// Check existence of 'ProgrammedCompletion' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'ProgrammedCompletion' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasProgrammedCompletion()
		{
			return HasDomChild(NodeType.Element, "", "ProgrammedCompletion");
		}

		///
		/// <summary>
		/// Gets 'ProgrammedCompletion' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ProgrammedCompletion' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'ProgrammedCompletion' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetProgrammedCompletionAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index)));
		}

		/// <summary>
		/// Gets first 'ProgrammedCompletion' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'ProgrammedCompletion' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetProgrammedCompletion()
		{
			// Reads index 0 with no existence check.
			return GetProgrammedCompletionAt(0);
		}

		///
		/// <summary>
		/// Removes 'ProgrammedCompletion' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ProgrammedCompletion' child element.
		/// </param>
		///
		public void RemoveProgrammedCompletionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index);
		}


		///
		/// <summary>
		/// Removes all 'ProgrammedCompletion' child elements.
		/// </summary>
		///
		public void RemoveProgrammedCompletion()
		{
			while(HasProgrammedCompletion())
			{
				// Removing from the front clears every copy.
				RemoveProgrammedCompletionAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'ProgrammedCompletion' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ProgrammedCompletion' child element.
		/// </param>
		///
		public void AddProgrammedCompletion(Altova.Types.SchemaString newValue)
		{
			// Stored as text. The max of 1 is not enforced here.
			AppendDomChild(NodeType.Element, "", "ProgrammedCompletion", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'ProgrammedCompletion' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ProgrammedCompletion' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ProgrammedCompletion' node is to be inserted.
		/// </param>
		///
		public void InsertProgrammedCompletionAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'ProgrammedCompletion' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ProgrammedCompletion' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ProgrammedCompletion' node is to be inserted.
		/// </param>
		///
		public void ReplaceProgrammedCompletionAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ProgrammedCompletion", index, newValue.ToString());
		}
		#endregion // ProgrammedCompletion accessor methods

		#region RevisedCompletion accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'RevisedCompletion' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetRevisedCompletionMinCount()
		{
			// Optional (bounds 0..1).
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'RevisedCompletion' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetRevisedCompletionMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'RevisedCompletion' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'RevisedCompletion' child elements.
		/// </returns>
		///
		public int GetRevisedCompletionCount()
		{
			return DomChildCount(NodeType.Element, "", "RevisedCompletion");
		}

		/// <summary>
		/// Check existence of 'RevisedCompletion' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'RevisedCompletion' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasRevisedCompletion()
		{
			return HasDomChild(NodeType.Element, "", "RevisedCompletion");
		}

		///
		/// <summary>
		/// Gets 'RevisedCompletion' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'RevisedCompletion' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'RevisedCompletion' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetRevisedCompletionAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RevisedCompletion", index)));
		}

		/// <summary>
		/// Gets first 'RevisedCompletion' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'RevisedCompletion' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetRevisedCompletion()
		{
			// Uses index 0. Because the element is optional, test HasRevisedCompletion first.
			return GetRevisedCompletionAt(0);
		}

		///
		/// <summary>
		/// Removes 'RevisedCompletion' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'RevisedCompletion' child element.
		/// </param>
		///
		public void RemoveRevisedCompletionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RevisedCompletion", index);
		}


		///
		/// <summary>
		/// Removes all 'RevisedCompletion' child elements.
		/// </summary>
		///
		public void RemoveRevisedCompletion()
		{
			while(HasRevisedCompletion())
			{
				// Removing from the front clears every copy.
				RemoveRevisedCompletionAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'RevisedCompletion' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'RevisedCompletion' child element.
		/// </param>
		///
		public void AddRevisedCompletion(Altova.Types.SchemaString newValue)
		{
			// Appends without checking for an existing revised completion.
			AppendDomChild(NodeType.Element, "", "RevisedCompletion", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'RevisedCompletion' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'RevisedCompletion' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'RevisedCompletion' node is to be inserted.
		/// </param>
		///
		public void InsertRevisedCompletionAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "RevisedCompletion", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'RevisedCompletion' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'RevisedCompletion' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'RevisedCompletion' node is to be inserted.
		/// </param>
		///
		public void ReplaceRevisedCompletionAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "RevisedCompletion", index, newValue.ToString());
		}
		#endregion // RevisedCompletion accessor methods

		#region ActualCompletion accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'ActualCompletion' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetActualCompletionMinCount()
		{
			// Optional (bounds 0..1).
			return 0;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'ActualCompletion' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetActualCompletionMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'ActualCompletion' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'ActualCompletion' child elements.
		/// </returns>
		///
		public int GetActualCompletionCount()
		{
			return DomChildCount(NodeType.Element, "", "ActualCompletion");
		}

		/// <summary>
		/// Check existence of 'ActualCompletion' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'ActualCompletion' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasActualCompletion()
		{
			return HasDomChild(NodeType.Element, "", "ActualCompletion");
		}

		///
		/// <summary>
		/// Gets 'ActualCompletion' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ActualCompletion' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'ActualCompletion' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetActualCompletionAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ActualCompletion", index)));
		}

		/// <summary>
		/// Gets first 'ActualCompletion' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'ActualCompletion' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetActualCompletion()
		{
			// Uses index 0. Because the element is optional, test HasActualCompletion first.
			return GetActualCompletionAt(0);
		}

		///
		/// <summary>
		/// Removes 'ActualCompletion' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'ActualCompletion' child element.
		/// </param>
		///
		public void RemoveActualCompletionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ActualCompletion", index);
		}


		///
		/// <summary>
		/// Removes all 'ActualCompletion' child elements.
		/// </summary>
		///
		public void RemoveActualCompletion()
		{
			while(HasActualCompletion())
			{
				// Removing from the front clears every copy.
				RemoveActualCompletionAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'ActualCompletion' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ActualCompletion' child element.
		/// </param>
		///
		public void AddActualCompletion(Altova.Types.SchemaString newValue)
		{
			// Appends without checking for an existing actual completion.
			AppendDomChild(NodeType.Element, "", "ActualCompletion", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'ActualCompletion' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ActualCompletion' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ActualCompletion' node is to be inserted.
		/// </param>
		///
		public void InsertActualCompletionAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ActualCompletion", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'ActualCompletion' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'ActualCompletion' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'ActualCompletion' node is to be inserted.
		/// </param>
		///
		public void ReplaceActualCompletionAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ActualCompletion", index, newValue.ToString());
		}
		#endregion // ActualCompletion accessor methods

		#region Reference accessor methods
		///
		/// <summary>
		/// Gets the minimum occurrence count for the 'Reference' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the minimum occurrence count.
		/// </returns>
		///
		public int GetReferenceMinCount()
		{
			// The reference is required and single (bounds 1..1).
			return 1;
		}

		///
		/// <summary>
		/// Gets the maximum occurrence count for the 'Reference' child element.
		/// </summary>
		/// <returns>
		/// Integer representing the maximum occurrence count.
		/// </returns>
		///
		public int GetReferenceMaxCount()
		{
			return 1;
		}

		///
		/// <summary>
		/// Gets the count of 'Reference' child elements.
		/// </summary>
		/// <returns>
		/// Integer representing the count of 'Reference' child elements.
		/// </returns>
		///
		public int GetReferenceCount()
		{
			return DomChildCount(NodeType.Element, "", "Reference");
		}

		/// <summary>
		/// Check existence of 'Reference' child element.
		/// </summary>
		/// <returns>
		/// True if at least one 'Reference' child element is present, otherwise False.
		/// </returns>
		///
		public bool HasReference()
		{
			return HasDomChild(NodeType.Element, "", "Reference");
		}

		///
		/// <summary>
		/// Gets 'Reference' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'Reference' child element.
		/// </param>
		/// <returns>
		/// Value of requested 'Reference' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetReferenceAt(int index)
		{
			// Returns the reference text as stored, with no trimming or checking.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Reference", index)));
		}

		/// <summary>
		/// Gets first 'Reference' child element.
		/// </summary>
		/// <returns>
		/// Value of first 'Reference' child element
		/// </returns>
		///
		public Altova.Types.SchemaString GetReference()
		{
			// Reads index 0 with no existence check.
			return GetReferenceAt(0);
		}

		///
		/// <summary>
		/// Removes 'Reference' child element at requested position.
		/// </summary>
		/// <param name="index">
		/// Zero based index of requested 'Reference' child element.
		/// </param>
		///
		public void RemoveReferenceAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Reference", index);
		}


		///
		/// <summary>
		/// Removes all 'Reference' child elements.
		/// </summary>
		///
		public void RemoveReference()
		{
			while(HasReference())
			{
				// Removing from the front clears every copy.
				RemoveReferenceAt(0);
			}
		}

		///
		/// <summary>
		/// Inserts 'Reference' child element as last node.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'Reference' child element.
		/// </param>
		///
		public void AddReference(Altova.Types.SchemaString newValue)
		{
			// Stored as text. The max of 1 is not enforced here.
			AppendDomChild(NodeType.Element, "", "Reference", newValue.ToString());
		}

		///
		/// <summary>
		/// Inserts 'Reference' child element before the requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'Reference' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'Reference' node is to be inserted.
		/// </param>
		///
		public void InsertReferenceAt(Altova.Types.SchemaString newValue, int index)
		{
			// Inserted as a text element before the child at index.
			InsertDomChildAt(NodeType.Element, "", "Reference", index, newValue.ToString());
		}

		///
		/// <summary>
		/// Replaces 'Reference' child element at requested position.
		/// </summary>
		/// <param name="newValue">
		/// Value for new 'Reference' child element.
		/// </param>
		/// <param name="index">
		/// Zero based index where new 'Reference' node is to be inserted.
		/// </param>
		///
		public void ReplaceReferenceAt(Altova.Types.SchemaString newValue, int index)
		{
			// Replaces the text at index, so the count stays the same.
			ReplaceDomChildAt(NodeType.Element, "", "Reference", index, newValue.ToString());
		}
		#endregion // Reference accessor methods
	}
}
