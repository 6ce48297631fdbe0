using System;
using System.Xml;
using Altova;
using Altova.Types;

namespace CaltaDor
{
///<summary>A document model for ItemType element.</summary>
public class ItemType : Altova.Node
{

	#region Constructors

	public ItemType() : base() 
	{
	}

	public ItemType(System.Xml.XmlDocument doc) : base(doc)
	{
	}

	public ItemType(System.Xml.XmlNode node) : base(node) 
	{
	}

	public ItemType(Altova.Node node) : base(node)
	{
	}

	#endregion // Constructors

	/// <summary>
	/// Walks every known child kind and fixes its prefix. Elements pass true and attributes pass
	/// false to InternalAdjustPrefix. Each block reads its count once before looping, which holds
	/// because the loop body never adds or removes children.
	/// </summary>
	public override void AdjustPrefix()
	{
		
		{
			// Number is a plain text element, so only its own prefix is adjusted and there is
			// nothing further to descend into.
			int nCount = DomChildCount(NodeType.Element, "", "Number");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Number", i);
				InternalAdjustPrefix(DOMNode, true);
				
			}
		}
		{
			int nCount = DomChildCount(NodeType.Element, "", "InstructionItemType");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "InstructionItemType", i);
				InternalAdjustPrefix(DOMNode, true);
				
			}
		}
		{
			int nCount = DomChildCount(NodeType.Element, "", "Title");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Title", i);
				InternalAdjustPrefix(DOMNode, true);
				
			}
		}
		{
			int nCount = DomChildCount(NodeType.Element, "", "Desc");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Desc", i);
				InternalAdjustPrefix(DOMNode, true);
				
			}
		}
		{
			// Omission and Addition hold MonetaryValueType content. After the element's own prefix
			// is fixed, a wrapper is built on the same node so the Amount and Currency attributes
			// inside it are adjusted too.
			int nCount = DomChildCount(NodeType.Element, "", "Omission");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Omission", i);
				InternalAdjustPrefix(DOMNode, true);
				// Descends into the child after its own prefix is set, so the parent's prefix is
				// settled before the attributes are handled.
				new MonetaryValueType(DOMNode).AdjustPrefix();
				
			}
		}
		{
			int nCount = DomChildCount(NodeType.Element, "", "Addition");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "Addition", i);
				InternalAdjustPrefix(DOMNode, true);
				new MonetaryValueType(DOMNode).AdjustPrefix();
				
			}
		}
		{
			// CostOmission and CostAddition hold CostType content and are descended into the same
			// way as Omission and Addition.
			int nCount = DomChildCount(NodeType.Element, "", "CostOmission");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "CostOmission", i);
				InternalAdjustPrefix(DOMNode, true);
				new CostType(DOMNode).AdjustPrefix();
				
			}
		}
		{
			int nCount = DomChildCount(NodeType.Element, "", "CostAddition");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "CostAddition", i);
				InternalAdjustPrefix(DOMNode, true);
				new CostType(DOMNode).AdjustPrefix();
				
			}
		}
	}

	///<summary>Number minimum occurence count: 1</summary>
	public int GetNumberMinCount() { 
		// The schema bounds are returned as constants. Add and Insert do not check them, so a
		// caller can still append a second Number; compare GetNumberCount against these values
		// first if the bound matters.
		return 1; 
	}

	///<summary>Number maximum occurence count: 1</summary>
	public int GetNumberMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available Number children.</summary>
	public int GetNumberCount() { 
		// The empty namespace string matches only unqualified Number children.
		return DomChildCount(NodeType.Element, "", "Number");
	}

	///<summary>Returns true if at least one Number child is available.</summary>
	public bool HasNumber() { 
		return HasDomChild(NodeType.Element, "", "Number");
	}

	///<summary>Gets the value of the Number child at a given index. If no index
	///is specified, the value of the first Number element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaString GetNumberAt(int index) { 
		// This reads the element's text into a SchemaString, so the result is a value. Changing it
		// does not touch the document; use ReplaceNumberAt to write it back.
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Number", index)));
	}

	///<summary>Gets the value of the Number child at a given index. If no index
	///is specified, the value of the first Number element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaString GetNumber() { 
		// Shortcut for the first occurrence. With a maximum of one, this is the only meaningful
		// index.
		return GetNumberAt(0);
	}

	///<summary>Removes the Number child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveNumberAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "Number", index);
	}

	///<summary>Removes all Number children.
	///</summary>
	public void RemoveNumber() { 
		// Always removes index 0 because the remaining children shift down after each removal.
		// Looping over increasing indices would skip every other child. When no Number exists,
		// nothing happens.
		while (HasNumber()) 
			RemoveNumberAt(0);
	}

	///<summary>Adds a new Number child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddNumber(Altova.Types.SchemaString newValue) { 
		// The value is stored as its string form. Appending always adds a new element, so calling
		// this when a Number already exists leaves two.
		AppendDomChild(NodeType.Element, "", "Number", newValue.ToString());
	}

	///<summary>Inserts a new Number child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">Index of the new child.</param>
	public void InsertNumberAt(Altova.Types.SchemaString newValue, int index) { 
		InsertDomChildAt(NodeType.Element, "", "Number", index, newValue.ToString());
	}

	///<summary>Replaces an existing Number child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceNumberAt(Altova.Types.SchemaString newValue, int index) { 
		ReplaceDomChildAt(NodeType.Element, "", "Number", index, newValue.ToString());
	}

	///<summary>InstructionItemType minimum occurence count: 1</summary>
	public int GetInstructionItemTypeMinCount() { 
		return 1; 
	}

	///<summary>InstructionItemType maximum occurence count: 1</summary>
	public int GetInstructionItemTypeMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available InstructionItemType children.</summary>
	public int GetInstructionItemTypeCount() { 
		return DomChildCount(NodeType.Element, "", "InstructionItemType");
	}

	///<summary>Returns true if at least one InstructionItemType child is available.</summary>
	public bool HasInstructionItemType() { 
		return HasDomChild(NodeType.Element, "", "InstructionItemType");
	}

	///<summary>Gets the value of the InstructionItemType child at a given index. If no index
	///is specified, the value of the first InstructionItemType element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public InstructionItemType GetInstructionItemTypeAt(int index) { 
		// InstructionItemType is a simple value type, so it is built from the element's text, the
		// same way Number is, and not from the node.
		return new InstructionItemType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "InstructionItemType", index)));
	}

	///<summary>Gets the value of the InstructionItemType child at a given index. If no index
	///is specified, the value of the first InstructionItemType element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public InstructionItemType GetInstructionItemType() { 
		return GetInstructionItemTypeAt(0);
	}

	///<summary>Removes the InstructionItemType child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveInstructionItemTypeAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "InstructionItemType", index);
	}

	///<summary>Removes all InstructionItemType children.
	///</summary>
	public void RemoveInstructionItemType() { 
		// Same removal pattern as RemoveNumber: repeatedly takes index 0 until none remain.
		while (HasInstructionItemType()) 
			RemoveInstructionItemTypeAt(0);
	}

	///<summary>Adds a new InstructionItemType child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddInstructionItemType(InstructionItemType newValue) { 
		// The value is written through ToString, like the other simple-typed children.
		AppendDomChild(NodeType.Element, "", "InstructionItemType", newValue.ToString());
	}

	///<summary>Inserts a new InstructionItemType child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertInstructionItemTypeAt(InstructionItemType newValue, int index) { 
		InsertDomChildAt(NodeType.Element, "", "InstructionItemType", index, newValue.ToString());
	}

	///<summary>Replaces an existing InstructionItemType child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceInstructionItemTypeAt(InstructionItemType newValue, int index) { 
		ReplaceDomChildAt(NodeType.Element, "", "InstructionItemType", index, newValue.ToString());
	}

	///<summary>Title minimum occurence count: 1</summary>
	public int GetTitleMinCount() { 
		return 1; 
	}

	///<summary>Title maximum occurence count: 1</summary>
	public int GetTitleMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available Title children.</summary>
	public int GetTitleCount() { 
		return DomChildCount(NodeType.Element, "", "Title");
	}

	///<summary>Returns true if at least one Title child is available.</summary>
	public bool HasTitle() { 
		return HasDomChild(NodeType.Element, "", "Title");
	}

	///<summary>Gets the value of the Title child at a given index. If no index
	///is specified, the value of the first Title element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaString GetTitleAt(int index) { 
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Title", index)));
	}

	///<summary>Gets the value of the Title child at a given index. If no index
	///is specified, the value of the first Title element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaString GetTitle() { 
		return GetTitleAt(0);
	}

	///<summary>Removes the Title child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveTitleAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "Title", index);
	}

	///<summary>Removes all Title children.
	///</summary>
	public void RemoveTitle() { 
		while (HasTitle()) 
			RemoveTitleAt(0);
	}

	///<summary>Adds a new Title child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddTitle(Altova.Types.SchemaString newValue) { 
		AppendDomChild(NodeType.Element, "", "Title", newValue.ToString());
	}

	///<summary>Inserts a new Title child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertTitleAt(Altova.Types.SchemaString newValue, int index) { 
		InsertDomChildAt(NodeType.Element, "", "Title", index, newValue.ToString());
	}

	///<summary>Replaces an existing Title child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceTitleAt(Altova.Types.SchemaString newValue, int index) { 
		ReplaceDomChildAt(NodeType.Element, "", "Title", index, newValue.ToString());
	}

	///<summary>Desc minimum occurence count: 1</summary>
	public int GetDescMinCount() { 
		return 1; 
	}

	///<summary>Desc maximum occurence count: 1</summary>
	public int GetDescMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available Desc children.</summary>
	public int GetDescCount() { 
		return DomChildCount(NodeType.Element, "", "Desc");
	}

	///<summary>Returns true if at least one Desc child is available.</summary>
	public bool HasDesc() { 
		return HasDomChild(NodeType.Element, "", "Desc");
	}

	///<summary>Gets the value of the Desc child at a given index. If no index
	///is specified, the value of the first Desc element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaString GetDescAt(int index) { 
		return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Desc", index)));
	}

	///<summary>Gets the value of the Desc child at a given index. If no index
	///is specified, the value of the first Desc element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaString GetDesc() { 
		return GetDescAt(0);
	}

	///<summary>Removes the Desc child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveDescAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "Desc", index);
	}

	///<summary>Removes all Desc children.
	///</summary>
	public void RemoveDesc() { 
		while (HasDesc()) 
			RemoveDescAt(0);
	}

	///<summary>Adds a new Desc child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddDesc(Altova.Types.SchemaString newValue) { 
		AppendDomChild(NodeType.Element, "", "Desc", newValue.ToString());
	}

	///<summary>Inserts a new Desc child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertDescAt(Altova.Types.SchemaString newValue, int index) { 
		InsertDomChildAt(NodeType.Element, "", "Desc", index, newValue.ToString());
	}

	///<summary>Replaces an existing Desc child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceDescAt(Altova.Types.SchemaString newValue, int index) { 
		ReplaceDomChildAt(NodeType.Element, "", "Desc", index, newValue.ToString());
	}

	///<summary>Omission minimum occurence count: 0</summary>
	public int GetOmissionMinCount() { 
		// Omission may be absent (minimum 0). Check HasOmission before GetOmission so the lookup
		// at index 0 is not made on a missing child.
		return 0; 
	}

	///<summary>Omission maximum occurence count: 1</summary>
	public int GetOmissionMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available Omission children.</summary>
	public int GetOmissionCount() { 
		return DomChildCount(NodeType.Element, "", "Omission");
	}

	///<summary>Returns true if at least one Omission child is available.</summary>
	public bool HasOmission() { 
		return HasDomChild(NodeType.Element, "", "Omission");
	}

	///<summary>Gets the value of the Omission child at a given index. If no index
	///is specified, the value of the first Omission element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public MonetaryValueType GetOmissionAt(int index) { 
		// Unlike the simple children, this wraps the Omission node itself rather than its text.
		// The wrapper refers to the node in this document instead of holding a string copy.
		return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "Omission", index));
	}

	///<summary>Gets the value of the Omission child at a given index. If no index
	///is specified, the value of the first Omission element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public MonetaryValueType GetOmission() { 
		return GetOmissionAt(0);
	}

	///<summary>Removes the Omission child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveOmissionAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "Omission", index);
	}

	///<summary>Removes all Omission children.
	///</summary>
	public void RemoveOmission() { 
		while (HasOmission()) 
			RemoveOmissionAt(0);
	}

	///<summary>Adds a new Omission child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddOmission(MonetaryValueType newValue) { 
		// Complex children are added from the wrapper object with AppendDomElement, not from a
		// string. The content comes from newValue's node rather than from text.
		AppendDomElement("", "Omission", newValue);
	}

	///<summary>Inserts a new Omission child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertOmissionAt(MonetaryValueType newValue, int index) { 
		InsertDomElementAt("", "Omission", index, newValue);
	}

	///<summary>Replaces an existing Omission child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceOmissionAt(MonetaryValueType newValue, int index) { 
		ReplaceDomElementAt("", "Omission", index, newValue);
	}

	///<summary>Addition minimum occurence count: 0</summary>
	public int GetAdditionMinCount() { 
		return 0; 
	}

	///<summary>Addition maximum occurence count: 1</summary>
	public int GetAdditionMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available Addition children.</summary>
	public int GetAdditionCount() { 
		return DomChildCount(NodeType.Element, "", "Addition");
	}

	///<summary>Returns true if at least one Addition child is available.</summary>
	public bool HasAddition() { 
		return HasDomChild(NodeType.Element, "", "Addition");
	}

	///<summary>Gets the value of the Addition child at a given index. If no index
	///is specified, the value of the first Addition element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public MonetaryValueType GetAdditionAt(int index) { 
		// Wraps the Addition node itself, as GetOmissionAt does.
		return new MonetaryValueType(GetDomChildAt(NodeType.Element, "", "Addition", index));
	}

	///<summary>Gets the value of the Addition child at a given index. If no index
	///is specified, the value of the first Addition element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public MonetaryValueType GetAddition() { 
		return GetAdditionAt(0);
	}

	///<summary>Removes the Addition child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveAdditionAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "Addition", index);
	}

	///<summary>Removes all Addition children.
	///</summary>
	public void RemoveAddition() { 
		while (HasAddition()) 
			RemoveAdditionAt(0);
	}

	///<summary>Adds a new Addition child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddAddition(MonetaryValueType newValue) { 
		// Same element-based append as AddOmission. Nothing here stops both Omission and Addition
		// from being present.
		AppendDomElement("", "Addition", newValue);
	}

	///<summary>Inserts a new Addition child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertAdditionAt(MonetaryValueType newValue, int index) { 
		InsertDomElementAt("", "Addition", index, newValue);
	}

	///<summary>Replaces an existing Addition child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceAdditionAt(MonetaryValueType newValue, int index) { 
		ReplaceDomElementAt("", "Addition", index, newValue);
	}

	///<summary>CostOmission minimum occurence count: 0</summary>
	public int GetCostOmissionMinCount() { 
		return 0; 
	}

	///<summary>CostOmission maximum occurence count: 1</summary>
	public int GetCostOmissionMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available CostOmission children.</summary>
	public int GetCostOmissionCount() { 
		return DomChildCount(NodeType.Element, "", "CostOmission");
	}

	///<summary>Returns true if at least one CostOmission child is available.</summary>
	public bool HasCostOmission() { 
		return HasDomChild(NodeType.Element, "", "CostOmission");
	}

	///<summary>Gets the value of the CostOmission child at a given index. If no index
	///is specified, the value of the first CostOmission element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public CostType GetCostOmissionAt(int index) { 
		// Wraps the CostOmission node as a CostType, whose own accessors then work on that node's
		// children.
		return new CostType(GetDomChildAt(NodeType.Element, "", "CostOmission", index));
	}

	///<summary>Gets the value of the CostOmission child at a given index. If no index
	///is specified, the value of the first CostOmission element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public CostType GetCostOmission() { 
		return GetCostOmissionAt(0);
	}

	///<summary>Removes the CostOmission child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveCostOmissionAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "CostOmission", index);
	}

	///<summary>Removes all CostOmission children.
	///</summary>
	public void RemoveCostOmission() { 
		while (HasCostOmission()) 
			RemoveCostOmissionAt(0);
	}

	///<summary>Adds a new CostOmission child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddCostOmission(CostType newValue) { 
		// Appends from the CostType wrapper's node, not from a string.
		AppendDomElement("", "CostOmission", newValue);
	}

	///<summary>Inserts a new CostOmission child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertCostOmissionAt(CostType newValue, int index) { 
		InsertDomElementAt("", "CostOmission", index, newValue);
	}

	///<summary>Replaces an existing CostOmission child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceCostOmissionAt(CostType newValue, int index) { 
		ReplaceDomElementAt("", "CostOmission", index, newValue);
	}

	///<summary>CostAddition minimum occurence count: 0</summary>
	public int GetCostAdditionMinCount() { 
		return 0; 
	}

	///<summary>CostAddition maximum occurence count: 1</summary>
	public int GetCostAdditionMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available CostAddition children.</summary>
	public int GetCostAdditionCount() { 
		return DomChildCount(NodeType.Element, "", "CostAddition");
	}

	///<summary>Returns true if at least one CostAddition child is available.</summary>
	public bool HasCostAddition() { 
		return HasDomChild(NodeType.Element, "", "CostAddition");
	}

	///<summary>Gets the value of the CostAddition child at a given index. If no index
	///is specified, the value of the first CostAddition element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public CostType GetCostAdditionAt(int index) { 
		// Wraps the CostAddition node as a CostType, like GetCostOmissionAt.
		return new CostType(GetDomChildAt(NodeType.Element, "", "CostAddition", index));
	}

	///<summary>Gets the value of the CostAddition child at a given index. If no index
	///is specified, the value of the first CostAddition element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public CostType GetCostAddition() { 
		return GetCostAdditionAt(0);
	}

	///<summary>Removes the CostAddition child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveCostAdditionAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "CostAddition", index);
	}

	///<summary>Removes all CostAddition children.
	///</summary>
	public void RemoveCostAddition() { 
		while (HasCostAddition()) 
			RemoveCostAdditionAt(0);
	}

	///<summary>Adds a new CostAddition child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddCostAddition(CostType newValue) { 
		AppendDomElement("", "CostAddition", newValue);
	}

	///<summary>Inserts a new CostAddition child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertCostAdditionAt(CostType newValue, int index) { 
		InsertDomElementAt("", "CostAddition", index, newValue);
	}

	///<summary>Replaces an existing CostAddition child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceCostAdditionAt(CostType newValue, int index) { 
		ReplaceDomElementAt("", "CostAddition", index, newValue);
	}

} // ItemType

