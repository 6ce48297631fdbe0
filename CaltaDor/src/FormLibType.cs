/*
 * Gives typed access to the child elements of one XML element. It declares no fields, so each read
 * and edit goes to the DOM through Altova.Node base calls, keyed by an element name and a fixed
 * namespace argument. Each child kind has the same accessor group: constant minimum and maximum
 * counts, a live count and presence test, an indexed getter and a first-item getter, plus add,
 * insert, replace and remove calls. Getters wrap the found XmlNode in a new typed object on every
 * call. AdjustPrefix walks each child kind in a fixed order, calls InternalAdjustPrefix on every
 * child node, and then recurses through that child's own typed wrapper.
 */
namespace CaltaDor
{
	using System.Xml;
	using Altova.Types;

	// FormLibType
	public class FormLibType : Altova.Node
	{
		#region Constructors
		/// <summary>
		/// Each of the four constructors only passes its argument to the matching Altova.Node
		/// constructor. The class adds no setup of its own, so the base alone decides which node
		/// the wrapper covers.
		/// </summary>
		public FormLibType() : base()
		{
		}
		public FormLibType(XmlDocument doc) : base(doc)
		{
		}
		public FormLibType(XmlNode node) : base(node)
		{
		}
		public FormLibType(Altova.Node node) : base(node)
		{
		}
		#endregion // Constructors

		/// <summary>
		/// Handles child kinds in the order of the blocks below, not in their order within the
		/// document. For each occurrence it adjusts the child node first, then wraps it and calls
		/// the wrapper's AdjustPrefix, so the pass reaches the whole subtree depth-first. With two
		/// InterimCertificate children, that block runs for indices 0 and 1. A kind with no
		/// children gives a count of 0, so its loop body never runs.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// The count is read once before the loop, so the loop relies on the prefix pass
			// neither adding nor removing ClerkOfWorksDirection children while it runs.
			nCount = DomChildCount( NodeType.Element, "", "ClerkOfWorksDirection" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "ClerkOfWorksDirection", i );
				// The child's own node is adjusted before the wrapper below descends into its
				// children, so each parent is handled ahead of its descendants.
				InternalAdjustPrefix(domNode, true);
				// A fresh wrapper is built only to reach the child type's own AdjustPrefix and is
				// not kept after the call.
				ClerkOfWorksDirectionType tmp = new ClerkOfWorksDirectionType( domNode );
				tmp.AdjustPrefix();
			}

