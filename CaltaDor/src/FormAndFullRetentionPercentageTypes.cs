/*
 * Wraps parts of an XML document as typed objects. FormType sits over one DOM node and exposes its
 * named children, one attribute and sixteen elements, through a uniform set of count, read,
 * remove, append, insert and replace methods that call the Altova.Node base helpers with an empty
 * namespace. Simple children are read by parsing node text into SchemaString, SchemaLong or
 * SchemaBoolean and written back through ToString; structured children are handed out as new
 * wrapper objects. AdjustPrefix walks every named child and recurses into those wrappers. Two
 * small value types check a string when constructed, and only the percentage type imposes a range.
 */
namespace CaltaDor
{
    using System.Xml;

    /// <summary>
    /// String value type whose constructor runs Validate; Validate holds no checks, so any string
    /// passes and construction never fails here.
    /// </summary>
    public class FormOfContractType : Altova.Types.SchemaString
    {
        public FormOfContractType(string newValue) : base(newValue)
        {
            // Validation runs once, at construction, so every instance has passed whatever
            // Validate contains at that moment.
            Validate();
        }

        /// <summary>
        /// Holds no checks and never throws; a rule added here would make the constructor throw for
        /// each value that fails it.
        /// </summary>
        public void Validate()
        {
        }
    }

    /// <summary>
    /// Typed view over one XML element; it declares no fields of its own, so every count, read and
    /// write goes through the Altova.Node base helpers and reaches the underlying DOM directly
    /// rather than a copy held in this object.
    /// </summary>
    public class FormType : Altova.Node
    {

        /// <summary>
        /// Constructors only forward to the base; which DOM node is wrapped, and how a
        /// parameterless instance gets one, is decided by Altova.Node.
        /// </summary>
        public FormType() : base()
        {
        }

        public FormType(XmlDocument doc) : base(doc)
        {
        }

        public FormType(XmlNode node) : base(node)
        {
        }

        public FormType(Altova.Node node) : base(node)
        {
        }
        