///<summary>A document model for JobTeamType element.</summary>
public class JobTeamType : Altova.Node
{

	#region Constructors

	public JobTeamType() : base() 
	{
	}

	public JobTeamType(System.Xml.XmlDocument doc) : base(doc)
	{
	}

	public JobTeamType(System.Xml.XmlNode node) : base(node) 
	{
	}

	public JobTeamType(Altova.Node node) : base(node)
	{
	}

	#endregion // Constructors

	/// <summary>
	/// Only TeamMember children exist here. Each one is adjusted itself, then descended into as
	/// ContactType so its contents are adjusted too.
	/// </summary>
	public override void AdjustPrefix()
	{
		
		{
			int nCount = DomChildCount(NodeType.Element, "", "TeamMember");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "TeamMember", i);
				InternalAdjustPrefix(DOMNode, true);
				// Without this step, prefixes inside each member would stay unadjusted even though
				// the member element itself was fixed.
				new ContactType(DOMNode).AdjustPrefix();
				
			}
		}
	}

	///<summary>TeamMember minimum occurence count: 0</summary>
	public int GetTeamMemberMinCount() { 
		// A team may have no members. Check HasTeamMember or GetTeamMemberCount before reading
		// index 0.
		return 0; 
	}

	///<summary>TeamMember maximum occurence count: 2147483647</summary>
	public int GetTeamMemberMaxCount() { 
		// Int32.MaxValue stands for an unbounded maximum, so any number of TeamMember children is
		// allowed.
		return Int32.MaxValue; 
	}

	///<summary>Returns the number of available TeamMember children.</summary>
	public int GetTeamMemberCount() { 
		return DomChildCount(NodeType.Element, "", "TeamMember");
	}

	///<summary>Returns true if at least one TeamMember child is available.</summary>
	public bool HasTeamMember() { 
		return HasDomChild(NodeType.Element, "", "TeamMember");
	}

	///<summary>Gets the value of the TeamMember child at a given index. If no index
	///is specified, the value of the first TeamMember element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public ContactType GetTeamMemberAt(int index) { 
		// Returns a wrapper on the member node, not a text value.
		return new ContactType(GetDomChildAt(NodeType.Element, "", "TeamMember", index));
	}

	///<summary>Gets the value of the TeamMember child at a given index. If no index
	///is specified, the value of the first TeamMember element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public ContactType GetTeamMember() { 
		return GetTeamMemberAt(0);
	}

	///<summary>Removes the TeamMember child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveTeamMemberAt(int index) { 
		RemoveDomChildAt(NodeType.Element, "", "TeamMember", index);
	}

	///<summary>Removes all TeamMember children.
	///</summary>
	public void RemoveTeamMember() { 
		// Removes from the front until HasTeamMember is false. The cost grows with the member
		// count because each pass queries the children again.
		while (HasTeamMember()) 
			RemoveTeamMemberAt(0);
	}

	///<summary>Adds a new TeamMember child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddTeamMember(ContactType newValue) { 
		// Each call adds one more member at the end; existing members are kept.
		AppendDomElement("", "TeamMember", newValue);
	}

	///<summary>Inserts a new TeamMember child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertTeamMemberAt(ContactType newValue, int index) { 
		// Inserts at the given position among TeamMember children. Later members shift up by one.
		InsertDomElementAt("", "TeamMember", index, newValue);
	}

	///<summary>Replaces an existing TeamMember child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceTeamMemberAt(ContactType newValue, int index) { 
		ReplaceDomElementAt("", "TeamMember", index, newValue);
	}

} // JobTeamType

