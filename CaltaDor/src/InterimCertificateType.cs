/*
 * Wraps one XML node and gives typed access to its IsConvertedForm attribute and to a fixed set of
 * named child elements. Every lookup uses an empty namespace string through the DOM helpers
 * inherited from Altova.Node. Simple children are read and written as text, converted through
 * SchemaString, SchemaLong or SchemaBoolean. Structured children come back as a new CaltaDor
 * wrapper built around the DOM node that was found. AdjustPrefix walks the attribute and the
 * element names in a fixed order and recurses into structured children through their own
 * AdjustPrefix. The class declares no fields of its own, so each accessor call reads or changes
 * the DOM directly.
 */
namespace CaltaDor {
	using System;  
	using System.Xml;  
	using Altova.Xml;  
	using Altova.Types;   
/// <summary>
/// Each accessor region pairs MinCount and MaxCount constants with DOM-backed count, test, get,
/// remove, add, insert and replace methods for one attribute or element name. The constants state
/// the expected number of occurrences, but none of the mutating methods in this class reads them.
/// </summary>
public class InterimCertificateType : Altova.Node
{
	#region Constructors
	/// <summary>
	/// Each constructor passes its argument unchanged to the base constructor of the same shape,
	/// and nothing else happens here. The accessors then query whatever node the base class ends up
	/// holding.
	/// </summary>
	public InterimCertificateType() : base() {}
	public InterimCertificateType(XmlDocument doc) : base(doc) {}
	/// <summary>
	/// The XmlNode overload has the same shape this class uses when it wraps its own children in
	/// FormDescriptor, ContactType and the other CaltaDor classes.
	/// </summary>
	public InterimCertificateType(XmlNode node) : base(node) {}
	public InterimCertificateType(Altova.Node node) : base(node) {}
			#endregion // Constructors
       			/// <summary>
       			/// Visits the IsConvertedForm attribute, then each element name in turn, and calls
       			/// InternalAdjustPrefix on every match. For a structured child it also wraps the
       			/// node in its CaltaDor class and calls that class's AdjustPrefix. Each nested
       			/// subtree is therefore finished, depth-first, before the next name is looked up.
       			/// Nodes are handled grouped by name, in the order of the blocks below, whatever
       			/// order they have in the document.
       			/// </summary>
       			public override void AdjustPrefix()
					{
						// Holds a structured child only between its InternalAdjustPrefix call and
						// the wrapping that follows. It is reused by every such block.
						XmlNode childNode;
										// count is reassigned before every loop, so each loop
										// bound comes from a fresh count of that one name. The
										// attribute is the only node passed to
										// InternalAdjustPrefix with false; every element below is
										// passed with true.
										int count=DomChildCount(NodeType.Attribute,"", "IsConvertedForm");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute,"", "IsConvertedForm", _i), false);
										// Example: with one Form child, count is 1.
										// InternalAdjustPrefix runs on that element, then
										// FormDescriptor.AdjustPrefix runs over its contents, and
										// only then is IssueDate counted.
										count=DomChildCount(NodeType.Element,"", "Form");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "Form", _i);
							InternalAdjustPrefix(childNode, true);
							// The wrapper is built around childNode and dropped after the call.
							// Only the DOM node it was given carries what its AdjustPrefix does.
							new CaltaDor.FormDescriptor(childNode).AdjustPrefix();
						}
										// Text-only children such as IssueDate get the single
										// InternalAdjustPrefix call, because no CaltaDor class is
										// wrapped around them and there is no nested structure to
										// recurse into.
										count=DomChildCount(NodeType.Element,"", "IssueDate");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "IssueDate", _i), true);
										count=DomChildCount(NodeType.Element,"", "SeqNumber");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "SeqNumber", _i), true);
										// IssuedBy, Employer, Contractor and Works are all wrapped
										// as ContactType, so one ContactType.AdjustPrefix serves
										// four different child names.
										count=DomChildCount(NodeType.Element,"", "IssuedBy");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "IssuedBy", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.ContactType(childNode).AdjustPrefix();
						}
										// IssuedTo is the one name whose declared maximum is open,
										// so this loop can run many times. For example, with two
										// IssuedTo children count is 2, and
										// IssuedToType.AdjustPrefix runs once for each, in index
										// order 0 then 1.
										count=DomChildCount(NodeType.Element,"", "IssuedTo");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "IssuedTo", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.IssuedToType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "Employer");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "Employer", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.ContactType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "Contractor");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "Contractor", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.ContactType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "Works");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "Works", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.ContactType(childNode).AdjustPrefix();
						}
										// The blocks from ContractDated through IssuedFormLogoID
										// are text-only and use the one-line loop form.
										count=DomChildCount(NodeType.Element,"", "ContractDated");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "ContractDated", _i), true);
										count=DomChildCount(NodeType.Element,"", "ContractReference");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "ContractReference", _i), true);
										count=DomChildCount(NodeType.Element,"", "DateCreated");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "DateCreated", _i), true);
										count=DomChildCount(NodeType.Element,"", "DraftNumber");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "DraftNumber", _i), true);
										count=DomChildCount(NodeType.Element,"", "IsIssued");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "IsIssued", _i), true);
										count=DomChildCount(NodeType.Element,"", "IssueReason");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "IssueReason", _i), true);
										count=DomChildCount(NodeType.Element,"", "IsRIBACrestHidden");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "IsRIBACrestHidden", _i), true);
										count=DomChildCount(NodeType.Element,"", "IssuedFormLogoID");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "IssuedFormLogoID", _i), true);
										// VAT and Payment recurse through VATType and PaymentType,
										// each of which handles its own nested children.
										count=DomChildCount(NodeType.Element,"", "VAT");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "VAT", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.VATType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "Payment");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "Payment", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.PaymentType(childNode).AdjustPrefix();
						}
										// GrossValuation, RetentionAmount, RetentionAmountManual,
										// SubTotal, ThisReimbursement and CumulativeReimbursement
										// all recurse through MonetaryValueType.
										count=DomChildCount(NodeType.Element,"", "GrossValuation");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "GrossValuation", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.MonetaryValueType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "RetentionOption");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "RetentionOption", _i), true);
										count=DomChildCount(NodeType.Element,"", "RetentionAmount");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "RetentionAmount", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.MonetaryValueType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "RetentionAmountManual");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "RetentionAmountManual", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.MonetaryValueType(childNode).AdjustPrefix();
						}
										// RetentionAmountRound is the only child wrapped as
										// RoundingType.
										count=DomChildCount(NodeType.Element,"", "RetentionAmountRound");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "RetentionAmountRound", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.RoundingType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "SubTotal");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "SubTotal", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.MonetaryValueType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "ThisReimbursement");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "ThisReimbursement", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.MonetaryValueType(childNode).AdjustPrefix();
						}
										count=DomChildCount(NodeType.Element,"", "CumulativeReimbursement");
						for(int _i=0; _i < count; ++_i)
						{
							childNode=GetDomChildAt(NodeType.Element,"", "CumulativeReimbursement", _i);
							InternalAdjustPrefix(childNode, true);
							new CaltaDor.MonetaryValueType(childNode).AdjustPrefix();
						}
										// The remaining blocks are text-only. A name with no match
										// gives count 0, and its loop body never runs.
										count=DomChildCount(NodeType.Element,"", "ValuationDate");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "ValuationDate", _i), true);
										count=DomChildCount(NodeType.Element,"", "FinalDateOfPayment");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "FinalDateOfPayment", _i), true);
										count=DomChildCount(NodeType.Element,"", "PercentPayable");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "PercentPayable", _i), true);
										count=DomChildCount(NodeType.Element,"", "UserDefinedClauseNumber");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "UserDefinedClauseNumber", _i), true);
										count=DomChildCount(NodeType.Element,"", "StageReached");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "StageReached", _i), true);
										count=DomChildCount(NodeType.Element,"", "DatePaymentDue");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "DatePaymentDue", _i), true);
										count=DomChildCount(NodeType.Element,"", "AccompanyingDocument");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "AccompanyingDocument", _i), true);
										// FormVersion is the last name visited, after which the
										// method returns.
										count=DomChildCount(NodeType.Element,"", "FormVersion");
						for(int _i=0; _i < count; ++_i)
							InternalAdjustPrefix(GetDomChildAt(NodeType.Element,"", "FormVersion", _i), true);
			}
	#region IsConvertedForm accessor methods
		/// <summary>
		/// Bounds of one and one mark the attribute as required and single. These are constants
		/// only, and no method in the class compares the real count against them.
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
		/// Counts attribute nodes rather than elements. An XML element cannot carry two attributes
		/// with the same name, so the result here is 0 or 1.
		/// </summary>
		public int GetIsConvertedFormCount()
		{
			return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
		}
		
		public bool HasIsConvertedForm()
		{
			return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
		}
		
		/// <summary>
		/// Takes the attribute's text through GetDomNodeValue and builds a SchemaBoolean from it.
		/// The index goes straight through, and since only one such attribute can exist, 0 is the
		/// only position that can match.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
		}
		
		/// <summary>
		/// Shortcut for index 0, the single position an attribute can occupy. Check
		/// HasIsConvertedForm first when the attribute may be missing.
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
		/// Checks HasIsConvertedForm and removes at index 0 on each pass, so it stops once no
		/// attribute remains. When none is present, the loop body never runs.
		/// </summary>
		public void RemoveIsConvertedForm()
		{
			while (HasIsConvertedForm())
				RemoveIsConvertedFormAt(0);
		}
		
		/// <summary>
		/// Stores newValue.ToString() as the attribute text, so SchemaBoolean's own formatting
		/// decides the exact text that ends up in the document.
		/// </summary>
		public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
		}
		
		public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		
		/// <summary>
		/// Passes the index and the new text to ReplaceDomChildAt. As with the getter, index 0 is
		/// the only position an attribute can have.
		/// </summary>
		public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
		}
		#endregion // IsConvertedForm accessor methods

	#region Form accessor methods
		/// <summary>
		/// Bounds of 1..1 mark Form as required and single. GetForm still asks for index 0 when no
		/// Form exists, so test HasForm first on incomplete documents.
		/// </summary>
		public int GetFormMinCount()
		{
			return 1;
		}
		
		public int GetFormMaxCount()
		{
			return 1;
		}
		
		public int GetFormCount()
		{
			return DomChildCount(NodeType.Element, "", "Form");
		}
		
		public bool HasForm()
		{
			return HasDomChild(NodeType.Element, "", "Form");
		}
		
		/// <summary>
		/// Builds a new FormDescriptor around the DOM node found at index on every call. Two calls
		/// give two separate wrapper objects over the same element.
		/// </summary>
		public CaltaDor.FormDescriptor GetFormAt(int index)
		{
			return new CaltaDor.FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
		}
		
		public CaltaDor.FormDescriptor GetForm()
		{
			return GetFormAt(0);
		}
		
		public void RemoveFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Form", index);
		}

		/// <summary>
		/// Removes every Form child one at a time from position 0, including any beyond the single
		/// one the bounds describe.
		/// </summary>
		public void RemoveForm()
		{
			while (HasForm())
				RemoveFormAt(0);
		}
		
		/// <summary>
		/// Structured children go in through AppendDomElement, which receives the wrapper object
		/// itself. Text children use AppendDomChild with a string instead.
		/// </summary>
		public void AddForm(CaltaDor.FormDescriptor newValue)
		{
			AppendDomElement("", "Form", newValue);
		}
		
		public void InsertFormAt(CaltaDor.FormDescriptor newValue, int index)
		{
			// InsertDomElementAt gets the position as well as the wrapper. Use it instead of
			// AddForm when the new Form must not simply go last among the Form children.
			InsertDomElementAt("", "Form", index, newValue);
		}
		
		public void ReplaceFormAt(CaltaDor.FormDescriptor newValue, int index)
		{
			ReplaceDomElementAt("", "Form", index, newValue);
		}
		#endregion // Form accessor methods

	#region IssueDate accessor methods
		/// <summary>
		/// IssueDate is optional and single: zero or one such child is expected.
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
		/// The element text is wrapped in SchemaString rather than a date type, so nothing in this
		/// accessor parses or checks it as a date.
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
		/// Removing at 0 until HasIssueDate is false clears any IssueDate children, duplicates
		/// included. With none present it returns at once.
		/// </summary>
		public void RemoveIssueDate()
		{
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}
		
		/// <summary>
		/// Appends a new IssueDate element whose text is newValue.ToString(). Calling it when one
		/// already exists adds a second element alongside the first.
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
		#endregion // IssueDate accessor methods

	#region SeqNumber accessor methods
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
		/// The element text is converted through SchemaLong instead of being handed back as a
		/// string.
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
		/// The number is stored as the text that SchemaLong.ToString produces.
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
		#endregion // SeqNumber accessor methods

	#region IssuedBy accessor methods
		/// <summary>
		/// IssuedBy is optional and single.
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
		/// Returns a ContactType wrapped around the IssuedBy element. The same wrapper class also
		/// serves Employer, Contractor and Works.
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

		/// <summary>
		/// Clears every IssuedBy child by removing the first match until none is left.
		/// </summary>
		public void RemoveIssuedBy()
		{
			while (HasIssuedBy())
				RemoveIssuedByAt(0);
		}
		
		/// <summary>
		/// Appends the ContactType's node as an IssuedBy element through AppendDomElement, not as
		/// text.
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
		#endregion // IssuedBy accessor methods

	#region IssuedTo accessor methods
		/// <summary>
		/// The maximum int.MaxValue acts as an open upper bound, making IssuedTo the only child
		/// here that is allowed to repeat. The minimum of 0 means it may also be absent.
		/// </summary>
		public int GetIssuedToMinCount()
		{
			return 0;
		}
		
		public int GetIssuedToMaxCount()
		{
			return int.MaxValue;
		}
		
		public int GetIssuedToCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuedTo");
		}
		
		public bool HasIssuedTo()
		{
			return HasDomChild(NodeType.Element, "", "IssuedTo");
		}
		
		/// <summary>
		/// Index selects one of the IssuedTo children. For example, with three of them
		/// GetIssuedToCount returns 3 and the valid indexes are 0, 1 and 2.
		/// </summary>
		public CaltaDor.IssuedToType GetIssuedToAt(int index)
		{
			return new CaltaDor.IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
		}
		
		/// <summary>
		/// Returns only the first IssuedTo. Use GetIssuedToCount with GetIssuedToAt to reach the
		/// others.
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
		/// Example: with three IssuedTo children the loop removes index 0 three times, after which
		/// HasIssuedTo is false and the loop stops.
		/// </summary>
		public void RemoveIssuedTo()
		{
			while (HasIssuedTo())
				RemoveIssuedToAt(0);
		}
		
		public void AddIssuedTo(CaltaDor.IssuedToType newValue)
		{
			// Adds the new IssuedTo after whatever IssuedTo children already exist, since no upper
			// limit is checked.
			AppendDomElement("", "IssuedTo", newValue);
		}
		
		public void InsertIssuedToAt(CaltaDor.IssuedToType newValue, int index)
		{
			// Unlike AddIssuedTo, this passes a position among the IssuedTo siblings, which
			// matters here because this is the one list with more than one entry.
			InsertDomElementAt("", "IssuedTo", index, newValue);
		}
		
		public void ReplaceIssuedToAt(CaltaDor.IssuedToType newValue, int index)
		{
			// Swaps in a new wrapper's node at index through ReplaceDomElementAt, so the other
			// IssuedTo children keep their positions.
			ReplaceDomElementAt("", "IssuedTo", index, newValue);
		}
		#endregion // IssuedTo accessor methods

	#region Employer accessor methods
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
		/// Employer is read through ContactType, the same class used for IssuedBy, Contractor and
		/// Works.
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

		/// <summary>
		/// Removes every Employer child by repeatedly taking index 0.
		/// </summary>
		public void RemoveEmployer()
		{
			while (HasEmployer())
				RemoveEmployerAt(0);
		}
		
		/// <summary>
		/// Appends the wrapper's node as an Employer element and does not check whether one already
		/// exists.
		/// </summary>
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
		#endregion // Employer accessor methods

	#region Contractor accessor methods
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
		/// Returns a new ContactType over the Contractor element found at index.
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

		/// <summary>
		/// Clears all Contractor children, and does nothing when there are none.
		/// </summary>
		public void RemoveContractor()
		{
			while (HasContractor())
				RemoveContractorAt(0);
		}
		
		/// <summary>
		/// Appends the wrapper's node as a Contractor element through AppendDomElement.
		/// </summary>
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
		#endregion // Contractor accessor methods

	#region Works accessor methods
		/// <summary>
		/// Works is required (minimum 1), unlike IssuedBy, Employer and Contractor, which are
		/// optional even though all four share ContactType.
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
		
		/// <summary>
		/// Works is read through ContactType as well, and AdjustPrefix recurses into it with that
		/// class.
		/// </summary>
		public CaltaDor.ContactType GetWorksAt(int index)
		{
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

		/// <summary>
		/// Removes every Works child, which leaves the node below the declared minimum of 1 until a
		/// new one is added.
		/// </summary>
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
		#endregion // Works accessor methods

	#region ContractDated accessor methods
		/// <summary>
		/// ContractDated is required and single.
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
		
		/// <summary>
		/// The text is wrapped in SchemaString, so any date format is kept exactly as stored and is
		/// not checked here.
		/// </summary>
		public Altova.Types.SchemaString GetContractDatedAt(int index)
		{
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

		/// <summary>
		/// Removes all ContractDated children. A required element removed this way has to be added
		/// back for the node to meet its bounds.
		/// </summary>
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
		#endregion // ContractDated accessor methods

	#region ContractReference accessor methods
		/// <summary>
		/// ContractReference is required and single.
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
		
		/// <summary>
		/// Returns the element text as a SchemaString.
		/// </summary>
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
		
		/// <summary>
		/// Appends the reference as element text built from newValue.ToString().
		/// </summary>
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
		#endregion // ContractReference accessor methods

	#region DateCreated accessor methods
		/// <summary>
		/// DateCreated is required and single.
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
		
		/// <summary>
		/// Another date held as SchemaString text rather than a parsed date.
		/// </summary>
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
			// Clears every DateCreated child from index 0 until HasDateCreated is false.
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
		#endregion // DateCreated accessor methods

	#region DraftNumber accessor methods
		/// <summary>
		/// DraftNumber is optional and single.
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
		
		/// <summary>
		/// Converts the element text through SchemaLong. When the element is optional and may be
		/// missing, check HasDraftNumber before calling GetDraftNumber.
		/// </summary>
		public Altova.Types.SchemaLong GetDraftNumberAt(int index)
		{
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
		
		/// <summary>
		/// Stores the number as SchemaLong.ToString text in a new trailing element.
		/// </summary>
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
		#endregion // DraftNumber accessor methods

	#region IsIssued accessor methods
		/// <summary>
		/// IsIssued is required and single.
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
		
		/// <summary>
		/// Builds a SchemaBoolean from element text. IsConvertedForm gets the same conversion but
		/// from an attribute, which is why the two pass different NodeType values.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
		{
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
		
		/// <summary>
		/// Stores the flag as SchemaBoolean.ToString text inside a new IsIssued element.
		/// </summary>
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
		#endregion // IsIssued accessor methods

	#region IssueReason accessor methods
		/// <summary>
		/// IssueReason is required and single.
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
		
		/// <summary>
		/// Returns the reason text as a SchemaString, and the accessor puts no limit on which text
		/// is accepted.
		/// </summary>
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
		#endregion // IssueReason accessor methods

	#region IsRIBACrestHidden accessor methods
		/// <summary>
		/// IsRIBACrestHidden is optional and single.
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
		
		/// <summary>
		/// Converts the element text through SchemaBoolean. The element may be missing, so test
		/// HasIsRIBACrestHidden before reading.
		/// </summary>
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
			// Clears every IsRIBACrestHidden element by removing index 0 until none is left.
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
		#endregion // IsRIBACrestHidden accessor methods

	#region IssuedFormLogoID accessor methods
		/// <summary>
		/// IssuedFormLogoID is optional and single.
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
		
		/// <summary>
		/// The identifier is read as SchemaString text, not as a number.
		/// </summary>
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
		
		/// <summary>
		/// Appends the identifier as element text.
		/// </summary>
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
		#endregion // IssuedFormLogoID accessor methods

	#region VAT accessor methods
		/// <summary>
		/// VAT is required and single.
		/// </summary>
		public int GetVATMinCount()
		{
			return 1;
		}
		
		public int GetVATMaxCount()
		{
			return 1;
		}
		
		public int GetVATCount()
		{
			return DomChildCount(NodeType.Element, "", "VAT");
		}
		
		public bool HasVAT()
		{
			return HasDomChild(NodeType.Element, "", "VAT");
		}
		
		/// <summary>
		/// Wraps the VAT element in a new VATType, and AdjustPrefix recurses into the same class.
		/// </summary>
		public CaltaDor.VATType GetVATAt(int index)
		{
			return new CaltaDor.VATType(GetDomChildAt(NodeType.Element, "", "VAT", index));
		}
		
		public CaltaDor.VATType GetVAT()
		{
			return GetVATAt(0);
		}
		
		public void RemoveVATAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "VAT", index);
		}

		public void RemoveVAT()
		{
			while (HasVAT())
				RemoveVATAt(0);
		}
		
		/// <summary>
		/// Adds the VATType's node through AppendDomElement, with no check on the existing count.
		/// </summary>
		public void AddVAT(CaltaDor.VATType newValue)
		{
			AppendDomElement("", "VAT", newValue);
		}
		
		public void InsertVATAt(CaltaDor.VATType newValue, int index)
		{
			InsertDomElementAt("", "VAT", index, newValue);
		}
		
		public void ReplaceVATAt(CaltaDor.VATType newValue, int index)
		{
			ReplaceDomElementAt("", "VAT", index, newValue);
		}
		#endregion // VAT accessor methods

	#region Payment accessor methods
		/// <summary>
		/// Payment is required and single.
		/// </summary>
		public int GetPaymentMinCount()
		{
			return 1;
		}
		
		public int GetPaymentMaxCount()
		{
			return 1;
		}
		
		public int GetPaymentCount()
		{
			return DomChildCount(NodeType.Element, "", "Payment");
		}
		
		public bool HasPayment()
		{
			return HasDomChild(NodeType.Element, "", "Payment");
		}
		
		/// <summary>
		/// Returns a PaymentType built around the Payment element found at index.
		/// </summary>
		public CaltaDor.PaymentType GetPaymentAt(int index)
		{
			return new CaltaDor.PaymentType(GetDomChildAt(NodeType.Element, "", "Payment", index));
		}
		
		public CaltaDor.PaymentType GetPayment()
		{
			return GetPaymentAt(0);
		}
		
		public void RemovePaymentAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Payment", index);
		}

		public void RemovePayment()
		{
			// Removes every Payment child, each time from position 0.
			while (HasPayment())
				RemovePaymentAt(0);
		}
		
		public void AddPayment(CaltaDor.PaymentType newValue)
		{
			AppendDomElement("", "Payment", newValue);
		}
		
		public void InsertPaymentAt(CaltaDor.PaymentType newValue, int index)
		{
			InsertDomElementAt("", "Payment", index, newValue);
		}
		
		public void ReplacePaymentAt(CaltaDor.PaymentType newValue, int index)
		{
			ReplaceDomElementAt("", "Payment", index, newValue);
		}
		#endregion // Payment accessor methods

	#region GrossValuation accessor methods
		/// <summary>
		/// GrossValuation is required and single.
		/// </summary>
		public int GetGrossValuationMinCount()
		{
			return 1;
		}
		
		public int GetGrossValuationMaxCount()
		{
			return 1;
		}
		
		public int GetGrossValuationCount()
		{
			return DomChildCount(NodeType.Element, "", "GrossValuation");
		}
		
		public bool HasGrossValuation()
		{
			return HasDomChild(NodeType.Element, "", "GrossValuation");
		}
		
		/// <summary>
		/// Monetary children such as this one are wrapped in MonetaryValueType rather than read as
		/// plain text.
		/// </summary>
		public CaltaDor.MonetaryValueType GetGrossValuationAt(int index)
		{
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "GrossValuation", index));
		}
		
		public CaltaDor.MonetaryValueType GetGrossValuation()
		{
			return GetGrossValuationAt(0);
		}
		
		public void RemoveGrossValuationAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "GrossValuation", index);
		}

		public void RemoveGrossValuation()
		{
			while (HasGrossValuation())
				RemoveGrossValuationAt(0);
		}
		
		/// <summary>
		/// Appends the MonetaryValueType's node as a GrossValuation element.
		/// </summary>
		public void AddGrossValuation(CaltaDor.MonetaryValueType newValue)
		{
			AppendDomElement("", "GrossValuation", newValue);
		}
		
		public void InsertGrossValuationAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "GrossValuation", index, newValue);
		}
		
		public void ReplaceGrossValuationAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "GrossValuation", index, newValue);
		}
		#endregion // GrossValuation accessor methods

	#region RetentionOption accessor methods
		/// <summary>
		/// RetentionOption is required and single.
		/// </summary>
		public int GetRetentionOptionMinCount()
		{
			return 1;
		}
		
		public int GetRetentionOptionMaxCount()
		{
			return 1;
		}
		
		public int GetRetentionOptionCount()
		{
			return DomChildCount(NodeType.Element, "", "RetentionOption");
		}
		
		public bool HasRetentionOption()
		{
			return HasDomChild(NodeType.Element, "", "RetentionOption");
		}
		
		/// <summary>
		/// Converts the element text through SchemaLong. This class does not restrict which numbers
		/// count as valid options.
		/// </summary>
		public Altova.Types.SchemaLong GetRetentionOptionAt(int index)
		{
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RetentionOption", index)));
		}
		
		public Altova.Types.SchemaLong GetRetentionOption()
		{
			return GetRetentionOptionAt(0);
		}
		
		public void RemoveRetentionOptionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetentionOption", index);
		}

		public void RemoveRetentionOption()
		{
			while (HasRetentionOption())
				RemoveRetentionOptionAt(0);
		}
		
		/// <summary>
		/// Stores the option as SchemaLong.ToString text.
		/// </summary>
		public void AddRetentionOption(Altova.Types.SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "RetentionOption", newValue.ToString());
		}
		
		public void InsertRetentionOptionAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "RetentionOption", index, newValue.ToString());
		}
		
		public void ReplaceRetentionOptionAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "RetentionOption", index, newValue.ToString());
		}
		#endregion // RetentionOption accessor methods

	#region RetentionAmount accessor methods
		/// <summary>
		/// RetentionAmount is required and single.
		/// </summary>
		public int GetRetentionAmountMinCount()
		{
			return 1;
		}
		
		public int GetRetentionAmountMaxCount()
		{
			return 1;
		}
		
		public int GetRetentionAmountCount()
		{
			return DomChildCount(NodeType.Element, "", "RetentionAmount");
		}
		
		public bool HasRetentionAmount()
		{
			return HasDomChild(NodeType.Element, "", "RetentionAmount");
		}
		
		/// <summary>
		/// Returns a new MonetaryValueType over the RetentionAmount element.
		/// </summary>
		public CaltaDor.MonetaryValueType GetRetentionAmountAt(int index)
		{
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "RetentionAmount", index));
		}
		
		public CaltaDor.MonetaryValueType GetRetentionAmount()
		{
			return GetRetentionAmountAt(0);
		}
		
		public void RemoveRetentionAmountAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetentionAmount", index);
		}

		public void RemoveRetentionAmount()
		{
			// Clears every RetentionAmount child by removing index 0 until HasRetentionAmount is
			// false.
			while (HasRetentionAmount())
				RemoveRetentionAmountAt(0);
		}
		
		public void AddRetentionAmount(CaltaDor.MonetaryValueType newValue)
		{
			AppendDomElement("", "RetentionAmount", newValue);
		}
		
		public void InsertRetentionAmountAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "RetentionAmount", index, newValue);
		}
		
		public void ReplaceRetentionAmountAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "RetentionAmount", index, newValue);
		}
		#endregion // RetentionAmount accessor methods

	#region RetentionAmountManual accessor methods
		/// <summary>
		/// RetentionAmountManual is optional and single, unlike RetentionAmount, which is required.
		/// </summary>
		public int GetRetentionAmountManualMinCount()
		{
			return 0;
		}
		
		public int GetRetentionAmountManualMaxCount()
		{
			return 1;
		}
		
		public int GetRetentionAmountManualCount()
		{
			return DomChildCount(NodeType.Element, "", "RetentionAmountManual");
		}
		
		public bool HasRetentionAmountManual()
		{
			return HasDomChild(NodeType.Element, "", "RetentionAmountManual");
		}
		
		/// <summary>
		/// Returns a MonetaryValueType over the RetentionAmountManual element. Test
		/// HasRetentionAmountManual first, since it may be absent.
		/// </summary>
		public CaltaDor.MonetaryValueType GetRetentionAmountManualAt(int index)
		{
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "RetentionAmountManual", index));
		}
		
		public CaltaDor.MonetaryValueType GetRetentionAmountManual()
		{
			return GetRetentionAmountManualAt(0);
		}
		
		public void RemoveRetentionAmountManualAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetentionAmountManual", index);
		}

		public void RemoveRetentionAmountManual()
		{
			while (HasRetentionAmountManual())
				RemoveRetentionAmountManualAt(0);
		}
		
		public void AddRetentionAmountManual(CaltaDor.MonetaryValueType newValue)
		{
			// Appends the wrapper's node as a RetentionAmountManual element.
			AppendDomElement("", "RetentionAmountManual", newValue);
		}
		
		public void InsertRetentionAmountManualAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "RetentionAmountManual", index, newValue);
		}
		
		public void ReplaceRetentionAmountManualAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "RetentionAmountManual", index, newValue);
		}
		#endregion // RetentionAmountManual accessor methods

	#region RetentionAmountRound accessor methods
		/// <summary>
		/// RetentionAmountRound is optional and single.
		/// </summary>
		public int GetRetentionAmountRoundMinCount()
		{
			return 0;
		}
		
		public int GetRetentionAmountRoundMaxCount()
		{
			return 1;
		}
		
		public int GetRetentionAmountRoundCount()
		{
			return DomChildCount(NodeType.Element, "", "RetentionAmountRound");
		}
		
		public bool HasRetentionAmountRound()
		{
			return HasDomChild(NodeType.Element, "", "RetentionAmountRound");
		}
		
		/// <summary>
		/// The one child read through RoundingType rather than MonetaryValueType.
		/// </summary>
		public CaltaDor.RoundingType GetRetentionAmountRoundAt(int index)
		{
			return new CaltaDor.RoundingType(GetDomChildAt(NodeType.Element, "", "RetentionAmountRound", index));
		}
		
		public CaltaDor.RoundingType GetRetentionAmountRound()
		{
			return GetRetentionAmountRoundAt(0);
		}
		
		public void RemoveRetentionAmountRoundAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RetentionAmountRound", index);
		}

		public void RemoveRetentionAmountRound()
		{
			// Removes every RetentionAmountRound child from position 0.
			while (HasRetentionAmountRound())
				RemoveRetentionAmountRoundAt(0);
		}
		
		public void AddRetentionAmountRound(CaltaDor.RoundingType newValue)
		{
			AppendDomElement("", "RetentionAmountRound", newValue);
		}
		
		public void InsertRetentionAmountRoundAt(CaltaDor.RoundingType newValue, int index)
		{
			InsertDomElementAt("", "RetentionAmountRound", index, newValue);
		}
		
		public void ReplaceRetentionAmountRoundAt(CaltaDor.RoundingType newValue, int index)
		{
			ReplaceDomElementAt("", "RetentionAmountRound", index, newValue);
		}
		#endregion // RetentionAmountRound accessor methods

	#region SubTotal accessor methods
		/// <summary>
		/// SubTotal is required and single.
		/// </summary>
		public int GetSubTotalMinCount()
		{
			return 1;
		}
		
		public int GetSubTotalMaxCount()
		{
			return 1;
		}
		
		public int GetSubTotalCount()
		{
			return DomChildCount(NodeType.Element, "", "SubTotal");
		}
		
		public bool HasSubTotal()
		{
			return HasDomChild(NodeType.Element, "", "SubTotal");
		}
		
		/// <summary>
		/// Returns a MonetaryValueType built around the SubTotal element at index.
		/// </summary>
		public CaltaDor.MonetaryValueType GetSubTotalAt(int index)
		{
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "SubTotal", index));
		}
		
		public CaltaDor.MonetaryValueType GetSubTotal()
		{
			return GetSubTotalAt(0);
		}
		
		public void RemoveSubTotalAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "SubTotal", index);
		}

		public void RemoveSubTotal()
		{
			while (HasSubTotal())
				RemoveSubTotalAt(0);
		}
		
		public void AddSubTotal(CaltaDor.MonetaryValueType newValue)
		{
			// Appends the wrapper's node as a SubTotal element.
			AppendDomElement("", "SubTotal", newValue);
		}
		
		public void InsertSubTotalAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "SubTotal", index, newValue);
		}
		
		public void ReplaceSubTotalAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "SubTotal", index, newValue);
		}
		#endregion // SubTotal accessor methods

	#region ThisReimbursement accessor methods
		/// <summary>
		/// ThisReimbursement is optional and single.
		/// </summary>
		public int GetThisReimbursementMinCount()
		{
			return 0;
		}
		
		public int GetThisReimbursementMaxCount()
		{
			return 1;
		}
		
		public int GetThisReimbursementCount()
		{
			return DomChildCount(NodeType.Element, "", "ThisReimbursement");
		}
		
		public bool HasThisReimbursement()
		{
			return HasDomChild(NodeType.Element, "", "ThisReimbursement");
		}
		
		/// <summary>
		/// Returns a MonetaryValueType over the element, the same wrapper that
		/// CumulativeReimbursement uses.
		/// </summary>
		public CaltaDor.MonetaryValueType GetThisReimbursementAt(int index)
		{
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "ThisReimbursement", index));
		}
		
		public CaltaDor.MonetaryValueType GetThisReimbursement()
		{
			return GetThisReimbursementAt(0);
		}
		
		public void RemoveThisReimbursementAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ThisReimbursement", index);
		}

		public void RemoveThisReimbursement()
		{
			// Clears every ThisReimbursement child, and does nothing when there is none.
			while (HasThisReimbursement())
				RemoveThisReimbursementAt(0);
		}
		
		public void AddThisReimbursement(CaltaDor.MonetaryValueType newValue)
		{
			AppendDomElement("", "ThisReimbursement", newValue);
		}
		
		public void InsertThisReimbursementAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "ThisReimbursement", index, newValue);
		}
		
		public void ReplaceThisReimbursementAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "ThisReimbursement", index, newValue);
		}
		#endregion // ThisReimbursement accessor methods

	#region CumulativeReimbursement accessor methods
		/// <summary>
		/// CumulativeReimbursement is optional and single.
		/// </summary>
		public int GetCumulativeReimbursementMinCount()
		{
			return 0;
		}
		
		public int GetCumulativeReimbursementMaxCount()
		{
			return 1;
		}
		
		public int GetCumulativeReimbursementCount()
		{
			return DomChildCount(NodeType.Element, "", "CumulativeReimbursement");
		}
		
		public bool HasCumulativeReimbursement()
		{
			return HasDomChild(NodeType.Element, "", "CumulativeReimbursement");
		}
		
		/// <summary>
		/// Returns a new MonetaryValueType around the CumulativeReimbursement element at index.
		/// </summary>
		public CaltaDor.MonetaryValueType GetCumulativeReimbursementAt(int index)
		{
			return new CaltaDor.MonetaryValueType(GetDomChildAt(NodeType.Element, "", "CumulativeReimbursement", index));
		}
		
		public CaltaDor.MonetaryValueType GetCumulativeReimbursement()
		{
			return GetCumulativeReimbursementAt(0);
		}
		
		public void RemoveCumulativeReimbursementAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "CumulativeReimbursement", index);
		}

		public void RemoveCumulativeReimbursement()
		{
			while (HasCumulativeReimbursement())
				RemoveCumulativeReimbursementAt(0);
		}
		
		public void AddCumulativeReimbursement(CaltaDor.MonetaryValueType newValue)
		{
			// Appends the wrapper's node as a CumulativeReimbursement element.
			AppendDomElement("", "CumulativeReimbursement", newValue);
		}
		
		public void InsertCumulativeReimbursementAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "CumulativeReimbursement", index, newValue);
		}
		
		public void ReplaceCumulativeReimbursementAt(CaltaDor.MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "CumulativeReimbursement", index, newValue);
		}
		#endregion // CumulativeReimbursement accessor methods

	#region ValuationDate accessor methods
		/// <summary>
		/// ValuationDate is required and single.
		/// </summary>
		public int GetValuationDateMinCount()
		{
			return 1;
		}
		
		public int GetValuationDateMaxCount()
		{
			return 1;
		}
		
		public int GetValuationDateCount()
		{
			return DomChildCount(NodeType.Element, "", "ValuationDate");
		}
		
		public bool HasValuationDate()
		{
			return HasDomChild(NodeType.Element, "", "ValuationDate");
		}
		
		/// <summary>
		/// The date is held as SchemaString text, not parsed.
		/// </summary>
		public Altova.Types.SchemaString GetValuationDateAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ValuationDate", index)));
		}
		
		public Altova.Types.SchemaString GetValuationDate()
		{
			return GetValuationDateAt(0);
		}
		
		public void RemoveValuationDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ValuationDate", index);
		}

		public void RemoveValuationDate()
		{
			// Removes all ValuationDate children, which leaves the required element missing until
			// one is added again.
			while (HasValuationDate())
				RemoveValuationDateAt(0);
		}
		
		public void AddValuationDate(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ValuationDate", newValue.ToString());
		}
		
		public void InsertValuationDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ValuationDate", index, newValue.ToString());
		}
		
		public void ReplaceValuationDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ValuationDate", index, newValue.ToString());
		}
		#endregion // ValuationDate accessor methods

	#region FinalDateOfPayment accessor methods
		/// <summary>
		/// FinalDateOfPayment is optional and single.
		/// </summary>
		public int GetFinalDateOfPaymentMinCount()
		{
			return 0;
		}
		
		public int GetFinalDateOfPaymentMaxCount()
		{
			return 1;
		}
		
		public int GetFinalDateOfPaymentCount()
		{
			return DomChildCount(NodeType.Element, "", "FinalDateOfPayment");
		}
		
		public bool HasFinalDateOfPayment()
		{
			return HasDomChild(NodeType.Element, "", "FinalDateOfPayment");
		}
		
		/// <summary>
		/// Returns the element text as SchemaString, with no date parsing.
		/// </summary>
		public Altova.Types.SchemaString GetFinalDateOfPaymentAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index)));
		}
		
		public Altova.Types.SchemaString GetFinalDateOfPayment()
		{
			return GetFinalDateOfPaymentAt(0);
		}
		
		public void RemoveFinalDateOfPaymentAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index);
		}

		public void RemoveFinalDateOfPayment()
		{
			while (HasFinalDateOfPayment())
				RemoveFinalDateOfPaymentAt(0);
		}
		
		public void AddFinalDateOfPayment(Altova.Types.SchemaString newValue)
		{
			// Appends the date as element text from newValue.ToString().
			AppendDomChild(NodeType.Element, "", "FinalDateOfPayment", newValue.ToString());
		}
		
		public void InsertFinalDateOfPaymentAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index, newValue.ToString());
		}
		
		public void ReplaceFinalDateOfPaymentAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "FinalDateOfPayment", index, newValue.ToString());
		}
		#endregion // FinalDateOfPayment accessor methods

	#region PercentPayable accessor methods
		/// <summary>
		/// PercentPayable is optional and single.
		/// </summary>
		public int GetPercentPayableMinCount()
		{
			return 0;
		}
		
		public int GetPercentPayableMaxCount()
		{
			return 1;
		}
		
		public int GetPercentPayableCount()
		{
			return DomChildCount(NodeType.Element, "", "PercentPayable");
		}
		
		public bool HasPercentPayable()
		{
			return HasDomChild(NodeType.Element, "", "PercentPayable");
		}
		
		/// <summary>
		/// The percentage is read as SchemaString text, not as a number, so any arithmetic needs a
		/// conversion by the caller.
		/// </summary>
		public Altova.Types.SchemaString GetPercentPayableAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "PercentPayable", index)));
		}
		
		public Altova.Types.SchemaString GetPercentPayable()
		{
			return GetPercentPayableAt(0);
		}
		
		public void RemovePercentPayableAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PercentPayable", index);
		}

		public void RemovePercentPayable()
		{
			while (HasPercentPayable())
				RemovePercentPayableAt(0);
		}
		
		public void AddPercentPayable(Altova.Types.SchemaString newValue)
		{
			// Stores whatever text SchemaString.ToString produces, so no numeric range is enforced
			// here.
			AppendDomChild(NodeType.Element, "", "PercentPayable", newValue.ToString());
		}
		
		public void InsertPercentPayableAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "PercentPayable", index, newValue.ToString());
		}
		
		public void ReplacePercentPayableAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "PercentPayable", index, newValue.ToString());
		}
		#endregion // PercentPayable accessor methods

	#region UserDefinedClauseNumber accessor methods
		/// <summary>
		/// UserDefinedClauseNumber is optional and single.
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
		
		/// <summary>
		/// Despite the name, the value is handled as SchemaString text, not through SchemaLong.
		/// </summary>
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

		public void RemoveUserDefinedClauseNumber()
		{
			// Clears every UserDefinedClauseNumber child by removing index 0 until none is left.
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
		#endregion // UserDefinedClauseNumber accessor methods

	#region StageReached accessor methods
		/// <summary>
		/// StageReached is optional and single.
		/// </summary>
		public int GetStageReachedMinCount()
		{
			return 0;
		}
		
		public int GetStageReachedMaxCount()
		{
			return 1;
		}
		
		public int GetStageReachedCount()
		{
			return DomChildCount(NodeType.Element, "", "StageReached");
		}
		
		public bool HasStageReached()
		{
			return HasDomChild(NodeType.Element, "", "StageReached");
		}
		
		/// <summary>
		/// Returns the element text as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetStageReachedAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "StageReached", index)));
		}
		
		public Altova.Types.SchemaString GetStageReached()
		{
			return GetStageReachedAt(0);
		}
		
		public void RemoveStageReachedAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "StageReached", index);
		}

		public void RemoveStageReached()
		{
			while (HasStageReached())
				RemoveStageReachedAt(0);
		}
		
		/// <summary>
		/// Appends the text as a new StageReached element.
		/// </summary>
		public void AddStageReached(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "StageReached", newValue.ToString());
		}
		
		public void InsertStageReachedAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "StageReached", index, newValue.ToString());
		}
		
		public void ReplaceStageReachedAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "StageReached", index, newValue.ToString());
		}
		#endregion // StageReached accessor methods

	#region DatePaymentDue accessor methods
		/// <summary>
		/// DatePaymentDue is optional and single.
		/// </summary>
		public int GetDatePaymentDueMinCount()
		{
			return 0;
		}
		
		public int GetDatePaymentDueMaxCount()
		{
			return 1;
		}
		
		public int GetDatePaymentDueCount()
		{
			return DomChildCount(NodeType.Element, "", "DatePaymentDue");
		}
		
		public bool HasDatePaymentDue()
		{
			return HasDomChild(NodeType.Element, "", "DatePaymentDue");
		}
		
		/// <summary>
		/// Another date held as SchemaString text.
		/// </summary>
		public Altova.Types.SchemaString GetDatePaymentDueAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DatePaymentDue", index)));
		}
		
		public Altova.Types.SchemaString GetDatePaymentDue()
		{
			return GetDatePaymentDueAt(0);
		}
		
		public void RemoveDatePaymentDueAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DatePaymentDue", index);
		}

		public void RemoveDatePaymentDue()
		{
			// Removes every DatePaymentDue child from position 0.
			while (HasDatePaymentDue())
				RemoveDatePaymentDueAt(0);
		}
		
		public void AddDatePaymentDue(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "DatePaymentDue", newValue.ToString());
		}
		
		public void InsertDatePaymentDueAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DatePaymentDue", index, newValue.ToString());
		}
		
		public void ReplaceDatePaymentDueAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DatePaymentDue", index, newValue.ToString());
		}
		#endregion // DatePaymentDue accessor methods

	#region AccompanyingDocument accessor methods
		/// <summary>
		/// AccompanyingDocument is optional and single.
		/// </summary>
		public int GetAccompanyingDocumentMinCount()
		{
			return 0;
		}
		
		public int GetAccompanyingDocumentMaxCount()
		{
			return 1;
		}
		
		public int GetAccompanyingDocumentCount()
		{
			return DomChildCount(NodeType.Element, "", "AccompanyingDocument");
		}
		
		public bool HasAccompanyingDocument()
		{
			return HasDomChild(NodeType.Element, "", "AccompanyingDocument");
		}
		
		/// <summary>
		/// The element's content is read as SchemaString text and is not wrapped in a structured
		/// class.
		/// </summary>
		public Altova.Types.SchemaString GetAccompanyingDocumentAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "AccompanyingDocument", index)));
		}
		
		public Altova.Types.SchemaString GetAccompanyingDocument()
		{
			return GetAccompanyingDocumentAt(0);
		}
		
		public void RemoveAccompanyingDocumentAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AccompanyingDocument", index);
		}

		public void RemoveAccompanyingDocument()
		{
			while (HasAccompanyingDocument())
				RemoveAccompanyingDocumentAt(0);
		}
		
		/// <summary>
		/// Appends the text as a new AccompanyingDocument element.
		/// </summary>
		public void AddAccompanyingDocument(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "AccompanyingDocument", newValue.ToString());
		}
		
		public void InsertAccompanyingDocumentAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "AccompanyingDocument", index, newValue.ToString());
		}
		
		public void ReplaceAccompanyingDocumentAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "AccompanyingDocument", index, newValue.ToString());
		}
		#endregion // AccompanyingDocument accessor methods

	#region DueDate accessor methods
		/// <summary>
		/// DueDate is optional and single.
		/// </summary>
		public int GetDueDateMinCount()
		{
			return 0;
		}
		
		public int GetDueDateMaxCount()
		{
			return 1;
		}
		
		public int GetDueDateCount()
		{
			return DomChildCount(NodeType.Element, "", "DueDate");
		}
		
		public bool HasDueDate()
		{
			return HasDomChild(NodeType.Element, "", "DueDate");
		}
		
		/// <summary>
		/// Returns the DueDate element text as a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetDueDateAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DueDate", index)));
		}
		
		public Altova.Types.SchemaString GetDueDate()
		{
			return GetDueDateAt(0);
		}
		
		public void RemoveDueDateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "DueDate", index);
		}

		public void RemoveDueDate()
		{
			// Clears every DueDate child by removing index 0 each pass.
			while (HasDueDate())
				RemoveDueDateAt(0);
		}
		
		public void AddDueDate(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "DueDate", newValue.ToString());
		}
		
		public void InsertDueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "DueDate", index, newValue.ToString());
		}
		
		public void ReplaceDueDateAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "DueDate", index, newValue.ToString());
		}
		#endregion // DueDate accessor methods

	#region FormVersion accessor methods
		/// <summary>
		/// FormVersion is optional and single.
		/// </summary>
		public int GetFormVersionMinCount()
		{
			return 0;
		}
		
		public int GetFormVersionMaxCount()
		{
			return 1;
		}
		
		public int GetFormVersionCount()
		{
			return DomChildCount(NodeType.Element, "", "FormVersion");
		}
		
		public bool HasFormVersion()
		{
			return HasDomChild(NodeType.Element, "", "FormVersion");
		}
		
		/// <summary>
		/// The version is read as SchemaString text, so any comparison between versions is up to
		/// the caller.
		/// </summary>
		public Altova.Types.SchemaString GetFormVersionAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FormVersion", index)));
		}
		
		public Altova.Types.SchemaString GetFormVersion()
		{
			return GetFormVersionAt(0);
		}
		
		public void RemoveFormVersionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "FormVersion", index);
		}

		public void RemoveFormVersion()
		{
			// Removes all FormVersion children, and does nothing when none exist.
			while (HasFormVersion())
				RemoveFormVersionAt(0);
		}
		
		public void AddFormVersion(Altova.Types.SchemaString newValue)
		{
			// Appends the version text as a new FormVersion element.
			AppendDomChild(NodeType.Element, "", "FormVersion", newValue.ToString());
		}
		
		public void InsertFormVersionAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "FormVersion", index, newValue.ToString());
		}
		
		public void ReplaceFormVersionAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "FormVersion", index, newValue.ToString());
		}
		#endregion // FormVersion accessor methods

}
}