        /// <summary>
        /// Visits children in a fixed order: the IsConvertedForm attribute first, then each element
        /// name in turn. Children with their own wrapper type (Form, IssuedBy, IssuedTo, Employer,
        /// Contractor, Works) are wrapped and their own AdjustPrefix is called, so the walk
        /// recurses down the tree. A child name added to FormType needs its own block here, or it
        /// is skipped by this walk.
        /// </summary>
        public override void AdjustPrefix()
        {
            int nCount;

            // Each block counts matches for one name and then reaches them by position; a name
            // with zero matches runs no loop. The loops neither add nor remove children, so the
            // count stays valid for the whole loop.
            nCount = DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", i);
                // The false flag is passed only for this attribute; every element block below
                // passes true.
                InternalAdjustPrefix(DOMNode, false);
            }
            nCount = DomChildCount(NodeType.Element, "", "Form");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "Form", i);
                InternalAdjustPrefix(DOMNode, true);
                // Form children are wrapped as FormDescriptor, so the content nested inside each
                // Form is adjusted as well, not just the Form element itself.
                FormDescriptor tmpForm = new FormDescriptor(DOMNode);
                tmpForm.AdjustPrefix();
            }
            nCount = DomChildCount(NodeType.Element, "", "IssueDate");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "IssueDate", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "SeqNumber");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "SeqNumber", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "IssuedBy");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedBy", i);
                InternalAdjustPrefix(DOMNode, true);
                // IssuedBy, Employer, Contractor and Works all use the ContactType shape, so their
                // blocks wrap and recurse in the same way.
                ContactType tmpIssuedBy = new ContactType(DOMNode);
                tmpIssuedBy.AdjustPrefix();
            }
            nCount = DomChildCount(NodeType.Element, "", "IssuedTo");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedTo", i);
                InternalAdjustPrefix(DOMNode, true);
                // IssuedTo may repeat, and the loop wraps and adjusts every occurrence, not only
                // the first.
                IssuedToType tmpIssuedTo = new IssuedToType(DOMNode);
                tmpIssuedTo.AdjustPrefix();
            }
            nCount = DomChildCount(NodeType.Element, "", "Employer");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "Employer", i);
                InternalAdjustPrefix(DOMNode, true);
                ContactType tmpEmployer = new ContactType(DOMNode);
                tmpEmployer.AdjustPrefix();
            }
            nCount = DomChildCount(NodeType.Element, "", "Contractor");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "Contractor", i);
                InternalAdjustPrefix(DOMNode, true);
                ContactType tmpContractor = new ContactType(DOMNode);
                tmpContractor.AdjustPrefix();
            }
            nCount = DomChildCount(NodeType.Element, "", "Works");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "Works", i);
                InternalAdjustPrefix(DOMNode, true);
                ContactType tmpWorks = new ContactType(DOMNode);
                tmpWorks.AdjustPrefix();
            }
            nCount = DomChildCount(NodeType.Element, "", "ContractDated");
            for ( int i = 0; i < nCount; i++ )
            {
                // Text-only children such as this one get only the prefix step, since they have no
                // wrapper type to recurse into.
                var DOMNode = GetDomChildAt(NodeType.Element, "", "ContractDated", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "ContractReference");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "ContractReference", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "DateCreated");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "DateCreated", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "DraftNumber");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "DraftNumber", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "IsIssued");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "IsIssued", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "IssueReason");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "IssueReason", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", i);
                InternalAdjustPrefix(DOMNode, true);
            }
            nCount = DomChildCount(NodeType.Element, "", "IssuedFormLogoID");
            for ( int i = 0; i < nCount; i++ )
            {
                var DOMNode = GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", i);
                InternalAdjustPrefix(DOMNode, true);
            }

        }

        /// <summary>
        /// Min and max counts are constants for the declared occurrence; IsConvertedForm must
        /// appear exactly once. The Add and Insert methods do not consult these values, so callers
        /// that must keep the bound check the count themselves.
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
        /// Counts attributes with this name on the wrapped node; for a well-formed document this is
        /// 0 or 1.
        /// </summary>
        public int GetIsConvertedFormCount()
        {
            return DomChildCount(NodeType.Attribute, "", "IsConvertedForm");
        }

        /// <summary>
        /// True when at least one IsConvertedForm attribute is present; this is the check to make
        /// before reading on a partial document.
        /// </summary>
        public bool HasIsConvertedForm()
        {
            return HasDomChild(NodeType.Attribute, "", "IsConvertedForm");
        }

        /// <summary>
        /// Reads the attribute text and parses it into SchemaBoolean on every call; nothing is
        /// cached, so a later Replace is seen by the next read.
        /// </summary>
        public Altova.Types.SchemaBoolean GetIsConvertedFormAt(int index)
        {
            return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index)));
        }

        /// <summary>
        /// Reads position 0, the only position the declared bounds allow.
        /// </summary>
        public Altova.Types.SchemaBoolean GetIsConvertedForm()
        {
            return GetIsConvertedFormAt(0);
        }

        public void RemoveIsConvertedFormAt(int index)
        {
            RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index);
        }

        public void RemoveIsConvertedForm()
        {
            // Removes position 0 repeatedly until none is left, because each removal shifts later
            // matches down; starting from two matches, position 0 is removed twice and the loop
            // ends.
            while (HasIsConvertedForm())
                RemoveIsConvertedFormAt(0);
        }

        public void AddIsConvertedForm(Altova.Types.SchemaBoolean newValue)
        {
            // The value is serialised with ToString and stored as attribute text; reading it back
            // parses that text again.
            AppendDomChild(NodeType.Attribute, "", "IsConvertedForm", newValue.ToString());
        }

        public void InsertIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
        {
            InsertDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
        }

        public void ReplaceIsConvertedFormAt(Altova.Types.SchemaBoolean newValue, int index)
        {
            // Overwrites the value at the given position with the serialised text; the position is
            // the same one GetIsConvertedFormAt reads.
            ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedForm", index, newValue.ToString());
        }

        /// <summary>
        /// Form is required exactly once.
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

        public FormDescriptor GetFormAt(int index)
        {
            // Builds a new FormDescriptor over the matching child node on each call rather than
            // returning a stored object, so two calls give two wrappers.
            return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index));
        }

        public FormDescriptor GetForm()
        {
            return GetFormAt(0);
        }

        public void RemoveFormAt(int index)
        {
            RemoveDomChildAt(NodeType.Element, "", "Form", index);
        }

        public void RemoveForm()
        {
            while (HasForm())
                RemoveFormAt(0);
        }

        public void AddForm(FormDescriptor newValue)
        {
            // Structured values go through AppendDomElement with the wrapper itself, unlike simple
            // values, which are passed as text through AppendDomChild.
            AppendDomElement("", "Form", newValue);
        }

        public void InsertFormAt(FormDescriptor newValue, int index)
        {
            InsertDomElementAt("", "Form", index, newValue);
        }

        public void ReplaceFormAt(FormDescriptor newValue, int index)
        {
            ReplaceDomElementAt("", "Form", index, newValue);
        }

        /// <summary>
        /// IssueDate is optional (0 to 1), so GetIssueDate is meaningful only after HasIssueDate
        /// returns true.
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

        public Altova.Types.SchemaString GetIssueDateAt(int index)
        {
            // The date is kept as SchemaString, so its text comes back as written, with no date
            // parsing or format check here.
            return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
        }

        public Altova.Types.SchemaString GetIssueDate()
        {
            return GetIssueDateAt(0);
        }

        public void RemoveIssueDateAt(int index)
        {
            RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
        }

        public void RemoveIssueDate()
        {
            while (HasIssueDate())
                RemoveIssueDateAt(0);
        }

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

        /// <summary>
        /// SeqNumber is optional and holds a long value.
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

        public Altova.Types.SchemaLong GetSeqNumberAt(int index)
        {
            // Parses the element text as SchemaLong; how text that is not a number is handled is
            // left to that type.
            return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "SeqNumber", index)));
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

        public void AddSeqNumber(Altova.Types.SchemaLong newValue)
        {
            // The SchemaLong's ToString output becomes the element's text, and GetSeqNumberAt
            // parses it back.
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

        /// <summary>
        /// IssuedBy is optional; when present it is a structured ContactType child.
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

        public ContactType GetIssuedByAt(int index)
        {
            // Returns a fresh ContactType wrapper over the matching IssuedBy node on each call.
            return new ContactType(GetDomChildAt(NodeType.Element, "", "IssuedBy", index));
        }

        public ContactType GetIssuedBy()
        {
            return GetIssuedByAt(0);
        }

        public void RemoveIssuedByAt(int index)
        {
            RemoveDomChildAt(NodeType.Element, "", "IssuedBy", index);
        }

        public void RemoveIssuedBy()
        {
            while (HasIssuedBy())
                RemoveIssuedByAt(0);
        }

        public void AddIssuedBy(ContactType newValue)
        {
            // Appends the wrapper's element as a new IssuedBy child; with one already present this
            // gives two, beyond GetIssuedByMaxCount.
            AppendDomElement("", "IssuedBy", newValue);
        }

        public void InsertIssuedByAt(ContactType newValue, int index)
        {
            InsertDomElementAt("", "IssuedBy", index, newValue);
        }

        public void ReplaceIssuedByAt(ContactType newValue, int index)
        {
            ReplaceDomElementAt("", "IssuedBy", index, newValue);
        }

        public int GetIssuedToMinCount()
        {
            return 0;
        }

        /// <summary>
        /// IssuedTo is the only repeating child: int.MaxValue marks no upper limit, so callers walk
        /// positions 0 to GetIssuedToCount() - 1 instead of using GetIssuedTo, which returns only
        /// the first.
        /// </summary>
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

        public IssuedToType GetIssuedToAt(int index)
        {
            // Positions count IssuedTo children only, in the order the base helpers find them.
            return new IssuedToType(GetDomChildAt(NodeType.Element, "", "IssuedTo", index));
        }

        public IssuedToType GetIssuedTo()
        {
            return GetIssuedToAt(0);
        }

        public void RemoveIssuedToAt(int index)
        {
            RemoveDomChildAt(NodeType.Element, "", "IssuedTo", index);
        }

        public void RemoveIssuedTo()
        {
            // Clears every IssuedTo entry; with three present, position 0 is removed three times.
            while (HasIssuedTo())
                RemoveIssuedToAt(0);
        }

        public void AddIssuedTo(IssuedToType newValue)
        {
            AppendDomElement("", "IssuedTo", newValue);
        }

        public void InsertIssuedToAt(IssuedToType newValue, int index)
        {
            InsertDomElementAt("", "IssuedTo", index, newValue);
        }

        public void ReplaceIssuedToAt(IssuedToType newValue, int index)
        {
            ReplaceDomElementAt("", "IssuedTo", index, newValue);
        }

        /// <summary>
        /// Employer is optional and uses the same ContactType shape as IssuedBy.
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

        public void RemoveEmployer()
        {
            while (HasEmployer())
                RemoveEmployerAt(0);
        }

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

        /// <summary>
        /// Contractor is optional and also a ContactType child.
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

        /// <summary>
        /// Works is required exactly once and uses the same ContactType wrapper as the party
        /// children.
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

        public ContactType GetWorksAt(int index)
        {
            // Wraps the Works node as ContactType on each call, matching the wrapper AdjustPrefix
            // uses for it.
            return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
        }

        public ContactType GetWorks()
        {
            return GetWorksAt(0);
        }

        public void RemoveWorksAt(int index)
        {
            RemoveDomChildAt(NodeType.Element, "", "Works", index);
        }

        public void RemoveWorks()
        {
            while (HasWorks())
                RemoveWorksAt(0);
        }

        public void AddWorks(ContactType newValue)
        {
            AppendDomElement("", "Works", newValue);
        }

        public void InsertWorksAt(ContactType newValue, int index)
        {
            InsertDomElementAt("", "Works", index, newValue);
        }

        public void ReplaceWorksAt(ContactType newValue, int index)
        {
            ReplaceDomElementAt("", "Works", index, newValue);
        }

        /// <summary>
        /// ContractDated is required exactly once and stored as plain text.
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

        public Altova.Types.SchemaString GetContractDatedAt(int index)
        {
            // The date text is returned as SchemaString, with no date parsing.
            return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractDated", index)));
        }

        public Altova.Types.SchemaString GetContractDated()
        {
            return GetContractDatedAt(0);
        }

        public void RemoveContractDatedAt(int index)
        {
            RemoveDomChildAt(NodeType.Element, "", "ContractDated", index);
        }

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

        /// <summary>
        /// ContractReference is required exactly once.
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

        public Altova.Types.SchemaString GetContractReferenceAt(int index)
        {
            return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContractReference", index)));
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

        /// <summary>
        /// DateCreated is required exactly once and, like the other date fields, kept as a string.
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

        public Altova.Types.SchemaString GetDateCreatedAt(int index)
        {
            return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DateCreated", index)));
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

        /// <summary>
        /// DraftNumber is optional and holds a long value.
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

        public Altova.Types.SchemaLong GetDraftNumberAt(int index)
        {
            // Parsed as SchemaLong from the element text on each call.
            return new Altova.Types.SchemaLong(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "DraftNumber", index)));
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

        /// <summary>
        /// IsIssued is a required boolean element, unlike IsConvertedForm, which is stored as an
        /// attribute.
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

        public Altova.Types.SchemaBoolean GetIsIssuedAt(int index)
        {
            // Parses the element text as SchemaBoolean on each call.
            return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsIssued", index)));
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

        public void AddIsIssued(Altova.Types.SchemaBoolean newValue)
        {
            // The boolean's ToString output becomes the element text that GetIsIssuedAt later
            // parses.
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

        /// <summary>
        /// IssueReason is required exactly once.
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

        public Altova.Types.SchemaString GetIssueReasonAt(int index)
        {
            return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueReason", index)));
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

        /// <summary>
        /// IsRIBACrestHidden is an optional boolean element; check HasIsRIBACrestHidden before
        /// reading it.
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

        public Altova.Types.SchemaBoolean GetIsRIBACrestHiddenAt(int index)
        {
            return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", index)));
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

        /// <summary>
        /// IssuedFormLogoID is optional and kept as text.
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

        public Altova.Types.SchemaString GetIssuedFormLogoIDAt(int index)
        {
            // Returns the element text as SchemaString, without any further parsing.
            return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuedFormLogoID", index)));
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
    }

    /// <summary>
    /// Decimal value confined to the half-open range from 0 up to but not including 100.
    /// </summary>
    public class FullRetentionPercentageType : Altova.Types.SchemaDecimal
    {
        public FullRetentionPercentageType(string newValue) : base(newValue)
        {
            // The range check runs in the constructor, so text outside the range makes
            // construction throw and no instance is created for it.
            Validate();
        }

        public void Validate()
        {
            // A negative CompareTo result means the value is below the lower bound: -0.5 against 0
            // throws, while 0 compares equal and passes.
            if (CompareTo(GetMinInclusive()) < 0)
                throw new System.Exception("Out of range");
            // Using >= excludes the bound itself: 99.99 passes, while 100 and 150 throw the same
            // "Out of range" exception as the lower check.
            if (CompareTo(GetMaxExclusive()) >= 0)
                throw new System.Exception("Out of range");
        }

        /// <summary>
        /// Builds a new SchemaDecimal on each call; the bound is fixed text and does not depend on
        /// the instance.
        /// </summary>
        public Altova.Types.SchemaDecimal GetMinInclusive()
        {
            return new Altova.Types.SchemaDecimal("0");
        }

        public Altova.Types.SchemaDecimal GetMaxExclusive()
        {
            // Exclusive upper bound: Validate tests it with >= 0, so exactly 100 is rejected.
            return new Altova.Types.SchemaDecimal("100");
        }
    }
}