///<summary>A document model for LABELType element.</summary>
public class LABELType : Altova.Node
{

	#region Constructors

	public LABELType() : base() 
	{
	}

	public LABELType(System.Xml.XmlDocument doc) : base(doc)
	{
	}

	public LABELType(System.Xml.XmlNode node) : base(node) 
	{
	}

	public LABELType(Altova.Node node) : base(node)
	{
	}

	#endregion // Constructors

	/// <summary>
	/// LabelTYPE is an attribute, so InternalAdjustPrefix gets false here, unlike the element
	/// cases.
	/// </summary>
	public override void AdjustPrefix()
	{
		
		{
			int nCount = DomChildCount(NodeType.Attribute, "", "LabelTYPE");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "LabelTYPE", i);
				InternalAdjustPrefix(DOMNode, false);
				
			}
		}	}

	///<summary>LabelTYPE minimum occurence count: 0</summary>
	public int GetLabelTYPEMinCount() { 
		return 0; 
	}

	///<summary>LabelTYPE maximum occurence count: 1</summary>
	public int GetLabelTYPEMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available LabelTYPE children.</summary>
	public int GetLabelTYPECount() { 
		// Counts attributes, not elements. Because an element carries at most one attribute of a
		// given name, this is 0 or 1.
		return DomChildCount(NodeType.Attribute, "", "LabelTYPE");
	}

	///<summary>Returns true if at least one LabelTYPE child is available.</summary>
	public bool HasLabelTYPE() { 
		return HasDomChild(NodeType.Attribute, "", "LabelTYPE");
	}

	///<summary>Gets the value of the LabelTYPE child at a given index. If no index
	///is specified, the value of the first LabelTYPE element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public LabelTYPEType GetLabelTYPEAt(int index) { 
		// The attribute's text is read into a LabelTYPEType value. It is a copy;
		// ReplaceLabelTYPEAt writes it back.
		return new LabelTYPEType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "LabelTYPE", index)));
	}

	///<summary>Gets the value of the LabelTYPE child at a given index. If no index
	///is specified, the value of the first LabelTYPE element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public LabelTYPEType GetLabelTYPE() { 
		return GetLabelTYPEAt(0);
	}

	///<summary>Removes the LabelTYPE child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveLabelTYPEAt(int index) { 
		RemoveDomChildAt(NodeType.Attribute, "", "LabelTYPE", index);
	}

	///<summary>Removes all LabelTYPE children.
	///</summary>
	public void RemoveLabelTYPE() { 
		// For an attribute this loop runs at most once, since only one can exist.
		while (HasLabelTYPE()) 
			RemoveLabelTYPEAt(0);
	}

	///<summary>Adds a new LabelTYPE child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddLabelTYPE(LabelTYPEType newValue) { 
		// Stored as the value's string form on an attribute.
		AppendDomChild(NodeType.Attribute, "", "LabelTYPE", newValue.ToString());
	}

	///<summary>Inserts a new LabelTYPE child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertLabelTYPEAt(LabelTYPEType newValue, int index) { 
		InsertDomChildAt(NodeType.Attribute, "", "LabelTYPE", index, newValue.ToString());
	}

	///<summary>Replaces an existing LabelTYPE child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceLabelTYPEAt(LabelTYPEType newValue, int index) { 
		ReplaceDomChildAt(NodeType.Attribute, "", "LabelTYPE", index, newValue.ToString());
	}

} // LABELType

