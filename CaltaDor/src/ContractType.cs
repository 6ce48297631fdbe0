using System;
using System.Xml;

namespace CaltaDor
{
/// <summary>
/// Typed wrapper over one contract element: attributes carry job flags, revision, currency and
/// recallable form; child elements carry contacts, conditions, form, outturn, sections, team and
/// the three form libraries. Every accessor works on the wrapped DOM node, so edits change the
/// underlying XmlDocument directly.
/// </summary>
public class ContractType : Altova.Node
{
	#region Constructors
	public ContractType() : base()  {}
	public ContractType(XmlDocument doc) : base(doc) {}
	public ContractType(XmlNode node) : base(node) {}
	public ContractType(Altova.Node node) : base(node) {}
	#region InternalAdjustPrefix
	/// <summary>
	/// Walks every known attribute and child element and normalises its namespace prefix.
	/// Attributes pass false and get no recursion; elements pass true and are then wrapped in their
	/// own type so their children are adjusted too. A name not listed here is left untouched, so
	/// any new attribute or element must be added both here and in its accessor region.
	/// </summary>
	public override void AdjustPrefix()
	{
		// Reused for each name in turn; each count is read just before its loop, so it reflects
		// the node as it stands after the previous name was handled.
		int count;
		count = DomChildCount(NodeType.Attribute, "", "Reference");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Reference", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "GUID");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "GUID", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "LastEdited");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "LastEdited", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "IsJobInProgress");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsJobInProgress", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "IsDemoJob");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsDemoJob", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "IsConvertedJob");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsConvertedJob", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "IsArchivedJob");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsArchivedJob", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "IsRecallable");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsRecallable", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "RecallableFormRef");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "RecallableFormRef", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "RecallableFormName");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "RecallableFormName", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "Currency");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Currency", i), false);
		}
		count = DomChildCount(NodeType.Attribute, "", "ContractRevision");
		for (int i = 0; i < count; i++)
		{
			InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ContractRevision", i), false);
		}
		count = DomChildCount(NodeType.Element, "", "Issuer");
		for (int i = 0; i < count; i++)
		{
			// The wrapper is built over the same node after its own prefix is fixed, so the nested
			// pass starts from the adjusted element.
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Issuer", i);
			InternalAdjustPrefix(domNode, true);
			new ContactType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "AllocatedStaff");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "AllocatedStaff", i);
			InternalAdjustPrefix(domNode, true);
			new ContactType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "Works");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Works", i);
			InternalAdjustPrefix(domNode, true);
			new ContactType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "ContractConditions");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractConditions", i);
			InternalAdjustPrefix(domNode, true);
			new ContractConditionsType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "ContractForm");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractForm", i);
			InternalAdjustPrefix(domNode, true);
			new ContractFormType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "OutTurn");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "OutTurn", i);
			InternalAdjustPrefix(domNode, true);
			new OutTurnType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "NominatedSubContract");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "NominatedSubContract", i);
			InternalAdjustPrefix(domNode, true);
			new NSCType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "ContractSection");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractSection", i);
			InternalAdjustPrefix(domNode, true);
			new ContractSectionType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "JobTeam");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "JobTeam", i);
			InternalAdjustPrefix(domNode, true);
			new JobTeamType(domNode).AdjustPrefix();
		}
		// The three form libraries share FormLibType, so one nested pass handles each of them in
		// the same way.
		count = DomChildCount(NodeType.Element, "", "IssuedForms");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IssuedForms", i);
			InternalAdjustPrefix(domNode, true);
			new FormLibType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "DraftForms");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "DraftForms", i);
			InternalAdjustPrefix(domNode, true);
			new FormLibType(domNode).AdjustPrefix();
		}
		count = DomChildCount(NodeType.Element, "", "JobInProgressForms");
		for (int i = 0; i < count; i++)
		{
			XmlNode domNode = GetDomChildAt(NodeType.Element, "", "JobInProgressForms", i);
			InternalAdjustPrefix(domNode, true);
			new FormLibType(domNode).AdjustPrefix();
		}
	}
	#endregion // InternalAdjustPrefix
	#endregion // Constructors

	#region Reference accessor methods
	// Gets minimum number of "Reference" DOM child nodes
	public int GetReferenceMinCount()
	{
		// Zero means the attribute may be absent; GetReference on such a node asks for index 0 of
		// nothing, so call HasReference first.
		return 0;
	}
	
	// Gets maximum number of "Reference" DOM child nodes
	public int GetReferenceMaxCount()
	{
		// A maximum of 1 is advisory: AddReference does not check it, so callers must not add a
		// second one.
		return 1;
	}
	
	// Gets count of "Reference" DOM child nodes
	public int GetReferenceCount()
	{
		return DomChildCount(NodeType.Attribute, "", "Reference");
	}
	
	// Checks existence of "Reference" DOM child nodes
	public bool HasReference()
	{
		return HasDomChild(NodeType.Attribute, "", "Reference");
	}
	
	// Gets "Reference" DOM child node at specified index
	public Altova.Types.SchemaString GetReferenceAt(int index)
	{
		// The raw attribute text is wrapped without validation here; what a malformed value does
		// is left to SchemaString.
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Reference", index)));
	}
	
	// Gets "Reference" DOM child node at index 0
	public new Altova.Types.SchemaString GetReference()
	{
		// Declared with new, so this hides any GetReference on Altova.Node rather than overriding
		// it; a call through a base reference will not reach this method.
		return	GetReferenceAt(0);
	}
	
	// Removes "Reference" DOM child node at specified index
	public void RemoveReferenceAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "Reference", index);
	}
	
	// Removes all "Reference" DOM child nodes
	public void RemoveReference()
	{
		// Always removes index 0 and re-checks, because each removal shifts the remaining nodes
		// down; stepping an index upward would skip every second node.
		while (HasReference())
			RemoveReferenceAt(0);
	}

	// Adds "Reference" DOM child node
	public void AddReference(Altova.Types.SchemaString newValue)
	{
		// Appends without checking the count, so calling it when a Reference already exists breaks
		// the maximum of one.
		AppendDomChild(NodeType.Attribute, "", "Reference", newValue.ToString());
	}

	// Inserts "Reference" DOM child node
	public void InsertReferenceAt(Altova.Types.SchemaString newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "Reference", index, newValue.ToString());
	}
	
	// Replaces "Reference" DOM child node
	public void ReplaceReferenceAt(Altova.Types.SchemaString newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "Reference", index, newValue.ToString());
	}
	#endregion // Reference accessor methods

	#region GUID accessor methods
	// Gets minimum number of "GUID" DOM child nodes
	public int GetGUIDMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "GUID" DOM child nodes
	public int GetGUIDMaxCount()
	{
		return 1;
	}
	
	// Gets count of "GUID" DOM child nodes
	public int GetGUIDCount()
	{
		return DomChildCount(NodeType.Attribute, "", "GUID");
	}
	
	// Checks existence of "GUID" DOM child nodes
	public bool HasGUID()
	{
		return HasDomChild(NodeType.Attribute, "", "GUID");
	}
	
	// Gets "GUID" DOM child node at specified index
	public Altova.Types.SchemaString GetGUIDAt(int index)
	{
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "GUID", index)));
	}
	
	// Gets "GUID" DOM child node at index 0
	public new Altova.Types.SchemaString GetGUID()
	{
		return	GetGUIDAt(0);
	}
	
	// Removes "GUID" DOM child node at specified index
	public void RemoveGUIDAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "GUID", index);
	}
	
	// Removes all "GUID" DOM child nodes
	public void RemoveGUID()
	{
		while (HasGUID())
			RemoveGUIDAt(0);
	}

	// Adds "GUID" DOM child node
	public void AddGUID(Altova.Types.SchemaString newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "GUID", newValue.ToString());
	}

	// Inserts "GUID" DOM child node
	public void InsertGUIDAt(Altova.Types.SchemaString newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "GUID", index, newValue.ToString());
	}
	
	// Replaces "GUID" DOM child node
	public void ReplaceGUIDAt(Altova.Types.SchemaString newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "GUID", index, newValue.ToString());
	}
	#endregion // GUID accessor methods

	#region LastEdited accessor methods
	// Gets minimum number of "LastEdited" DOM child nodes
	public int GetLastEditedMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "LastEdited" DOM child nodes
	public int GetLastEditedMaxCount()
	{
		return 1;
	}
	
	// Gets count of "LastEdited" DOM child nodes
	public int GetLastEditedCount()
	{
		return DomChildCount(NodeType.Attribute, "", "LastEdited");
	}
	
	// Checks existence of "LastEdited" DOM child nodes
	public bool HasLastEdited()
	{
		return HasDomChild(NodeType.Attribute, "", "LastEdited");
	}
	
	// Gets "LastEdited" DOM child node at specified index
	public Altova.Types.SchemaDateTime GetLastEditedAt(int index)
	{
		// LastEdited is parsed as an XML Schema dateTime, so the stored text must be in that
		// format for the value to read back.
		return new Altova.Types.SchemaDateTime(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "LastEdited", index)));
	}
	
	// Gets "LastEdited" DOM child node at index 0
	public new Altova.Types.SchemaDateTime GetLastEdited()
	{
		return	GetLastEditedAt(0);
	}
	
	// Removes "LastEdited" DOM child node at specified index
	public void RemoveLastEditedAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "LastEdited", index);
	}
	
	// Removes all "LastEdited" DOM child nodes
	public void RemoveLastEdited()
	{
		while (HasLastEdited())
			RemoveLastEditedAt(0);
	}

	// Adds "LastEdited" DOM child node
	public void AddLastEdited(Altova.Types.SchemaDateTime newValue)
	{
		// ToString on the SchemaDateTime gives the text written to the attribute, so a round trip
		// depends on that format staying parseable.
		AppendDomChild(NodeType.Attribute, "", "LastEdited", newValue.ToString());
	}

	// Inserts "LastEdited" DOM child node
	public void InsertLastEditedAt(Altova.Types.SchemaDateTime newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "LastEdited", index, newValue.ToString());
	}
	
	// Replaces "LastEdited" DOM child node
	public void ReplaceLastEditedAt(Altova.Types.SchemaDateTime newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "LastEdited", index, newValue.ToString());
	}
	#endregion // LastEdited accessor methods

	#region IsJobInProgress accessor methods
	// Gets minimum number of "IsJobInProgress" DOM child nodes
	public int GetIsJobInProgressMinCount()
	{
		// Minimum of 1: the job flags IsJobInProgress, IsDemoJob and IsConvertedJob are required,
		// so removing one leaves a record below its minimum count.
		return 1;
	}
	
	// Gets maximum number of "IsJobInProgress" DOM child nodes
	public int GetIsJobInProgressMaxCount()
	{
		return 1;
	}
	
	// Gets count of "IsJobInProgress" DOM child nodes
	public int GetIsJobInProgressCount()
	{
		return DomChildCount(NodeType.Attribute, "", "IsJobInProgress");
	}
	
	// Checks existence of "IsJobInProgress" DOM child nodes
	public bool HasIsJobInProgress()
	{
		return HasDomChild(NodeType.Attribute, "", "IsJobInProgress");
	}
	
	// Gets "IsJobInProgress" DOM child node at specified index
	public Altova.Types.SchemaBoolean GetIsJobInProgressAt(int index)
	{
		// Parsed as an XML Schema boolean, so the attribute text must be a form that SchemaBoolean
		// accepts.
		return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsJobInProgress", index)));
	}
	
	// Gets "IsJobInProgress" DOM child node at index 0
	public new Altova.Types.SchemaBoolean GetIsJobInProgress()
	{
		return	GetIsJobInProgressAt(0);
	}
	
	// Removes "IsJobInProgress" DOM child node at specified index
	public void RemoveIsJobInProgressAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "IsJobInProgress", index);
	}
	
	// Removes all "IsJobInProgress" DOM child nodes
	public void RemoveIsJobInProgress()
	{
		// Removing this required attribute is allowed here; the caller must add a replacement to
		// keep the minimum of one.
		while (HasIsJobInProgress())
			RemoveIsJobInProgressAt(0);
	}

	// Adds "IsJobInProgress" DOM child node
	public void AddIsJobInProgress(Altova.Types.SchemaBoolean newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "IsJobInProgress", newValue.ToString());
	}

	// Inserts "IsJobInProgress" DOM child node
	public void InsertIsJobInProgressAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "IsJobInProgress", index, newValue.ToString());
	}
	
	// Replaces "IsJobInProgress" DOM child node
	public void ReplaceIsJobInProgressAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "IsJobInProgress", index, newValue.ToString());
	}
	#endregion // IsJobInProgress accessor methods

	#region IsDemoJob accessor methods
	// Gets minimum number of "IsDemoJob" DOM child nodes
	public int GetIsDemoJobMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "IsDemoJob" DOM child nodes
	public int GetIsDemoJobMaxCount()
	{
		return 1;
	}
	
	// Gets count of "IsDemoJob" DOM child nodes
	public int GetIsDemoJobCount()
	{
		return DomChildCount(NodeType.Attribute, "", "IsDemoJob");
	}
	
	// Checks existence of "IsDemoJob" DOM child nodes
	public bool HasIsDemoJob()
	{
		return HasDomChild(NodeType.Attribute, "", "IsDemoJob");
	}
	
	// Gets "IsDemoJob" DOM child node at specified index
	public Altova.Types.SchemaBoolean GetIsDemoJobAt(int index)
	{
		return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsDemoJob", index)));
	}
	
	// Gets "IsDemoJob" DOM child node at index 0
	public new Altova.Types.SchemaBoolean GetIsDemoJob()
	{
		return	GetIsDemoJobAt(0);
	}
	
	// Removes "IsDemoJob" DOM child node at specified index
	public void RemoveIsDemoJobAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "IsDemoJob", index);
	}
	
	// Removes all "IsDemoJob" DOM child nodes
	public void RemoveIsDemoJob()
	{
		while (HasIsDemoJob())
			RemoveIsDemoJobAt(0);
	}

	// Adds "IsDemoJob" DOM child node
	public void AddIsDemoJob(Altova.Types.SchemaBoolean newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "IsDemoJob", newValue.ToString());
	}

	// Inserts "IsDemoJob" DOM child node
	public void InsertIsDemoJobAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "IsDemoJob", index, newValue.ToString());
	}
	
	// Replaces "IsDemoJob" DOM child node
	public void ReplaceIsDemoJobAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "IsDemoJob", index, newValue.ToString());
	}
	#endregion // IsDemoJob accessor methods

	#region IsConvertedJob accessor methods
	// Gets minimum number of "IsConvertedJob" DOM child nodes
	public int GetIsConvertedJobMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "IsConvertedJob" DOM child nodes
	public int GetIsConvertedJobMaxCount()
	{
		return 1;
	}
	
	// Gets count of "IsConvertedJob" DOM child nodes
	public int GetIsConvertedJobCount()
	{
		return DomChildCount(NodeType.Attribute, "", "IsConvertedJob");
	}
	
	// Checks existence of "IsConvertedJob" DOM child nodes
	public bool HasIsConvertedJob()
	{
		return HasDomChild(NodeType.Attribute, "", "IsConvertedJob");
	}
	
	// Gets "IsConvertedJob" DOM child node at specified index
	public Altova.Types.SchemaBoolean GetIsConvertedJobAt(int index)
	{
		return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsConvertedJob", index)));
	}
	
	// Gets "IsConvertedJob" DOM child node at index 0
	public new Altova.Types.SchemaBoolean GetIsConvertedJob()
	{
		return	GetIsConvertedJobAt(0);
	}
	
	// Removes "IsConvertedJob" DOM child node at specified index
	public void RemoveIsConvertedJobAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "IsConvertedJob", index);
	}
	
	// Removes all "IsConvertedJob" DOM child nodes
	public void RemoveIsConvertedJob()
	{
		while (HasIsConvertedJob())
			RemoveIsConvertedJobAt(0);
	}

	// Adds "IsConvertedJob" DOM child node
	public void AddIsConvertedJob(Altova.Types.SchemaBoolean newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "IsConvertedJob", newValue.ToString());
	}

	// Inserts "IsConvertedJob" DOM child node
	public void InsertIsConvertedJobAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "IsConvertedJob", index, newValue.ToString());
	}
	
	// Replaces "IsConvertedJob" DOM child node
	public void ReplaceIsConvertedJobAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "IsConvertedJob", index, newValue.ToString());
	}
	#endregion // IsConvertedJob accessor methods

	#region IsArchivedJob accessor methods
	// Gets minimum number of "IsArchivedJob" DOM child nodes
	public int GetIsArchivedJobMinCount()
	{
		// Unlike the other job flags, IsArchivedJob is optional, so check HasIsArchivedJob before
		// reading it.
		return 0;
	}
	
	// Gets maximum number of "IsArchivedJob" DOM child nodes
	public int GetIsArchivedJobMaxCount()
	{
		return 1;
	}
	
	// Gets count of "IsArchivedJob" DOM child nodes
	public int GetIsArchivedJobCount()
	{
		return DomChildCount(NodeType.Attribute, "", "IsArchivedJob");
	}
	
	// Checks existence of "IsArchivedJob" DOM child nodes
	public bool HasIsArchivedJob()
	{
		return HasDomChild(NodeType.Attribute, "", "IsArchivedJob");
	}
	
	// Gets "IsArchivedJob" DOM child node at specified index
	public Altova.Types.SchemaBoolean GetIsArchivedJobAt(int index)
	{
		return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsArchivedJob", index)));
	}
	
	// Gets "IsArchivedJob" DOM child node at index 0
	public new Altova.Types.SchemaBoolean GetIsArchivedJob()
	{
		return	GetIsArchivedJobAt(0);
	}
	
	// Removes "IsArchivedJob" DOM child node at specified index
	public void RemoveIsArchivedJobAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "IsArchivedJob", index);
	}
	
	// Removes all "IsArchivedJob" DOM child nodes
	public void RemoveIsArchivedJob()
	{
		while (HasIsArchivedJob())
			RemoveIsArchivedJobAt(0);
	}

	// Adds "IsArchivedJob" DOM child node
	public void AddIsArchivedJob(Altova.Types.SchemaBoolean newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "IsArchivedJob", newValue.ToString());
	}

	// Inserts "IsArchivedJob" DOM child node
	public void InsertIsArchivedJobAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "IsArchivedJob", index, newValue.ToString());
	}
	
	// Replaces "IsArchivedJob" DOM child node
	public void ReplaceIsArchivedJobAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "IsArchivedJob", index, newValue.ToString());
	}
	#endregion // IsArchivedJob accessor methods

	#region IsRecallable accessor methods
	// Gets minimum number of "IsRecallable" DOM child nodes
	public int GetIsRecallableMinCount()
	{
		// IsRecallable, RecallableFormRef and RecallableFormName are each optional on their own;
		// nothing here ties them together, so keeping them consistent is up to the caller.
		return 0;
	}
	
	// Gets maximum number of "IsRecallable" DOM child nodes
	public int GetIsRecallableMaxCount()
	{
		return 1;
	}
	
	// Gets count of "IsRecallable" DOM child nodes
	public int GetIsRecallableCount()
	{
		return DomChildCount(NodeType.Attribute, "", "IsRecallable");
	}
	
	// Checks existence of "IsRecallable" DOM child nodes
	public bool HasIsRecallable()
	{
		return HasDomChild(NodeType.Attribute, "", "IsRecallable");
	}
	
	// Gets "IsRecallable" DOM child node at specified index
	public Altova.Types.SchemaBoolean GetIsRecallableAt(int index)
	{
		return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsRecallable", index)));
	}
	
	// Gets "IsRecallable" DOM child node at index 0
	public new Altova.Types.SchemaBoolean GetIsRecallable()
	{
		return	GetIsRecallableAt(0);
	}
	
	// Removes "IsRecallable" DOM child node at specified index
	public void RemoveIsRecallableAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "IsRecallable", index);
	}
	
	// Removes all "IsRecallable" DOM child nodes
	public void RemoveIsRecallable()
	{
		while (HasIsRecallable())
			RemoveIsRecallableAt(0);
	}

	// Adds "IsRecallable" DOM child node
	public void AddIsRecallable(Altova.Types.SchemaBoolean newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "IsRecallable", newValue.ToString());
	}

	// Inserts "IsRecallable" DOM child node
	public void InsertIsRecallableAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "IsRecallable", index, newValue.ToString());
	}
	
	// Replaces "IsRecallable" DOM child node
	public void ReplaceIsRecallableAt(Altova.Types.SchemaBoolean newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "IsRecallable", index, newValue.ToString());
	}
	#endregion // IsRecallable accessor methods

	#region RecallableFormRef accessor methods
	// Gets minimum number of "RecallableFormRef" DOM child nodes
	public int GetRecallableFormRefMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "RecallableFormRef" DOM child nodes
	public int GetRecallableFormRefMaxCount()
	{
		return 1;
	}
	
	// Gets count of "RecallableFormRef" DOM child nodes
	public int GetRecallableFormRefCount()
	{
		return DomChildCount(NodeType.Attribute, "", "RecallableFormRef");
	}
	
	// Checks existence of "RecallableFormRef" DOM child nodes
	public bool HasRecallableFormRef()
	{
		return HasDomChild(NodeType.Attribute, "", "RecallableFormRef");
	}
	
	// Gets "RecallableFormRef" DOM child node at specified index
	public Altova.Types.SchemaString GetRecallableFormRefAt(int index)
	{
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "RecallableFormRef", index)));
	}
	
	// Gets "RecallableFormRef" DOM child node at index 0
	public new Altova.Types.SchemaString GetRecallableFormRef()
	{
		return	GetRecallableFormRefAt(0);
	}
	
	// Removes "RecallableFormRef" DOM child node at specified index
	public void RemoveRecallableFormRefAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "RecallableFormRef", index);
	}
	
	// Removes all "RecallableFormRef" DOM child nodes
	public void RemoveRecallableFormRef()
	{
		while (HasRecallableFormRef())
			RemoveRecallableFormRefAt(0);
	}

	// Adds "RecallableFormRef" DOM child node
	public void AddRecallableFormRef(Altova.Types.SchemaString newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "RecallableFormRef", newValue.ToString());
	}

	// Inserts "RecallableFormRef" DOM child node
	public void InsertRecallableFormRefAt(Altova.Types.SchemaString newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "RecallableFormRef", index, newValue.ToString());
	}
	
	// Replaces "RecallableFormRef" DOM child node
	public void ReplaceRecallableFormRefAt(Altova.Types.SchemaString newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "RecallableFormRef", index, newValue.ToString());
	}
	#endregion // RecallableFormRef accessor methods

	#region RecallableFormName accessor methods
	// Gets minimum number of "RecallableFormName" DOM child nodes
	public int GetRecallableFormNameMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "RecallableFormName" DOM child nodes
	public int GetRecallableFormNameMaxCount()
	{
		return 1;
	}
	
	// Gets count of "RecallableFormName" DOM child nodes
	public int GetRecallableFormNameCount()
	{
		return DomChildCount(NodeType.Attribute, "", "RecallableFormName");
	}
	
	// Checks existence of "RecallableFormName" DOM child nodes
	public bool HasRecallableFormName()
	{
		return HasDomChild(NodeType.Attribute, "", "RecallableFormName");
	}
	
	// Gets "RecallableFormName" DOM child node at specified index
	public Altova.Types.SchemaString GetRecallableFormNameAt(int index)
	{
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "RecallableFormName", index)));
	}
	
	// Gets "RecallableFormName" DOM child node at index 0
	public new Altova.Types.SchemaString GetRecallableFormName()
	{
		return	GetRecallableFormNameAt(0);
	}
	
	// Removes "RecallableFormName" DOM child node at specified index
	public void RemoveRecallableFormNameAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "RecallableFormName", index);
	}
	
	// Removes all "RecallableFormName" DOM child nodes
	public void RemoveRecallableFormName()
	{
		while (HasRecallableFormName())
			RemoveRecallableFormNameAt(0);
	}

	// Adds "RecallableFormName" DOM child node
	public void AddRecallableFormName(Altova.Types.SchemaString newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "RecallableFormName", newValue.ToString());
	}

	// Inserts "RecallableFormName" DOM child node
	public void InsertRecallableFormNameAt(Altova.Types.SchemaString newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "RecallableFormName", index, newValue.ToString());
	}
	
	// Replaces "RecallableFormName" DOM child node
	public void ReplaceRecallableFormNameAt(Altova.Types.SchemaString newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "RecallableFormName", index, newValue.ToString());
	}
	#endregion // RecallableFormName accessor methods

	#region Currency accessor methods
	// Gets minimum number of "Currency" DOM child nodes
	public int GetCurrencyMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "Currency" DOM child nodes
	public int GetCurrencyMaxCount()
	{
		return 1;
	}
	
	// Gets count of "Currency" DOM child nodes
	public int GetCurrencyCount()
	{
		return DomChildCount(NodeType.Attribute, "", "Currency");
	}
	
	// Checks existence of "Currency" DOM child nodes
	public bool HasCurrency()
	{
		return HasDomChild(NodeType.Attribute, "", "Currency");
	}
	
	// Gets "Currency" DOM child node at specified index
	public CurrencyEnum GetCurrencyAt(int index)
	{
		// The attribute text is turned into a CurrencyEnum, so the value must be one that
		// CurrencyEnum accepts.
		return new CurrencyEnum(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Currency", index)));
	}
	
	// Gets "Currency" DOM child node at index 0
	public new CurrencyEnum GetCurrency()
	{
		return	GetCurrencyAt(0);
	}
	
	// Removes "Currency" DOM child node at specified index
	public void RemoveCurrencyAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "Currency", index);
	}
	
	// Removes all "Currency" DOM child nodes
	public void RemoveCurrency()
	{
		while (HasCurrency())
			RemoveCurrencyAt(0);
	}

	// Adds "Currency" DOM child node
	public void AddCurrency(CurrencyEnum newValue)
	{
		// The enum is written back through ToString, so the stored text is whatever CurrencyEnum
		// produces.
		AppendDomChild(NodeType.Attribute, "", "Currency", newValue.ToString());
	}

	// Inserts "Currency" DOM child node
	public void InsertCurrencyAt(CurrencyEnum newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
	}
	
	// Replaces "Currency" DOM child node
	public void ReplaceCurrencyAt(CurrencyEnum newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
	}
	#endregion // Currency accessor methods

	#region ContractRevision accessor methods
	// Gets minimum number of "ContractRevision" DOM child nodes
	public int GetContractRevisionMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "ContractRevision" DOM child nodes
	public int GetContractRevisionMaxCount()
	{
		return 1;
	}
	
	// Gets count of "ContractRevision" DOM child nodes
	public int GetContractRevisionCount()
	{
		return DomChildCount(NodeType.Attribute, "", "ContractRevision");
	}
	
	// Checks existence of "ContractRevision" DOM child nodes
	public bool HasContractRevision()
	{
		return HasDomChild(NodeType.Attribute, "", "ContractRevision");
	}
	
	// Gets "ContractRevision" DOM child node at specified index
	public Altova.Types.SchemaString GetContractRevisionAt(int index)
	{
		// ContractRevision is kept as a plain string, not a number, so no ordering or arithmetic
		// is applied to it here.
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "ContractRevision", index)));
	}
	
	// Gets "ContractRevision" DOM child node at index 0
	public new Altova.Types.SchemaString GetContractRevision()
	{
		return	GetContractRevisionAt(0);
	}
	
	// Removes "ContractRevision" DOM child node at specified index
	public void RemoveContractRevisionAt(int index)
	{
		RemoveDomChildAt(NodeType.Attribute, "", "ContractRevision", index);
	}
	
	// Removes all "ContractRevision" DOM child nodes
	public void RemoveContractRevision()
	{
		while (HasContractRevision())
			RemoveContractRevisionAt(0);
	}

	// Adds "ContractRevision" DOM child node
	public void AddContractRevision(Altova.Types.SchemaString newValue)
	{
		AppendDomChild(NodeType.Attribute, "", "ContractRevision", newValue.ToString());
	}

	// Inserts "ContractRevision" DOM child node
	public void InsertContractRevisionAt(Altova.Types.SchemaString newValue, int index)
	{
		InsertDomChildAt(NodeType.Attribute, "", "ContractRevision", index, newValue.ToString());
	}
	
	// Replaces "ContractRevision" DOM child node
	public void ReplaceContractRevisionAt(Altova.Types.SchemaString newValue, int index)
	{
		ReplaceDomChildAt(NodeType.Attribute, "", "ContractRevision", index, newValue.ToString());
	}
	#endregion // ContractRevision accessor methods

	#region Issuer accessor methods
	// Gets minimum number of "Issuer" DOM child nodes
	public int GetIssuerMinCount()
	{
		// Issuer, Works, ContractConditions, ContractForm, OutTurn and the three form libraries
		// all have a minimum and maximum of 1; each is required and occurs once.
		return 1;
	}
	
	// Gets maximum number of "Issuer" DOM child nodes
	public int GetIssuerMaxCount()
	{
		return 1;
	}
	
	// Gets count of "Issuer" DOM child nodes
	public int GetIssuerCount()
	{
		return DomChildCount(NodeType.Element, "", "Issuer");
	}
	
	// Checks existence of "Issuer" DOM child nodes
	public bool HasIssuer()
	{
		return HasDomChild(NodeType.Element, "", "Issuer");
	}
	
	// Gets "Issuer" DOM child node at specified index
	public ContactType GetIssuerAt(int index)
	{
		// Returns a new wrapper over the live child element, not a copy, so edits through it
		// change this contract directly.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Issuer", index));
	}
	
	// Gets "Issuer" DOM child node at index 0
	public new ContactType GetIssuer()
	{
		return	GetIssuerAt(0);
	}
	
	// Removes "Issuer" DOM child node at specified index
	public void RemoveIssuerAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "Issuer", index);
	}
	
	// Removes all "Issuer" DOM child nodes
	public void RemoveIssuer()
	{
		while (HasIssuer())
			RemoveIssuerAt(0);
	}

	// Adds "Issuer" DOM child node
	public void AddIssuer(ContactType newValue)
	{
		// Appended as an element under this node; with a maximum of 1, call this only when
		// HasIssuer is false.
		AppendDomElement("", "Issuer", newValue);
	}

	// Inserts "Issuer" DOM child node
	public void InsertIssuerAt(ContactType newValue, int index)
	{
		InsertDomElementAt("", "Issuer", index, newValue);
	}
	
	// Replaces "Issuer" DOM child node
	public void ReplaceIssuerAt(ContactType newValue, int index)
	{
		// Replacing rather than removing then adding keeps the element at its index, so document
		// order is unchanged.
		ReplaceDomElementAt("", "Issuer", index, newValue);
	}
	#endregion // Issuer accessor methods

	#region AllocatedStaff accessor methods
	// Gets minimum number of "AllocatedStaff" DOM child nodes
	public int GetAllocatedStaffMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "AllocatedStaff" DOM child nodes
	public int GetAllocatedStaffMaxCount()
	{
		// int.MaxValue marks an unbounded list: any number of AllocatedStaff entries is allowed,
		// including none.
		return int.MaxValue;
	}
	
	// Gets count of "AllocatedStaff" DOM child nodes
	public int GetAllocatedStaffCount()
	{
		return DomChildCount(NodeType.Element, "", "AllocatedStaff");
	}
	
	// Checks existence of "AllocatedStaff" DOM child nodes
	public bool HasAllocatedStaff()
	{
		return HasDomChild(NodeType.Element, "", "AllocatedStaff");
	}
	
	// Gets "AllocatedStaff" DOM child node at specified index
	public ContactType GetAllocatedStaffAt(int index)
	{
		// The index is zero-based and counts only AllocatedStaff elements, not other children.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "AllocatedStaff", index));
	}
	
	// Gets "AllocatedStaff" DOM child node at index 0
	public new ContactType GetAllocatedStaff()
	{
		return	GetAllocatedStaffAt(0);
	}
	
	// Removes "AllocatedStaff" DOM child node at specified index
	public void RemoveAllocatedStaffAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "AllocatedStaff", index);
	}
	
	// Removes all "AllocatedStaff" DOM child nodes
	public void RemoveAllocatedStaff()
	{
		// Clears every staff entry; the list may be empty afterwards, because its minimum is 0.
		while (HasAllocatedStaff())
			RemoveAllocatedStaffAt(0);
	}

	// Adds "AllocatedStaff" DOM child node
	public void AddAllocatedStaff(ContactType newValue)
	{
		AppendDomElement("", "AllocatedStaff", newValue);
	}

	// Inserts "AllocatedStaff" DOM child node
	public void InsertAllocatedStaffAt(ContactType newValue, int index)
	{
		// The index counts only AllocatedStaff elements, so inserting at 0 places the entry before
		// the first existing staff element.
		InsertDomElementAt("", "AllocatedStaff", index, newValue);
	}
	
	// Replaces "AllocatedStaff" DOM child node
	public void ReplaceAllocatedStaffAt(ContactType newValue, int index)
	{
		ReplaceDomElementAt("", "AllocatedStaff", index, newValue);
	}
	#endregion // AllocatedStaff accessor methods

	#region Works accessor methods
	// Gets minimum number of "Works" DOM child nodes
	public int GetWorksMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "Works" DOM child nodes
	public int GetWorksMaxCount()
	{
		return 1;
	}
	
	// Gets count of "Works" DOM child nodes
	public int GetWorksCount()
	{
		return DomChildCount(NodeType.Element, "", "Works");
	}
	
	// Checks existence of "Works" DOM child nodes
	public bool HasWorks()
	{
		return HasDomChild(NodeType.Element, "", "Works");
	}
	
	// Gets "Works" DOM child node at specified index
	public ContactType GetWorksAt(int index)
	{
		return new ContactType(GetDomChildAt(NodeType.Element, "", "Works", index));
	}
	
	// Gets "Works" DOM child node at index 0
	public new ContactType GetWorks()
	{
		return	GetWorksAt(0);
	}
	
	// Removes "Works" DOM child node at specified index
	public void RemoveWorksAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "Works", index);
	}
	
	// Removes all "Works" DOM child nodes
	public void RemoveWorks()
	{
		// Works is required, so leaving the node without one breaks its minimum until a new Works
		// is added.
		while (HasWorks())
			RemoveWorksAt(0);
	}

	// Adds "Works" DOM child node
	public void AddWorks(ContactType newValue)
	{
		AppendDomElement("", "Works", newValue);
	}

	// Inserts "Works" DOM child node
	public void InsertWorksAt(ContactType newValue, int index)
	{
		InsertDomElementAt("", "Works", index, newValue);
	}
	
	// Replaces "Works" DOM child node
	public void ReplaceWorksAt(ContactType newValue, int index)
	{
		ReplaceDomElementAt("", "Works", index, newValue);
	}
	#endregion // Works accessor methods

	#region ContractConditions accessor methods
	// Gets minimum number of "ContractConditions" DOM child nodes
	public int GetContractConditionsMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "ContractConditions" DOM child nodes
	public int GetContractConditionsMaxCount()
	{
		return 1;
	}
	
	// Gets count of "ContractConditions" DOM child nodes
	public int GetContractConditionsCount()
	{
		return DomChildCount(NodeType.Element, "", "ContractConditions");
	}
	
	// Checks existence of "ContractConditions" DOM child nodes
	public bool HasContractConditions()
	{
		return HasDomChild(NodeType.Element, "", "ContractConditions");
	}
	
	// Gets "ContractConditions" DOM child node at specified index
	public ContractConditionsType GetContractConditionsAt(int index)
	{
		return new ContractConditionsType(GetDomChildAt(NodeType.Element, "", "ContractConditions", index));
	}
	
	// Gets "ContractConditions" DOM child node at index 0
	public new ContractConditionsType GetContractConditions()
	{
		return	GetContractConditionsAt(0);
	}
	
	// Removes "ContractConditions" DOM child node at specified index
	public void RemoveContractConditionsAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "ContractConditions", index);
	}
	
	// Removes all "ContractConditions" DOM child nodes
	public void RemoveContractConditions()
	{
		while (HasContractConditions())
			RemoveContractConditionsAt(0);
	}

	// Adds "ContractConditions" DOM child node
	public void AddContractConditions(ContractConditionsType newValue)
	{
		AppendDomElement("", "ContractConditions", newValue);
	}

	// Inserts "ContractConditions" DOM child node
	public void InsertContractConditionsAt(ContractConditionsType newValue, int index)
	{
		InsertDomElementAt("", "ContractConditions", index, newValue);
	}
	
	// Replaces "ContractConditions" DOM child node
	public void ReplaceContractConditionsAt(ContractConditionsType newValue, int index)
	{
		ReplaceDomElementAt("", "ContractConditions", index, newValue);
	}
	#endregion // ContractConditions accessor methods

	#region ContractForm accessor methods
	// Gets minimum number of "ContractForm" DOM child nodes
	public int GetContractFormMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "ContractForm" DOM child nodes
	public int GetContractFormMaxCount()
	{
		return 1;
	}
	
	// Gets count of "ContractForm" DOM child nodes
	public int GetContractFormCount()
	{
		return DomChildCount(NodeType.Element, "", "ContractForm");
	}
	
	// Checks existence of "ContractForm" DOM child nodes
	public bool HasContractForm()
	{
		return HasDomChild(NodeType.Element, "", "ContractForm");
	}
	
	// Gets "ContractForm" DOM child node at specified index
	public ContractFormType GetContractFormAt(int index)
	{
		return new ContractFormType(GetDomChildAt(NodeType.Element, "", "ContractForm", index));
	}
	
	// Gets "ContractForm" DOM child node at index 0
	public new ContractFormType GetContractForm()
	{
		return	GetContractFormAt(0);
	}
	
	// Removes "ContractForm" DOM child node at specified index
	public void RemoveContractFormAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "ContractForm", index);
	}
	
	// Removes all "ContractForm" DOM child nodes
	public void RemoveContractForm()
	{
		while (HasContractForm())
			RemoveContractFormAt(0);
	}

	// Adds "ContractForm" DOM child node
	public void AddContractForm(ContractFormType newValue)
	{
		AppendDomElement("", "ContractForm", newValue);
	}

	// Inserts "ContractForm" DOM child node
	public void InsertContractFormAt(ContractFormType newValue, int index)
	{
		InsertDomElementAt("", "ContractForm", index, newValue);
	}
	
	// Replaces "ContractForm" DOM child node
	public void ReplaceContractFormAt(ContractFormType newValue, int index)
	{
		ReplaceDomElementAt("", "ContractForm", index, newValue);
	}
	#endregion // ContractForm accessor methods

	#region OutTurn accessor methods
	// Gets minimum number of "OutTurn" DOM child nodes
	public int GetOutTurnMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "OutTurn" DOM child nodes
	public int GetOutTurnMaxCount()
	{
		return 1;
	}
	
	// Gets count of "OutTurn" DOM child nodes
	public int GetOutTurnCount()
	{
		return DomChildCount(NodeType.Element, "", "OutTurn");
	}
	
	// Checks existence of "OutTurn" DOM child nodes
	public bool HasOutTurn()
	{
		return HasDomChild(NodeType.Element, "", "OutTurn");
	}
	
	// Gets "OutTurn" DOM child node at specified index
	public OutTurnType GetOutTurnAt(int index)
	{
		return new OutTurnType(GetDomChildAt(NodeType.Element, "", "OutTurn", index));
	}
	
	// Gets "OutTurn" DOM child node at index 0
	public new OutTurnType GetOutTurn()
	{
		return	GetOutTurnAt(0);
	}
	
	// Removes "OutTurn" DOM child node at specified index
	public void RemoveOutTurnAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "OutTurn", index);
	}
	
	// Removes all "OutTurn" DOM child nodes
	public void RemoveOutTurn()
	{
		while (HasOutTurn())
			RemoveOutTurnAt(0);
	}

	// Adds "OutTurn" DOM child node
	public void AddOutTurn(OutTurnType newValue)
	{
		AppendDomElement("", "OutTurn", newValue);
	}

	// Inserts "OutTurn" DOM child node
	public void InsertOutTurnAt(OutTurnType newValue, int index)
	{
		InsertDomElementAt("", "OutTurn", index, newValue);
	}
	
	// Replaces "OutTurn" DOM child node
	public void ReplaceOutTurnAt(OutTurnType newValue, int index)
	{
		ReplaceDomElementAt("", "OutTurn", index, newValue);
	}
	#endregion // OutTurn accessor methods

	#region NominatedSubContract accessor methods
	// Gets minimum number of "NominatedSubContract" DOM child nodes
	public int GetNominatedSubContractMinCount()
	{
		// NominatedSubContract is optional, so GetNominatedSubContract on a contract without one
		// asks for index 0 of nothing; check HasNominatedSubContract first.
		return 0;
	}
	
	// Gets maximum number of "NominatedSubContract" DOM child nodes
	public int GetNominatedSubContractMaxCount()
	{
		return 1;
	}
	
	// Gets count of "NominatedSubContract" DOM child nodes
	public int GetNominatedSubContractCount()
	{
		return DomChildCount(NodeType.Element, "", "NominatedSubContract");
	}
	
	// Checks existence of "NominatedSubContract" DOM child nodes
	public bool HasNominatedSubContract()
	{
		return HasDomChild(NodeType.Element, "", "NominatedSubContract");
	}
	
	// Gets "NominatedSubContract" DOM child node at specified index
	public NSCType GetNominatedSubContractAt(int index)
	{
		return new NSCType(GetDomChildAt(NodeType.Element, "", "NominatedSubContract", index));
	}
	
	// Gets "NominatedSubContract" DOM child node at index 0
	public new NSCType GetNominatedSubContract()
	{
		return	GetNominatedSubContractAt(0);
	}
	
	// Removes "NominatedSubContract" DOM child node at specified index
	public void RemoveNominatedSubContractAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "NominatedSubContract", index);
	}
	
	// Removes all "NominatedSubContract" DOM child nodes
	public void RemoveNominatedSubContract()
	{
		while (HasNominatedSubContract())
			RemoveNominatedSubContractAt(0);
	}

	// Adds "NominatedSubContract" DOM child node
	public void AddNominatedSubContract(NSCType newValue)
	{
		AppendDomElement("", "NominatedSubContract", newValue);
	}

	// Inserts "NominatedSubContract" DOM child node
	public void InsertNominatedSubContractAt(NSCType newValue, int index)
	{
		InsertDomElementAt("", "NominatedSubContract", index, newValue);
	}
	
	// Replaces "NominatedSubContract" DOM child node
	public void ReplaceNominatedSubContractAt(NSCType newValue, int index)
	{
		ReplaceDomElementAt("", "NominatedSubContract", index, newValue);
	}
	#endregion // NominatedSubContract accessor methods

	#region ContractSection accessor methods
	// Gets minimum number of "ContractSection" DOM child nodes
	public int GetContractSectionMinCount()
	{
		return 0;
	}
	
	// Gets maximum number of "ContractSection" DOM child nodes
	public int GetContractSectionMaxCount()
	{
		// Sections are unbounded and optional, in the same way as AllocatedStaff.
		return int.MaxValue;
	}
	
	// Gets count of "ContractSection" DOM child nodes
	public int GetContractSectionCount()
	{
		return DomChildCount(NodeType.Element, "", "ContractSection");
	}
	
	// Checks existence of "ContractSection" DOM child nodes
	public bool HasContractSection()
	{
		return HasDomChild(NodeType.Element, "", "ContractSection");
	}
	
	// Gets "ContractSection" DOM child node at specified index
	public ContractSectionType GetContractSectionAt(int index)
	{
		return new ContractSectionType(GetDomChildAt(NodeType.Element, "", "ContractSection", index));
	}
	
	// Gets "ContractSection" DOM child node at index 0
	public new ContractSectionType GetContractSection()
	{
		return	GetContractSectionAt(0);
	}
	
	// Removes "ContractSection" DOM child node at specified index
	public void RemoveContractSectionAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "ContractSection", index);
	}
	
	// Removes all "ContractSection" DOM child nodes
	public void RemoveContractSection()
	{
		// Each pass removes the first remaining section until none is left; the loop ends on an
		// empty list because the minimum is 0.
		while (HasContractSection())
			RemoveContractSectionAt(0);
	}

	// Adds "ContractSection" DOM child node
	public void AddContractSection(ContractSectionType newValue)
	{
		AppendDomElement("", "ContractSection", newValue);
	}

	// Inserts "ContractSection" DOM child node
	public void InsertContractSectionAt(ContractSectionType newValue, int index)
	{
		InsertDomElementAt("", "ContractSection", index, newValue);
	}
	
	// Replaces "ContractSection" DOM child node
	public void ReplaceContractSectionAt(ContractSectionType newValue, int index)
	{
		ReplaceDomElementAt("", "ContractSection", index, newValue);
	}
	#endregion // ContractSection accessor methods

	#region JobTeam accessor methods
	// Gets minimum number of "JobTeam" DOM child nodes
	public int GetJobTeamMinCount()
	{
		// JobTeam is optional but may occur only once.
		return 0;
	}
	
	// Gets maximum number of "JobTeam" DOM child nodes
	public int GetJobTeamMaxCount()
	{
		return 1;
	}
	
	// Gets count of "JobTeam" DOM child nodes
	public int GetJobTeamCount()
	{
		return DomChildCount(NodeType.Element, "", "JobTeam");
	}
	
	// Checks existence of "JobTeam" DOM child nodes
	public bool HasJobTeam()
	{
		return HasDomChild(NodeType.Element, "", "JobTeam");
	}
	
	// Gets "JobTeam" DOM child node at specified index
	public JobTeamType GetJobTeamAt(int index)
	{
		return new JobTeamType(GetDomChildAt(NodeType.Element, "", "JobTeam", index));
	}
	
	// Gets "JobTeam" DOM child node at index 0
	public new JobTeamType GetJobTeam()
	{
		return	GetJobTeamAt(0);
	}
	
	// Removes "JobTeam" DOM child node at specified index
	public void RemoveJobTeamAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "JobTeam", index);
	}
	
	// Removes all "JobTeam" DOM child nodes
	public void RemoveJobTeam()
	{
		while (HasJobTeam())
			RemoveJobTeamAt(0);
	}

	// Adds "JobTeam" DOM child node
	public void AddJobTeam(JobTeamType newValue)
	{
		AppendDomElement("", "JobTeam", newValue);
	}

	// Inserts "JobTeam" DOM child node
	public void InsertJobTeamAt(JobTeamType newValue, int index)
	{
		InsertDomElementAt("", "JobTeam", index, newValue);
	}
	
	// Replaces "JobTeam" DOM child node
	public void ReplaceJobTeamAt(JobTeamType newValue, int index)
	{
		ReplaceDomElementAt("", "JobTeam", index, newValue);
	}
	#endregion // JobTeam accessor methods

	#region IssuedForms accessor methods
	// Gets minimum number of "IssuedForms" DOM child nodes
	public int GetIssuedFormsMinCount()
	{
		// The issued, draft and in-progress libraries are each required, even when empty of forms,
		// so removing one breaks its minimum.
		return 1;
	}
	
	// Gets maximum number of "IssuedForms" DOM child nodes
	public int GetIssuedFormsMaxCount()
	{
		return 1;
	}
	
	// Gets count of "IssuedForms" DOM child nodes
	public int GetIssuedFormsCount()
	{
		return DomChildCount(NodeType.Element, "", "IssuedForms");
	}
	
	// Checks existence of "IssuedForms" DOM child nodes
	public bool HasIssuedForms()
	{
		return HasDomChild(NodeType.Element, "", "IssuedForms");
	}
	
	// Gets "IssuedForms" DOM child node at specified index
	public FormLibType GetIssuedFormsAt(int index)
	{
		return new FormLibType(GetDomChildAt(NodeType.Element, "", "IssuedForms", index));
	}
	
	// Gets "IssuedForms" DOM child node at index 0
	public new FormLibType GetIssuedForms()
	{
		return	GetIssuedFormsAt(0);
	}
	
	// Removes "IssuedForms" DOM child node at specified index
	public void RemoveIssuedFormsAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "IssuedForms", index);
	}
	
	// Removes all "IssuedForms" DOM child nodes
	public void RemoveIssuedForms()
	{
		// Removing the required IssuedForms library is allowed here; the caller must add one again
		// to keep the minimum of one.
		while (HasIssuedForms())
			RemoveIssuedFormsAt(0);
	}

	// Adds "IssuedForms" DOM child node
	public void AddIssuedForms(FormLibType newValue)
	{
		// Only one IssuedForms library is allowed, and this add does not check, so calling it
		// while one exists makes a second.
		AppendDomElement("", "IssuedForms", newValue);
	}

	// Inserts "IssuedForms" DOM child node
	public void InsertIssuedFormsAt(FormLibType newValue, int index)
	{
		InsertDomElementAt("", "IssuedForms", index, newValue);
	}
	
	// Replaces "IssuedForms" DOM child node
	public void ReplaceIssuedFormsAt(FormLibType newValue, int index)
	{
		ReplaceDomElementAt("", "IssuedForms", index, newValue);
	}
	#endregion // IssuedForms accessor methods

	#region DraftForms accessor methods
	// Gets minimum number of "DraftForms" DOM child nodes
	public int GetDraftFormsMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "DraftForms" DOM child nodes
	public int GetDraftFormsMaxCount()
	{
		return 1;
	}
	
	// Gets count of "DraftForms" DOM child nodes
	public int GetDraftFormsCount()
	{
		return DomChildCount(NodeType.Element, "", "DraftForms");
	}
	
	// Checks existence of "DraftForms" DOM child nodes
	public bool HasDraftForms()
	{
		return HasDomChild(NodeType.Element, "", "DraftForms");
	}
	
	// Gets "DraftForms" DOM child node at specified index
	public FormLibType GetDraftFormsAt(int index)
	{
		return new FormLibType(GetDomChildAt(NodeType.Element, "", "DraftForms", index));
	}
	
	// Gets "DraftForms" DOM child node at index 0
	public new FormLibType GetDraftForms()
	{
		return	GetDraftFormsAt(0);
	}
	
	// Removes "DraftForms" DOM child node at specified index
	public void RemoveDraftFormsAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "DraftForms", index);
	}
	
	// Removes all "DraftForms" DOM child nodes
	public void RemoveDraftForms()
	{
		// After this the draft library is missing until AddDraftForms runs again.
		while (HasDraftForms())
			RemoveDraftFormsAt(0);
	}

	// Adds "DraftForms" DOM child node
	public void AddDraftForms(FormLibType newValue)
	{
		AppendDomElement("", "DraftForms", newValue);
	}

	// Inserts "DraftForms" DOM child node
	public void InsertDraftFormsAt(FormLibType newValue, int index)
	{
		InsertDomElementAt("", "DraftForms", index, newValue);
	}
	
	// Replaces "DraftForms" DOM child node
	public void ReplaceDraftFormsAt(FormLibType newValue, int index)
	{
		ReplaceDomElementAt("", "DraftForms", index, newValue);
	}
	#endregion // DraftForms accessor methods

	#region JobInProgressForms accessor methods
	// Gets minimum number of "JobInProgressForms" DOM child nodes
	public int GetJobInProgressFormsMinCount()
	{
		return 1;
	}
	
	// Gets maximum number of "JobInProgressForms" DOM child nodes
	public int GetJobInProgressFormsMaxCount()
	{
		return 1;
	}
	
	// Gets count of "JobInProgressForms" DOM child nodes
	public int GetJobInProgressFormsCount()
	{
		return DomChildCount(NodeType.Element, "", "JobInProgressForms");
	}
	
	// Checks existence of "JobInProgressForms" DOM child nodes
	public bool HasJobInProgressForms()
	{
		return HasDomChild(NodeType.Element, "", "JobInProgressForms");
	}
	
	// Gets "JobInProgressForms" DOM child node at specified index
	public FormLibType GetJobInProgressFormsAt(int index)
	{
		return new FormLibType(GetDomChildAt(NodeType.Element, "", "JobInProgressForms", index));
	}
	
	// Gets "JobInProgressForms" DOM child node at index 0
	public new FormLibType GetJobInProgressForms()
	{
		return	GetJobInProgressFormsAt(0);
	}
	
	// Removes "JobInProgressForms" DOM child node at specified index
	public void RemoveJobInProgressFormsAt(int index)
	{
		RemoveDomChildAt(NodeType.Element, "", "JobInProgressForms", index);
	}
	
	// Removes all "JobInProgressForms" DOM child nodes
	public void RemoveJobInProgressForms()
	{
		// After this the in-progress library is missing until AddJobInProgressForms runs again.
		while (HasJobInProgressForms())
			RemoveJobInProgressFormsAt(0);
	}

	// Adds "JobInProgressForms" DOM child node
	public void AddJobInProgressForms(FormLibType newValue)
	{
		AppendDomElement("", "JobInProgressForms", newValue);
	}

	// Inserts "JobInProgressForms" DOM child node
	public void InsertJobInProgressFormsAt(FormLibType newValue, int index)
	{
		InsertDomElementAt("", "JobInProgressForms", index, newValue);
	}
	
	// Replaces "JobInProgressForms" DOM child node
	public void ReplaceJobInProgressFormsAt(FormLibType newValue, int index)
	{
		ReplaceDomElementAt("", "JobInProgressForms", index, newValue);
	}
	#endregion // JobInProgressForms accessor methods
}
}