			// A child kind added to this class needs a block like this one as well as an accessor
			// group; without the block, its subtree is skipped by this pass.
			nCount = DomChildCount( NodeType.Element, "", "ArchitectsInstruction" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "ArchitectsInstruction", i );
				InternalAdjustPrefix(domNode, true);
				ArchitectsInstructionType tmp = new ArchitectsInstructionType( domNode );
				tmp.AdjustPrefix();
			}

			// InterimCertificate children use the same count, adjust, wrap and recurse steps, with
			// their count taken fresh for this block.
			nCount = DomChildCount( NodeType.Element, "", "InterimCertificate" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "InterimCertificate", i );
				InternalAdjustPrefix(domNode, true);
				InterimCertificateType tmp = new InterimCertificateType( domNode );
				tmp.AdjustPrefix();
			}

			// Each block passes its own element name to both DomChildCount and GetDomChildAt. A
			// mismatch between the two would make the loop read the wrong set of children.
			nCount = DomChildCount( NodeType.Element, "", "StatementOfReimbursement" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "StatementOfReimbursement", i );
				InternalAdjustPrefix(domNode, true);
				StatementOfReimbursementType tmp = new StatementOfReimbursementType( domNode );
				tmp.AdjustPrefix();
			}

			// StatementOfRetention nodes are visited only after every StatementOfReimbursement
			// subtree is finished, because the blocks run one after another.
			nCount = DomChildCount( NodeType.Element, "", "StatementOfRetention" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "StatementOfRetention", i );
				InternalAdjustPrefix(domNode, true);
				StatementOfRetentionType tmp = new StatementOfRetentionType( domNode );
				tmp.AdjustPrefix();
			}

			// The wrapper type in each block must match the element name, because the recursive
			// call uses that type's AdjustPrefix to reach the child's own children.
			nCount = DomChildCount( NodeType.Element, "", "NotificationToNSC" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "NotificationToNSC", i );
				InternalAdjustPrefix(domNode, true);
				NotificationToNSCType tmp = new NotificationToNSCType( domNode );
				tmp.AdjustPrefix();
			}

			// Same pattern. Index i counts only FailureToProvideProofOfPaymentToNSC elements, not
			// every child of this node.
			nCount = DomChildCount( NodeType.Element, "", "FailureToProvideProofOfPaymentToNSC" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "FailureToProvideProofOfPaymentToNSC", i );
				InternalAdjustPrefix(domNode, true);
				FailureToProvideProofOfPaymentToNSCType tmp = new FailureToProvideProofOfPaymentToNSCType( domNode );
				tmp.AdjustPrefix();
			}

			// FailureToCompleteNSCWorks children are adjusted here before the revision blocks that
			// follow.
			nCount = DomChildCount( NodeType.Element, "", "FailureToCompleteNSCWorks" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "FailureToCompleteNSCWorks", i );
				InternalAdjustPrefix(domNode, true);
				FailureToCompleteNSCWorksType tmp = new FailureToCompleteNSCWorksType( domNode );
				tmp.AdjustPrefix();
			}

			// RevisionToCompletionDateSection and RevisionToCompletionDate are separate element
			// names, each with its own block, so neither is counted in the other's loop.
			nCount = DomChildCount( NodeType.Element, "", "RevisionToCompletionDateSection" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "RevisionToCompletionDateSection", i );
				InternalAdjustPrefix(domNode, true);
				RevisionToCompletionDateSectionType tmp = new RevisionToCompletionDateSectionType( domNode );
				tmp.AdjustPrefix();
			}

			// Same count, adjust, wrap and recurse steps for PracticalCompletionNSCWorks.
			nCount = DomChildCount( NodeType.Element, "", "PracticalCompletionNSCWorks" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "PracticalCompletionNSCWorks", i );
				InternalAdjustPrefix(domNode, true);
				PracticalCompletionNSCWorksType tmp = new PracticalCompletionNSCWorksType( domNode );
				tmp.AdjustPrefix();
			}

			// PartialPossessionByEmployer children are handled the same way. The true flag is
			// passed to InternalAdjustPrefix for every child kind in this method.
			nCount = DomChildCount( NodeType.Element, "", "PartialPossessionByEmployer" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "PartialPossessionByEmployer", i );
				InternalAdjustPrefix(domNode, true);
				PartialPossessionByEmployerType tmp = new PartialPossessionByEmployerType( domNode );
				tmp.AdjustPrefix();
			}

			// This block covers only elements named exactly RevisionToCompletionDate. The section
			// variant was handled earlier.
			nCount = DomChildCount( NodeType.Element, "", "RevisionToCompletionDate" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "RevisionToCompletionDate", i );
				InternalAdjustPrefix(domNode, true);
				RevisionToCompletionDateType tmp = new RevisionToCompletionDateType( domNode );
				tmp.AdjustPrefix();
			}

			// Same pattern for CertificateOfNonCompletion, processed before the practical
			// completion certificate.
			nCount = DomChildCount( NodeType.Element, "", "CertificateOfNonCompletion" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "CertificateOfNonCompletion", i );
				InternalAdjustPrefix(domNode, true);
				CertificateOfNonCompletionType tmp = new CertificateOfNonCompletionType( domNode );
				tmp.AdjustPrefix();
			}

			// CertificateOfPracticalCompletion children are adjusted and then recursed into
			// through their own wrapper.
			nCount = DomChildCount( NodeType.Element, "", "CertificateOfPracticalCompletion" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "CertificateOfPracticalCompletion", i );
				InternalAdjustPrefix(domNode, true);
				CertificateOfPracticalCompletionType tmp = new CertificateOfPracticalCompletionType( domNode );
				tmp.AdjustPrefix();
			}

			// Same steps for the making-good-defects certificate kind.
			nCount = DomChildCount( NodeType.Element, "", "CertificateOfCompletionOfMakingGoodDefects" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "CertificateOfCompletionOfMakingGoodDefects", i );
				InternalAdjustPrefix(domNode, true);
				CertificateOfCompletionOfMakingGoodDefectsType tmp = new CertificateOfCompletionOfMakingGoodDefectsType( domNode );
				tmp.AdjustPrefix();
			}

			// FinalCertificate comes second to last in the visiting order fixed by this method.
			nCount = DomChildCount( NodeType.Element, "", "FinalCertificate" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "FinalCertificate", i );
				InternalAdjustPrefix(domNode, true);
				FinalCertificateType tmp = new FinalCertificateType( domNode );
				tmp.AdjustPrefix();
			}

			// The last block. After it returns, every child kind listed in this class has had its
			// prefix adjusted.
			nCount = DomChildCount( NodeType.Element, "", "CancellationNonCompletion" );
			for ( int i = 0; i < nCount; i++ )
			{
				XmlNode domNode = GetDomChildAt( NodeType.Element, "", "CancellationNonCompletion", i );
				InternalAdjustPrefix(domNode, true);
				CancellationNonCompletionType tmp = new CancellationNonCompletionType( domNode );
				tmp.AdjustPrefix();
			}

		}
		// ClerkOfWorksDirection accessor methods
		public int GetClerkOfWorksDirectionMinCount()
		{
			// The minimum is a constant 0 and is not checked anywhere in this class, so removing
			// every ClerkOfWorksDirection child is allowed.
			return 0;
		}
		
		/// <summary>
		/// Reports a fixed maximum of 1. The add and insert methods below do not read it, so a
		/// caller that must stay within it compares the live count against this value before
		/// adding.
		/// </summary>
		public int GetClerkOfWorksDirectionMaxCount()
		{
			return 1;
		}
		
		/// <summary>
		/// Counts live DOM children on each call instead of caching, so the value reflects adds and
		/// removes made just before.
		/// </summary>
		public int GetClerkOfWorksDirectionCount()
		{
			return DomChildCount( NodeType.Element, "", "ClerkOfWorksDirection" );
		}
		
		/// <summary>
		/// Serves as the loop test in RemoveClerkOfWorksDirection. Callers should also check it
		/// before GetClerkOfWorksDirection, because this class does not handle a missing child.
		/// </summary>
		public bool HasClerkOfWorksDirection()
		{
			return HasDomChild( NodeType.Element, "", "ClerkOfWorksDirection" );
		}
		
		/// <summary>
		/// Each call builds a new wrapper around the node found at the index. The index counts only
		/// ClerkOfWorksDirection elements, and the base decides what happens for an index at or
		/// past the count.
		/// </summary>
		public ClerkOfWorksDirectionType GetClerkOfWorksDirectionAt(int index)
		{
			return new ClerkOfWorksDirectionType(GetDomChildAt( NodeType.Element, "", "ClerkOfWorksDirection", index ));
		}
		
		/// <summary>
		/// Shorthand for index 0, matching the maximum of one occurrence. With no child present,
		/// its result is whatever GetClerkOfWorksDirectionAt(0) gives.
		/// </summary>
		public ClerkOfWorksDirectionType GetClerkOfWorksDirection()
		{
			return GetClerkOfWorksDirectionAt(0);
		}
		
		/// <summary>
		/// Removes by position through the base. The remove-all loop below relies on the later
		/// matches moving down one place after each removal.
		/// </summary>
		public void RemoveClerkOfWorksDirectionAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "ClerkOfWorksDirection", index );
		}
		
		/// <summary>
		/// Removes index 0 until none remain, so it works for any count. With three children it
		/// removes three times, and the fourth Has check ends the loop.
		/// </summary>
		public void RemoveClerkOfWorksDirection()
		{
			while ( HasClerkOfWorksDirection() )
				RemoveClerkOfWorksDirectionAt(0);
		}
		
		/// <summary>
		/// Hands the wrapper to AppendDomElement under this element name. No presence or maximum
		/// check is made first.
		/// </summary>
		public void AddClerkOfWorksDirection(CaltaDor.ClerkOfWorksDirectionType newValue)
		{
			AppendDomElement("", "ClerkOfWorksDirection", newValue);
		}
		/// <summary>
		/// The value comes first in this signature, but the index is passed before the value to
		/// InsertDomElementAt.
		/// </summary>
		public void InsertClerkOfWorksDirectionAt(ClerkOfWorksDirectionType newValue, int index)
		{
			InsertDomElementAt("", "ClerkOfWorksDirection", index, newValue);
		}
		/// <summary>
		/// Uses the same value-then-index order as the insert method, so swapping arguments at a
		/// call site will not compile silently only when the types differ.
		/// </summary>
		public void ReplaceClerkOfWorksDirectionAt(ClerkOfWorksDirectionType newValue, int index)
		{
			ReplaceDomElementAt("", "ClerkOfWorksDirection", index, newValue);
		}
		// ArchitectsInstruction accessor methods
		public int GetArchitectsInstructionMinCount()
		{
			// As with every kind here, the minimum is a constant and nothing in the class enforces
			// it.
			return 0;
		}
		
		public int GetArchitectsInstructionMaxCount()
		{
			return 1;
		}
		
		public int GetArchitectsInstructionCount()
		{
			// The element name passed here must match the one used by the Has, At and Remove calls
			// of this group, or they will disagree about which children exist.
			return DomChildCount( NodeType.Element, "", "ArchitectsInstruction" );
		}
		
		public bool HasArchitectsInstruction()
		{
			return HasDomChild( NodeType.Element, "", "ArchitectsInstruction" );
		}
		
		public ArchitectsInstructionType GetArchitectsInstructionAt(int index)
		{
			// Each returned wrapper is new, so comparing two results by reference does not show
			// whether they cover the same node.
			return new ArchitectsInstructionType(GetDomChildAt( NodeType.Element, "", "ArchitectsInstruction", index ));
		}
		
		public ArchitectsInstructionType GetArchitectsInstruction()
		{
			return GetArchitectsInstructionAt(0);
		}
		
		public void RemoveArchitectsInstructionAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "ArchitectsInstruction", index );
		}
		
		public void RemoveArchitectsInstruction()
		{
			// With one ArchitectsInstruction present, the loop removes it on the first pass and
			// the next Has check ends the loop.
			while ( HasArchitectsInstruction() )
				RemoveArchitectsInstructionAt(0);
		}
		
		public void AddArchitectsInstruction(CaltaDor.ArchitectsInstructionType newValue)
		{
			AppendDomElement("", "ArchitectsInstruction", newValue);
		}
		public void InsertArchitectsInstructionAt(ArchitectsInstructionType newValue, int index)
		{
			InsertDomElementAt("", "ArchitectsInstruction", index, newValue);
		}
		public void ReplaceArchitectsInstructionAt(ArchitectsInstructionType newValue, int index)
		{
			ReplaceDomElementAt("", "ArchitectsInstruction", index, newValue);
		}
		// InterimCertificate accessor methods
		public int GetInterimCertificateMinCount()
		{
			return 0;
		}
		
		public int GetInterimCertificateMaxCount()
		{
			return 1;
		}
		
		public int GetInterimCertificateCount()
		{
			// Called again after an add, it shows the new total. With one child present, appending
			// another gives 2, which is above the reported maximum of 1.
			return DomChildCount( NodeType.Element, "", "InterimCertificate" );
		}
		
		public bool HasInterimCertificate()
		{
			return HasDomChild( NodeType.Element, "", "InterimCertificate" );
		}
		
		public InterimCertificateType GetInterimCertificateAt(int index)
		{
			return new InterimCertificateType(GetDomChildAt( NodeType.Element, "", "InterimCertificate", index ));
		}
		
		public InterimCertificateType GetInterimCertificate()
		{
			// Returns the first InterimCertificate. Use HasInterimCertificate first when the child
			// may be absent.
			return GetInterimCertificateAt(0);
		}
		
		public void RemoveInterimCertificateAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "InterimCertificate", index );
		}
		
		public void RemoveInterimCertificate()
		{
			while ( HasInterimCertificate() )
				RemoveInterimCertificateAt(0);
		}
		
		public void AddInterimCertificate(CaltaDor.InterimCertificateType newValue)
		{
			// Appends without checking the maximum, so a caller that keeps the schema limit checks
			// HasInterimCertificate before calling.
			AppendDomElement("", "InterimCertificate", newValue);
		}
		public void InsertInterimCertificateAt(InterimCertificateType newValue, int index)
		{
			InsertDomElementAt("", "InterimCertificate", index, newValue);
		}
		public void ReplaceInterimCertificateAt(InterimCertificateType newValue, int index)
		{
			ReplaceDomElementAt("", "InterimCertificate", index, newValue);
		}
		// StatementOfReimbursement accessor methods
		public int GetStatementOfReimbursementMinCount()
		{
			return 0;
		}
		
		public int GetStatementOfReimbursementMaxCount()
		{
			// A constant, kept in step by hand with the other accessors of this group. Nothing
			// derives it from the document.
			return 1;
		}
		
		public int GetStatementOfReimbursementCount()
		{
			return DomChildCount( NodeType.Element, "", "StatementOfReimbursement" );
		}
		
		public bool HasStatementOfReimbursement()
		{
			return HasDomChild( NodeType.Element, "", "StatementOfReimbursement" );
		}
		
		public StatementOfReimbursementType GetStatementOfReimbursementAt(int index)
		{
			return new StatementOfReimbursementType(GetDomChildAt( NodeType.Element, "", "StatementOfReimbursement", index ));
		}
		
		public StatementOfReimbursementType GetStatementOfReimbursement()
		{
			return GetStatementOfReimbursementAt(0);
		}
		
		public void RemoveStatementOfReimbursementAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "StatementOfReimbursement", index );
		}
		
		public void RemoveStatementOfReimbursement()
		{
			// Always removes at index 0, so no index goes stale as the children shift.
			while ( HasStatementOfReimbursement() )
				RemoveStatementOfReimbursementAt(0);
		}
		
		public void AddStatementOfReimbursement(CaltaDor.StatementOfReimbursementType newValue)
		{
			AppendDomElement("", "StatementOfReimbursement", newValue);
		}
		public void InsertStatementOfReimbursementAt(StatementOfReimbursementType newValue, int index)
		{
			InsertDomElementAt("", "StatementOfReimbursement", index, newValue);
		}
		public void ReplaceStatementOfReimbursementAt(StatementOfReimbursementType newValue, int index)
		{
			// Replaces only the occurrence at the given index; the other StatementOfReimbursement
			// children stay in place.
			ReplaceDomElementAt("", "StatementOfReimbursement", index, newValue);
		}
		// StatementOfRetention accessor methods
		public int GetStatementOfRetentionMinCount()
		{
			return 0;
		}
		
		public int GetStatementOfRetentionMaxCount()
		{
			return 1;
		}
		
		public int GetStatementOfRetentionCount()
		{
			return DomChildCount( NodeType.Element, "", "StatementOfRetention" );
		}
		
		public bool HasStatementOfRetention()
		{
			// Presence is checked by element name on each call, with no value cached between
			// calls.
			return HasDomChild( NodeType.Element, "", "StatementOfRetention" );
		}
		
		public StatementOfRetentionType GetStatementOfRetentionAt(int index)
		{
			return new StatementOfRetentionType(GetDomChildAt( NodeType.Element, "", "StatementOfRetention", index ));
		}
		
		public StatementOfRetentionType GetStatementOfRetention()
		{
			return GetStatementOfRetentionAt(0);
		}
		
		public void RemoveStatementOfRetentionAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "StatementOfRetention", index );
		}
		
		public void RemoveStatementOfRetention()
		{
			// Clears every StatementOfRetention child, using the same Has and RemoveAt(0) loop as
			// the other groups.
			while ( HasStatementOfRetention() )
				RemoveStatementOfRetentionAt(0);
		}
		
		public void AddStatementOfRetention(CaltaDor.StatementOfRetentionType newValue)
		{
			AppendDomElement("", "StatementOfRetention", newValue);
		}
		public void InsertStatementOfRetentionAt(StatementOfRetentionType newValue, int index)
		{
			// Inserts at the given position among StatementOfRetention elements. The base decides
			// how an index at or past the count is treated.
			InsertDomElementAt("", "StatementOfRetention", index, newValue);
		}
		public void ReplaceStatementOfRetentionAt(StatementOfRetentionType newValue, int index)
		{
			ReplaceDomElementAt("", "StatementOfRetention", index, newValue);
		}
		// NotificationToNSC accessor methods
		public int GetNotificationToNSCMinCount()
		{
			return 0;
		}
		
		public int GetNotificationToNSCMaxCount()
		{
			return 1;
		}
		
		public int GetNotificationToNSCCount()
		{
			return DomChildCount( NodeType.Element, "", "NotificationToNSC" );
		}
		
		public bool HasNotificationToNSC()
		{
			return HasDomChild( NodeType.Element, "", "NotificationToNSC" );
		}
		
		public NotificationToNSCType GetNotificationToNSCAt(int index)
		{
			// Builds a NotificationToNSCType over the indexed child. Edits made through that
			// wrapper are made to that child node.
			return new NotificationToNSCType(GetDomChildAt( NodeType.Element, "", "NotificationToNSC", index ));
		}
		
		public NotificationToNSCType GetNotificationToNSC()
		{
			return GetNotificationToNSCAt(0);
		}
		
		public void RemoveNotificationToNSCAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "NotificationToNSC", index );
		}
		
		public void RemoveNotificationToNSC()
		{
			// The loop ends when HasNotificationToNSC turns false, so it relies on each
			// RemoveNotificationToNSCAt(0) call taking one child away.
			while ( HasNotificationToNSC() )
				RemoveNotificationToNSCAt(0);
		}
		
		public void AddNotificationToNSC(CaltaDor.NotificationToNSCType newValue)
		{
			AppendDomElement("", "NotificationToNSC", newValue);
		}
		public void InsertNotificationToNSCAt(NotificationToNSCType newValue, int index)
		{
			InsertDomElementAt("", "NotificationToNSC", index, newValue);
		}
		public void ReplaceNotificationToNSCAt(NotificationToNSCType newValue, int index)
		{
			ReplaceDomElementAt("", "NotificationToNSC", index, newValue);
		}
		// FailureToProvideProofOfPaymentToNSC accessor methods
		public int GetFailureToProvideProofOfPaymentToNSCMinCount()
		{
			return 0;
		}
		
		public int GetFailureToProvideProofOfPaymentToNSCMaxCount()
		{
			return 1;
		}
		
		public int GetFailureToProvideProofOfPaymentToNSCCount()
		{
			return DomChildCount( NodeType.Element, "", "FailureToProvideProofOfPaymentToNSC" );
		}
		
		public bool HasFailureToProvideProofOfPaymentToNSC()
		{
			return HasDomChild( NodeType.Element, "", "FailureToProvideProofOfPaymentToNSC" );
		}
		
		public FailureToProvideProofOfPaymentToNSCType GetFailureToProvideProofOfPaymentToNSCAt(int index)
		{
			// The index counts only FailureToProvideProofOfPaymentToNSC elements, so 0 means the
			// first such element even when other child kinds come before it.
			return new FailureToProvideProofOfPaymentToNSCType(GetDomChildAt( NodeType.Element, "", "FailureToProvideProofOfPaymentToNSC", index ));
		}
		
		public FailureToProvideProofOfPaymentToNSCType GetFailureToProvideProofOfPaymentToNSC()
		{
			return GetFailureToProvideProofOfPaymentToNSCAt(0);
		}
		
		public void RemoveFailureToProvideProofOfPaymentToNSCAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "FailureToProvideProofOfPaymentToNSC", index );
		}
		
		public void RemoveFailureToProvideProofOfPaymentToNSC()
		{
			while ( HasFailureToProvideProofOfPaymentToNSC() )
				RemoveFailureToProvideProofOfPaymentToNSCAt(0);
		}
		
		public void AddFailureToProvideProofOfPaymentToNSC(CaltaDor.FailureToProvideProofOfPaymentToNSCType newValue)
		{
			// Adds the element through the base. The new child is not visited by AdjustPrefix
			// until that method is called again.
			AppendDomElement("", "FailureToProvideProofOfPaymentToNSC", newValue);
		}
		public void InsertFailureToProvideProofOfPaymentToNSCAt(FailureToProvideProofOfPaymentToNSCType newValue, int index)
		{
			InsertDomElementAt("", "FailureToProvideProofOfPaymentToNSC", index, newValue);
		}
		public void ReplaceFailureToProvideProofOfPaymentToNSCAt(FailureToProvideProofOfPaymentToNSCType newValue, int index)
		{
			ReplaceDomElementAt("", "FailureToProvideProofOfPaymentToNSC", index, newValue);
		}
		// FailureToCompleteNSCWorks accessor methods
		public int GetFailureToCompleteNSCWorksMinCount()
		{
			return 0;
		}
		
		public int GetFailureToCompleteNSCWorksMaxCount()
		{
			return 1;
		}
		
		public int GetFailureToCompleteNSCWorksCount()
		{
			return DomChildCount( NodeType.Element, "", "FailureToCompleteNSCWorks" );
		}
		
		public bool HasFailureToCompleteNSCWorks()
		{
			return HasDomChild( NodeType.Element, "", "FailureToCompleteNSCWorks" );
		}
		
		public FailureToCompleteNSCWorksType GetFailureToCompleteNSCWorksAt(int index)
		{
			// Returns a new FailureToCompleteNSCWorksType wrapper on each call over the child at
			// that index.
			return new FailureToCompleteNSCWorksType(GetDomChildAt( NodeType.Element, "", "FailureToCompleteNSCWorks", index ));
		}
		
		public FailureToCompleteNSCWorksType GetFailureToCompleteNSCWorks()
		{
			return GetFailureToCompleteNSCWorksAt(0);
		}
		
		public void RemoveFailureToCompleteNSCWorksAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "FailureToCompleteNSCWorks", index );
		}
		
		public void RemoveFailureToCompleteNSCWorks()
		{
			// Same remove-all loop; with zero children the Has check fails at once and nothing is
			// removed.
			while ( HasFailureToCompleteNSCWorks() )
				RemoveFailureToCompleteNSCWorksAt(0);
		}
		
		public void AddFailureToCompleteNSCWorks(CaltaDor.FailureToCompleteNSCWorksType newValue)
		{
			AppendDomElement("", "FailureToCompleteNSCWorks", newValue);
		}
		public void InsertFailureToCompleteNSCWorksAt(FailureToCompleteNSCWorksType newValue, int index)
		{
			InsertDomElementAt("", "FailureToCompleteNSCWorks", index, newValue);
		}
		public void ReplaceFailureToCompleteNSCWorksAt(FailureToCompleteNSCWorksType newValue, int index)
		{
			ReplaceDomElementAt("", "FailureToCompleteNSCWorks", index, newValue);
		}
		// RevisionToCompletionDateSection accessor methods
		public int GetRevisionToCompletionDateSectionMinCount()
		{
			return 0;
		}
		
		public int GetRevisionToCompletionDateSectionMaxCount()
		{
			return 1;
		}
		
		public int GetRevisionToCompletionDateSectionCount()
		{
			// Counts only elements named RevisionToCompletionDateSection. RevisionToCompletionDate
			// children are counted separately by their own group.
			return DomChildCount( NodeType.Element, "", "RevisionToCompletionDateSection" );
		}
		
		public bool HasRevisionToCompletionDateSection()
		{
			return HasDomChild( NodeType.Element, "", "RevisionToCompletionDateSection" );
		}
		
		public RevisionToCompletionDateSectionType GetRevisionToCompletionDateSectionAt(int index)
		{
			return new RevisionToCompletionDateSectionType(GetDomChildAt( NodeType.Element, "", "RevisionToCompletionDateSection", index ));
		}
		
		public RevisionToCompletionDateSectionType GetRevisionToCompletionDateSection()
		{
			return GetRevisionToCompletionDateSectionAt(0);
		}
		
		public void RemoveRevisionToCompletionDateSectionAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "RevisionToCompletionDateSection", index );
		}
		
		public void RemoveRevisionToCompletionDateSection()
		{
			while ( HasRevisionToCompletionDateSection() )
				RemoveRevisionToCompletionDateSectionAt(0);
		}
		
		public void AddRevisionToCompletionDateSection(CaltaDor.RevisionToCompletionDateSectionType newValue)
		{
			// Appends a section element. Its prefix is fixed only when AdjustPrefix later reaches
			// it.
			AppendDomElement("", "RevisionToCompletionDateSection", newValue);
		}
		public void InsertRevisionToCompletionDateSectionAt(RevisionToCompletionDateSectionType newValue, int index)
		{
			InsertDomElementAt("", "RevisionToCompletionDateSection", index, newValue);
		}
		public void ReplaceRevisionToCompletionDateSectionAt(RevisionToCompletionDateSectionType newValue, int index)
		{
			ReplaceDomElementAt("", "RevisionToCompletionDateSection", index, newValue);
		}
		// PracticalCompletionNSCWorks accessor methods
		public int GetPracticalCompletionNSCWorksMinCount()
		{
			return 0;
		}
		
		public int GetPracticalCompletionNSCWorksMaxCount()
		{
			return 1;
		}
		
		public int GetPracticalCompletionNSCWorksCount()
		{
			return DomChildCount( NodeType.Element, "", "PracticalCompletionNSCWorks" );
		}
		
		public bool HasPracticalCompletionNSCWorks()
		{
			return HasDomChild( NodeType.Element, "", "PracticalCompletionNSCWorks" );
		}
		
		public PracticalCompletionNSCWorksType GetPracticalCompletionNSCWorksAt(int index)
		{
			// Wraps the indexed PracticalCompletionNSCWorks child in a new typed object; the
			// wrapper is not cached.
			return new PracticalCompletionNSCWorksType(GetDomChildAt( NodeType.Element, "", "PracticalCompletionNSCWorks", index ));
		}
		
		public PracticalCompletionNSCWorksType GetPracticalCompletionNSCWorks()
		{
			return GetPracticalCompletionNSCWorksAt(0);
		}
		
		public void RemovePracticalCompletionNSCWorksAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "PracticalCompletionNSCWorks", index );
		}
		
		public void RemovePracticalCompletionNSCWorks()
		{
			while ( HasPracticalCompletionNSCWorks() )
				RemovePracticalCompletionNSCWorksAt(0);
		}
		
		public void AddPracticalCompletionNSCWorks(CaltaDor.PracticalCompletionNSCWorksType newValue)
		{
			AppendDomElement("", "PracticalCompletionNSCWorks", newValue);
		}
		public void InsertPracticalCompletionNSCWorksAt(PracticalCompletionNSCWorksType newValue, int index)
		{
			InsertDomElementAt("", "PracticalCompletionNSCWorks", index, newValue);
		}
		public void ReplacePracticalCompletionNSCWorksAt(PracticalCompletionNSCWorksType newValue, int index)
		{
			// Uses the same argument order as the other replace methods: value first, then index.
			ReplaceDomElementAt("", "PracticalCompletionNSCWorks", index, newValue);
		}
		// PartialPossessionByEmployer accessor methods
		public int GetPartialPossessionByEmployerMinCount()
		{
			return 0;
		}
		
		public int GetPartialPossessionByEmployerMaxCount()
		{
			return 1;
		}
		
		public int GetPartialPossessionByEmployerCount()
		{
			// A live count; with the maximum of 1 kept, it is 0 or 1.
			return DomChildCount( NodeType.Element, "", "PartialPossessionByEmployer" );
		}
		
		public bool HasPartialPossessionByEmployer()
		{
			return HasDomChild( NodeType.Element, "", "PartialPossessionByEmployer" );
		}
		
		public PartialPossessionByEmployerType GetPartialPossessionByEmployerAt(int index)
		{
			return new PartialPossessionByEmployerType(GetDomChildAt( NodeType.Element, "", "PartialPossessionByEmployer", index ));
		}
		
		public PartialPossessionByEmployerType GetPartialPossessionByEmployer()
		{
			return GetPartialPossessionByEmployerAt(0);
		}
		
		public void RemovePartialPossessionByEmployerAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "PartialPossessionByEmployer", index );
		}
		
		public void RemovePartialPossessionByEmployer()
		{
			// Removes all PartialPossessionByEmployer children by always taking index 0.
			while ( HasPartialPossessionByEmployer() )
				RemovePartialPossessionByEmployerAt(0);
		}
		
		public void AddPartialPossessionByEmployer(CaltaDor.PartialPossessionByEmployerType newValue)
		{
			AppendDomElement("", "PartialPossessionByEmployer", newValue);
		}
		public void InsertPartialPossessionByEmployerAt(PartialPossessionByEmployerType newValue, int index)
		{
			InsertDomElementAt("", "PartialPossessionByEmployer", index, newValue);
		}
		public void ReplacePartialPossessionByEmployerAt(PartialPossessionByEmployerType newValue, int index)
		{
			ReplaceDomElementAt("", "PartialPossessionByEmployer", index, newValue);
		}
		// RevisionToCompletionDate accessor methods
		public int GetRevisionToCompletionDateMinCount()
		{
			return 0;
		}
		
		public int GetRevisionToCompletionDateMaxCount()
		{
			return 1;
		}
		
		public int GetRevisionToCompletionDateCount()
		{
			// Counts RevisionToCompletionDate elements only. The similarly named section elements
			// do not affect this value.
			return DomChildCount( NodeType.Element, "", "RevisionToCompletionDate" );
		}
		
		public bool HasRevisionToCompletionDate()
		{
			return HasDomChild( NodeType.Element, "", "RevisionToCompletionDate" );
		}
		
		public RevisionToCompletionDateType GetRevisionToCompletionDateAt(int index)
		{
			return new RevisionToCompletionDateType(GetDomChildAt( NodeType.Element, "", "RevisionToCompletionDate", index ));
		}
		
		public RevisionToCompletionDateType GetRevisionToCompletionDate()
		{
			// The first occurrence, or the base's result for index 0 when none exists.
			return GetRevisionToCompletionDateAt(0);
		}
		
		public void RemoveRevisionToCompletionDateAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "RevisionToCompletionDate", index );
		}
		
		public void RemoveRevisionToCompletionDate()
		{
			while ( HasRevisionToCompletionDate() )
				RemoveRevisionToCompletionDateAt(0);
		}
		
		public void AddRevisionToCompletionDate(CaltaDor.RevisionToCompletionDateType newValue)
		{
			AppendDomElement("", "RevisionToCompletionDate", newValue);
		}
		public void InsertRevisionToCompletionDateAt(RevisionToCompletionDateType newValue, int index)
		{
			InsertDomElementAt("", "RevisionToCompletionDate", index, newValue);
		}
		public void ReplaceRevisionToCompletionDateAt(RevisionToCompletionDateType newValue, int index)
		{
			ReplaceDomElementAt("", "RevisionToCompletionDate", index, newValue);
		}
		// CertificateOfNonCompletion accessor methods
		public int GetCertificateOfNonCompletionMinCount()
		{
			return 0;
		}
		
		public int GetCertificateOfNonCompletionMaxCount()
		{
			return 1;
		}
		
		public int GetCertificateOfNonCompletionCount()
		{
			// Counts CertificateOfNonCompletion children directly from the DOM on each call.
			return DomChildCount( NodeType.Element, "", "CertificateOfNonCompletion" );
		}
		
		public bool HasCertificateOfNonCompletion()
		{
			return HasDomChild( NodeType.Element, "", "CertificateOfNonCompletion" );
		}
		
		public CertificateOfNonCompletionType GetCertificateOfNonCompletionAt(int index)
		{
			return new CertificateOfNonCompletionType(GetDomChildAt( NodeType.Element, "", "CertificateOfNonCompletion", index ));
		}
		
		public CertificateOfNonCompletionType GetCertificateOfNonCompletion()
		{
			return GetCertificateOfNonCompletionAt(0);
		}
		
		public void RemoveCertificateOfNonCompletionAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "CertificateOfNonCompletion", index );
		}
		
		public void RemoveCertificateOfNonCompletion()
		{
			while ( HasCertificateOfNonCompletion() )
				RemoveCertificateOfNonCompletionAt(0);
		}
		
		public void AddCertificateOfNonCompletion(CaltaDor.CertificateOfNonCompletionType newValue)
		{
			// Appends without consulting the maximum reported above.
			AppendDomElement("", "CertificateOfNonCompletion", newValue);
		}
		public void InsertCertificateOfNonCompletionAt(CertificateOfNonCompletionType newValue, int index)
		{
			InsertDomElementAt("", "CertificateOfNonCompletion", index, newValue);
		}
		public void ReplaceCertificateOfNonCompletionAt(CertificateOfNonCompletionType newValue, int index)
		{
			ReplaceDomElementAt("", "CertificateOfNonCompletion", index, newValue);
		}
		// CertificateOfPracticalCompletion accessor methods
		public int GetCertificateOfPracticalCompletionMinCount()
		{
			return 0;
		}
		
		public int GetCertificateOfPracticalCompletionMaxCount()
		{
			return 1;
		}
		
		public int GetCertificateOfPracticalCompletionCount()
		{
			return DomChildCount( NodeType.Element, "", "CertificateOfPracticalCompletion" );
		}
		
		public bool HasCertificateOfPracticalCompletion()
		{
			return HasDomChild( NodeType.Element, "", "CertificateOfPracticalCompletion" );
		}
		
		public CertificateOfPracticalCompletionType GetCertificateOfPracticalCompletionAt(int index)
		{
			// Each call wraps the indexed CertificateOfPracticalCompletion child in a new object.
			return new CertificateOfPracticalCompletionType(GetDomChildAt( NodeType.Element, "", "CertificateOfPracticalCompletion", index ));
		}
		
		public CertificateOfPracticalCompletionType GetCertificateOfPracticalCompletion()
		{
			return GetCertificateOfPracticalCompletionAt(0);
		}
		
		public void RemoveCertificateOfPracticalCompletionAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "CertificateOfPracticalCompletion", index );
		}
		
		public void RemoveCertificateOfPracticalCompletion()
		{
			// Same loop as the other remove-all methods: it repeats while a child is present,
			// always removing index 0.
			while ( HasCertificateOfPracticalCompletion() )
				RemoveCertificateOfPracticalCompletionAt(0);
		}
		
		public void AddCertificateOfPracticalCompletion(CaltaDor.CertificateOfPracticalCompletionType newValue)
		{
			AppendDomElement("", "CertificateOfPracticalCompletion", newValue);
		}
		public void InsertCertificateOfPracticalCompletionAt(CertificateOfPracticalCompletionType newValue, int index)
		{
			InsertDomElementAt("", "CertificateOfPracticalCompletion", index, newValue);
		}
		public void ReplaceCertificateOfPracticalCompletionAt(CertificateOfPracticalCompletionType newValue, int index)
		{
			ReplaceDomElementAt("", "CertificateOfPracticalCompletion", index, newValue);
		}
		// CertificateOfCompletionOfMakingGoodDefects accessor methods
		public int GetCertificateOfCompletionOfMakingGoodDefectsMinCount()
		{
			return 0;
		}
		
		public int GetCertificateOfCompletionOfMakingGoodDefectsMaxCount()
		{
			return 1;
		}
		
		public int GetCertificateOfCompletionOfMakingGoodDefectsCount()
		{
			return DomChildCount( NodeType.Element, "", "CertificateOfCompletionOfMakingGoodDefects" );
		}
		
		public bool HasCertificateOfCompletionOfMakingGoodDefects()
		{
			return HasDomChild( NodeType.Element, "", "CertificateOfCompletionOfMakingGoodDefects" );
		}
		
		public CertificateOfCompletionOfMakingGoodDefectsType GetCertificateOfCompletionOfMakingGoodDefectsAt(int index)
		{
			// The index refers to CertificateOfCompletionOfMakingGoodDefects elements only.
			return new CertificateOfCompletionOfMakingGoodDefectsType(GetDomChildAt( NodeType.Element, "", "CertificateOfCompletionOfMakingGoodDefects", index ));
		}
		
		public CertificateOfCompletionOfMakingGoodDefectsType GetCertificateOfCompletionOfMakingGoodDefects()
		{
			return GetCertificateOfCompletionOfMakingGoodDefectsAt(0);
		}
		
		public void RemoveCertificateOfCompletionOfMakingGoodDefectsAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "CertificateOfCompletionOfMakingGoodDefects", index );
		}
		
		public void RemoveCertificateOfCompletionOfMakingGoodDefects()
		{
			while ( HasCertificateOfCompletionOfMakingGoodDefects() )
				RemoveCertificateOfCompletionOfMakingGoodDefectsAt(0);
		}
		
		public void AddCertificateOfCompletionOfMakingGoodDefects(CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType newValue)
		{
			AppendDomElement("", "CertificateOfCompletionOfMakingGoodDefects", newValue);
		}
		public void InsertCertificateOfCompletionOfMakingGoodDefectsAt(CertificateOfCompletionOfMakingGoodDefectsType newValue, int index)
		{
			InsertDomElementAt("", "CertificateOfCompletionOfMakingGoodDefects", index, newValue);
		}
		public void ReplaceCertificateOfCompletionOfMakingGoodDefectsAt(CertificateOfCompletionOfMakingGoodDefectsType newValue, int index)
		{
			// Replaces the occurrence at the index through the base; the count stays the same.
			ReplaceDomElementAt("", "CertificateOfCompletionOfMakingGoodDefects", index, newValue);
		}
		// FinalCertificate accessor methods
		public int GetFinalCertificateMinCount()
		{
			return 0;
		}
		
		public int GetFinalCertificateMaxCount()
		{
			return 1;
		}
		
		public int GetFinalCertificateCount()
		{
			return DomChildCount( NodeType.Element, "", "FinalCertificate" );
		}
		
		public bool HasFinalCertificate()
		{
			// Checks FinalCertificate presence by name on each call.
			return HasDomChild( NodeType.Element, "", "FinalCertificate" );
		}
		
		public FinalCertificateType GetFinalCertificateAt(int index)
		{
			return new FinalCertificateType(GetDomChildAt( NodeType.Element, "", "FinalCertificate", index ));
		}
		
		public FinalCertificateType GetFinalCertificate()
		{
			return GetFinalCertificateAt(0);
		}
		
		public void RemoveFinalCertificateAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "FinalCertificate", index );
		}
		
		public void RemoveFinalCertificate()
		{
			// Removes every FinalCertificate child, whatever its count.
			while ( HasFinalCertificate() )
				RemoveFinalCertificateAt(0);
		}
		
		public void AddFinalCertificate(CaltaDor.FinalCertificateType newValue)
		{
			AppendDomElement("", "FinalCertificate", newValue);
		}
		public void InsertFinalCertificateAt(FinalCertificateType newValue, int index)
		{
			InsertDomElementAt("", "FinalCertificate", index, newValue);
		}
		public void ReplaceFinalCertificateAt(FinalCertificateType newValue, int index)
		{
			ReplaceDomElementAt("", "FinalCertificate", index, newValue);
		}
		// CancellationNonCompletion accessor methods
		public int GetCancellationNonCompletionMinCount()
		{
			return 0;
		}
		
		public int GetCancellationNonCompletionMaxCount()
		{
			return 1;
		}
		
		public int GetCancellationNonCompletionCount()
		{
			// Counts the last child kind of this class. Like the others, it is read live from the
			// DOM.
			return DomChildCount( NodeType.Element, "", "CancellationNonCompletion" );
		}
		
		public bool HasCancellationNonCompletion()
		{
			return HasDomChild( NodeType.Element, "", "CancellationNonCompletion" );
		}
		
		public CancellationNonCompletionType GetCancellationNonCompletionAt(int index)
		{
			return new CancellationNonCompletionType(GetDomChildAt( NodeType.Element, "", "CancellationNonCompletion", index ));
		}
		
		public CancellationNonCompletionType GetCancellationNonCompletion()
		{
			return GetCancellationNonCompletionAt(0);
		}
		
		public void RemoveCancellationNonCompletionAt(int index)
		{
			RemoveDomChildAt( NodeType.Element, "", "CancellationNonCompletion", index );
		}
		
		public void RemoveCancellationNonCompletion()
		{
			// Empties the CancellationNonCompletion children with the same index-0 loop as every
			// other group.
			while ( HasCancellationNonCompletion() )
				RemoveCancellationNonCompletionAt(0);
		}
		
		public void AddCancellationNonCompletion(CaltaDor.CancellationNonCompletionType newValue)
		{
			AppendDomElement("", "CancellationNonCompletion", newValue);
		}
		public void InsertCancellationNonCompletionAt(CancellationNonCompletionType newValue, int index)
		{
			// Value-then-index order, matching the other insert methods in this class.
			InsertDomElementAt("", "CancellationNonCompletion", index, newValue);
		}
		public void ReplaceCancellationNonCompletionAt(CancellationNonCompletionType newValue, int index)
		{
			ReplaceDomElementAt("", "CancellationNonCompletion", index, newValue);
		}
	} // end of FormLibType
}