/// <summary>
/// String value type for the LabelTYPE attribute. The constructor passes the text to SchemaString
/// unchanged.
/// </summary>
public class LabelTYPEType : Altova.Types.SchemaString
{
	public LabelTYPEType(string newValue) : base(newValue)
	{ 
		Validate();
	}

	public void Validate()
	{
	}
}

///<summary>A document model for MonetaryValueType element.</summary>
public class MonetaryValueType : Altova.Node
{

	#region Constructors

	public MonetaryValueType() : base() 
	{
	}

	public MonetaryValueType(System.Xml.XmlDocument doc) : base(doc)
	{
	}

	public MonetaryValueType(System.Xml.XmlNode node) : base(node) 
	{
	}

	public MonetaryValueType(Altova.Node node) : base(node)
	{
	}

	#endregion // Constructors

	/// <summary>
	/// Amount and Currency are both attributes, so both pass false. There are no nested complex
	/// children to descend into.
	/// </summary>
	public override void AdjustPrefix()
	{
		
		{
			int nCount = DomChildCount(NodeType.Attribute, "", "Amount");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "Amount", i);
				InternalAdjustPrefix(DOMNode, false);
				
			}
		}
		{
			int nCount = DomChildCount(NodeType.Attribute, "", "Currency");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Attribute, "", "Currency", i);
				InternalAdjustPrefix(DOMNode, false);
				
			}
		}	}

	///<summary>Amount minimum occurence count: 0</summary>
	public int GetAmountMinCount() { 
		// Amount is optional. HasAmount tells apart a missing attribute from a present one before
		// GetAmount is called.
		return 0; 
	}

	///<summary>Amount maximum occurence count: 1</summary>
	public int GetAmountMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available Amount children.</summary>
	public int GetAmountCount() { 
		return DomChildCount(NodeType.Attribute, "", "Amount");
	}

	///<summary>Returns true if at least one Amount child is available.</summary>
	public bool HasAmount() { 
		return HasDomChild(NodeType.Attribute, "", "Amount");
	}

	///<summary>Gets the value of the Amount child at a given index. If no index
	///is specified, the value of the first Amount element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaDecimal GetAmountAt(int index) { 
		// The attribute text is parsed into a SchemaDecimal, so text that is not a decimal fails
		// here, at read time, rather than when it was stored.
		return new Altova.Types.SchemaDecimal(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Amount", index)));
	}

	///<summary>Gets the value of the Amount child at a given index. If no index
	///is specified, the value of the first Amount element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public Altova.Types.SchemaDecimal GetAmount() { 
		return GetAmountAt(0);
	}

	///<summary>Removes the Amount child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveAmountAt(int index) { 
		RemoveDomChildAt(NodeType.Attribute, "", "Amount", index);
	}

	///<summary>Removes all Amount children.
	///</summary>
	public void RemoveAmount() { 
		while (HasAmount()) 
			RemoveAmountAt(0);
	}

	///<summary>Adds a new Amount child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddAmount(Altova.Types.SchemaDecimal newValue) { 
		// The decimal is written through ToString. For example, a value of 12.50 is stored as its
		// decimal string form on the Amount attribute.
		AppendDomChild(NodeType.Attribute, "", "Amount", newValue.ToString());
	}

	///<summary>Inserts a new Amount child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertAmountAt(Altova.Types.SchemaDecimal newValue, int index) { 
		InsertDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
	}

	///<summary>Replaces an existing Amount child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceAmountAt(Altova.Types.SchemaDecimal newValue, int index) { 
		ReplaceDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
	}

	///<summary>Currency minimum occurence count: 0</summary>
	public int GetCurrencyMinCount() { 
		return 0; 
	}

	///<summary>Currency maximum occurence count: 1</summary>
	public int GetCurrencyMaxCount() { 
		return 1; 
	}

	///<summary>Returns the number of available Currency children.</summary>
	public int GetCurrencyCount() { 
		return DomChildCount(NodeType.Attribute, "", "Currency");
	}

	///<summary>Returns true if at least one Currency child is available.</summary>
	public bool HasCurrency() { 
		return HasDomChild(NodeType.Attribute, "", "Currency");
	}

	///<summary>Gets the value of the Currency child at a given index. If no index
	///is specified, the value of the first Currency element will 
	///be returned.
	///<param name="index">The index of the returned child.</param>
	///<returns>The value of the child.</returns>
	///</summary>
	public CurrencyEnum GetCurrencyAt(int index) { 
		// The attribute text is turned into a CurrencyEnum. The accepted values are whatever that
		// type allows.
		return new CurrencyEnum(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Currency", index)));
	}

	///<summary>Gets the value of the Currency child at a given index. If no index
	///is specified, the value of the first Currency element will 
	///be returned.
	///<returns>The value of the child.</returns>
	///</summary>
	public CurrencyEnum GetCurrency() { 
		return GetCurrencyAt(0);
	}

	///<summary>Removes the Currency child at a given index. If no index
	///is specified, the first occurence will be removed.
	///<param name="index">The index of child to be removed.</param>
	///</summary>
	public void RemoveCurrencyAt(int index) { 
		RemoveDomChildAt(NodeType.Attribute, "", "Currency", index);
	}

	///<summary>Removes all Currency children.
	///</summary>
	public void RemoveCurrency() { 
		// At most one Currency attribute can exist, so this loop runs at most once.
		while (HasCurrency()) 
			RemoveCurrencyAt(0);
	}

	///<summary>Adds a new Currency child.</summary>
	///<param name="newValue">The new child.</param>
	public void AddCurrency(CurrencyEnum newValue) { 
		// Stored as the string form of the enum value.
		AppendDomChild(NodeType.Attribute, "", "Currency", newValue.ToString());
	}

	///<summary>Inserts a new Currency child at a specified index.</summary>
	///<param name="newValue">The new child.</param>
	///<param name="index">The index where child will be inserted.</param>
	public void InsertCurrencyAt(CurrencyEnum newValue, int index) { 
		InsertDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
	}

	///<summary>Replaces an existing Currency child at a specified index.</summary>
	///<param name="newValue">The new value of the child.</param>
	///<param name="index">The index of the changed child.</param>
	public void ReplaceCurrencyAt(CurrencyEnum newValue, int index) { 
		ReplaceDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
	}

} // MonetaryValueType
}
