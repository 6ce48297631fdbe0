/*
 * Wraps one XML node whose content is an optional OutputDirectory attribute and six repeating
 * child element kinds, all looked up with an empty namespace URI. Each kind gets the same accessor
 * set (min/max counts, count, has, get, remove, add, insert, replace), and each call reads or
 * edits the DOM directly, so a wrapper holds no cached copy of the children. Complex children are
 * returned as new wrapper objects (ContactType, ProjectType, ContractFormType, RoleFormType,
 * FormDescriptor) built over the child's DOM node. GlobalInstructionItemType is the exception: it
 * travels as element text converted to and from InstructionItemType. AdjustPrefix walks the same
 * children and recurses into each complex one.
 */
using System;
using Altova;
using Altova.Types;
using System.Xml;
namespace CaltaDor
{
	// Element wrapper classes -------------------------------------
	
	public class CaltaDorType : Altova.Node
	{
		
		/// <summary>
		/// Each constructor only forwards to the matching Altova.Node base constructor: empty, over
		/// an XmlDocument, over an XmlNode, or over another Node.
		/// </summary>
		public CaltaDorType() : base() {}
		public CaltaDorType(XmlDocument doc) : base(doc) {}
		public CaltaDorType(XmlNode node) : base(node) {}
		public CaltaDorType(Node node) : base(node) {}
	
		// AdjustPrefix method -----------------------------------------
	
		public override void AdjustPrefix()
		{
			// Visits the children in a fixed order: OutputDirectory, Company, Project,
			// ContractForm, RoleForm, Form, then GlobalInstructionItemType. The count is read
			// again for each kind before its loop.
			int count;
	
			count = DomChildCount(NodeType.Attribute, "", "OutputDirectory");
			for (int i = 0; i < count; ++i)
			{
				// The flag is false for this attribute and true for every element below; what it
				// changes is decided inside InternalAdjustPrefix.
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "OutputDirectory", i), false);
			}
			count = DomChildCount(NodeType.Element, "", "Company");
			for (int i = 0; i < count; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Company", i);
	            // The element's own prefix is adjusted first. After that, its typed wrapper fixes
	            // the nested content, so the whole subtree is handled depth-first.
	            InternalAdjustPrefix(domNode, true);
				ContactType tmp = new ContactType(domNode);
				tmp.AdjustPrefix();
			}
			count = DomChildCount(NodeType.Element, "", "Project");
			for (int i = 0; i < count; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Project", i);
	            InternalAdjustPrefix(domNode, true);
				ProjectType tmp = new ProjectType(domNode);
				tmp.AdjustPrefix();
			}
			count = DomChildCount(NodeType.Element, "", "ContractForm");
			for (int i = 0; i < count; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ContractForm", i);
	            InternalAdjustPrefix(domNode, true);
				ContractFormType tmp = new ContractFormType(domNode);
				tmp.AdjustPrefix();
			}
			count = DomChildCount(NodeType.Element, "", "RoleForm");
			for (int i = 0; i < count; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "RoleForm", i);
	            InternalAdjustPrefix(domNode, true);
				RoleFormType tmp = new RoleFormType(domNode);
				tmp.AdjustPrefix();
			}
			count = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < count; ++i)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Form", i);
	            InternalAdjustPrefix(domNode, true);
				FormDescriptor tmp = new FormDescriptor(domNode);
				tmp.AdjustPrefix();
			}
			count = DomChildCount(NodeType.Element, "", "GlobalInstructionItemType");
			for (int i = 0; i < count; ++i)
			{
				// This child holds only a text value, so it gets a prefix adjustment but has no
				// wrapper to recurse into.
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "GlobalInstructionItemType", i), true);
			}
		}
	
		// OutputDirectory accessor methods
		public int GetOutputDirectoryMinCount() { return 0; }
		/// <summary>
		/// Min 0 / max 1 describe an optional attribute; these values are only reported, and the
		/// add methods do not check them.
		/// </summary>
		public int GetOutputDirectoryMaxCount() { return 1; }
		public int GetOutputDirectoryCount()
		{
			return DomChildCount(NodeType.Attribute, "", "OutputDirectory");
		}
		
		public bool HasOutputDirectory()
		{
			return HasDomChild(NodeType.Attribute, "", "OutputDirectory");
		}
		
		public SchemaString GetOutputDirectoryAt(int index)
		{
			// The attribute's string value is wrapped in a SchemaString. For an attribute, index 0
			// is the only one that can exist.
			return new SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "OutputDirectory", index)));
		}
		
		public SchemaString GetOutputDirectory()
		{
			// Shorthand for index 0. With no attribute present, the result depends on
			// GetDomChildAt, so check HasOutputDirectory first.
			return GetOutputDirectoryAt(0);
		}
		
		public void RemoveOutputDirectoryAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "OutputDirectory", index);
		}
		
		public void RemoveOutputDirectory()
		{
			// Removing index 0 until HasOutputDirectory is false clears every match. It does
			// nothing when there are none.
			while (HasOutputDirectory())
				RemoveOutputDirectoryAt(0);
		}
		
		public void AddOutputDirectory(SchemaString newValue)
		{
			// The value is stored as newValue.ToString(), so the attribute keeps only its text
			// form.
			AppendDomChild(NodeType.Attribute, "", "OutputDirectory", newValue.ToString());
		}
		
		public void InsertOutputDirectoryAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "OutputDirectory", index, newValue.ToString());
		}
		
		public void ReplaceOutputDirectoryAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "OutputDirectory", index, newValue.ToString());
		}
	
		// Company accessor methods
		public int GetCompanyMinCount() { return 0; }
		/// <summary>
		/// Int32.MaxValue stands for an unbounded count: Company may appear zero or more times.
		/// </summary>
		public int GetCompanyMaxCount() { return System.Int32.MaxValue; }
		public int GetCompanyCount()
		{
			return DomChildCount(NodeType.Element, "", "Company");
		}
		
		public bool HasCompany()
		{
			return HasDomChild(NodeType.Element, "", "Company");
		}
		
		public ContactType GetCompanyAt(int index)
		{
			// Each call builds a new ContactType over the index-th Company child. Two calls with
			// the same index return two distinct wrapper objects over the same node.
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Company", index));
		}
		
		public ContactType GetCompany()
		{
			return GetCompanyAt(0);
		}
		
		public void RemoveCompanyAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Company", index);
		}
		
		public void RemoveCompany()
		{
			// The same remove-at-0 loop as OutputDirectory: after each removal the next match
			// shifts to index 0.
			while (HasCompany())
				RemoveCompanyAt(0);
		}
		
		public void AddCompany(ContactType newValue)
		{
			// Complex values go through AppendDomElement with the wrapper itself. The string-based
			// AppendDomChild is used only for OutputDirectory and GlobalInstructionItemType.
			AppendDomElement("", "Company", newValue);
		}
		
		public void InsertCompanyAt(ContactType newValue, int index)
		{
			// Insert places the new Company at the given position among Company children. Replace
			// at 190 swaps out the one already there.
			InsertDomElementAt("", "Company", index, newValue);
		}
		
		public void ReplaceCompanyAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Company", index, newValue);
		}
	
		// Project accessor methods
		public int GetProjectMinCount() { return 0; }
		public int GetProjectMaxCount() { return System.Int32.MaxValue; }
		public int GetProjectCount()
		{
			return DomChildCount(NodeType.Element, "", "Project");
		}
		
		public bool HasProject()
		{
			return HasDomChild(NodeType.Element, "", "Project");
		}
		
		public ProjectType GetProjectAt(int index)
		{
			// Same pattern as Company: each call gives a new ProjectType over the index-th Project
			// element.
			return new ProjectType(GetDomChildAt(NodeType.Element, "", "Project", index));
		}
		
		public ProjectType GetProject()
		{
			return GetProjectAt(0);
		}
		
		public void RemoveProjectAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Project", index);
		}
		
		public void RemoveProject()
		{
			// Clears every Project child one at a time from the front.
			while (HasProject())
				RemoveProjectAt(0);
		}
		
		public void AddProject(ProjectType newValue)
		{
			AppendDomElement("", "Project", newValue);
		}
		
		public void InsertProjectAt(ProjectType newValue, int index)
		{
			InsertDomElementAt("", "Project", index, newValue);
		}
		
		public void ReplaceProjectAt(ProjectType newValue, int index)
		{
			ReplaceDomElementAt("", "Project", index, newValue);
		}
	
		// ContractForm accessor methods
		public int GetContractFormMinCount() { return 0; }
		public int GetContractFormMaxCount() { return System.Int32.MaxValue; }
		public int GetContractFormCount()
		{
			return DomChildCount(NodeType.Element, "", "ContractForm");
		}
		
		public bool HasContractForm()
		{
			return HasDomChild(NodeType.Element, "", "ContractForm");
		}
		
		public ContractFormType GetContractFormAt(int index)
		{
			// Returns a new ContractFormType wrapper each time, as with the other complex
			// children.
			return new ContractFormType(GetDomChildAt(NodeType.Element, "", "ContractForm", index));
		}
		
		public ContractFormType GetContractForm()
		{
			return GetContractFormAt(0);
		}
		
		public void RemoveContractFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContractForm", index);
		}
		
		public void RemoveContractForm()
		{
			// Empties all ContractForm children; it is safe to call when none exist because the
			// loop tests HasContractForm first.
			while (HasContractForm())
				RemoveContractFormAt(0);
		}
		
		public void AddContractForm(ContractFormType newValue)
		{
			AppendDomElement("", "ContractForm", newValue);
		}
		
		public void InsertContractFormAt(ContractFormType newValue, int index)
		{
			InsertDomElementAt("", "ContractForm", index, newValue);
		}
		
		public void ReplaceContractFormAt(ContractFormType newValue, int index)
		{
			ReplaceDomElementAt("", "ContractForm", index, newValue);
		}
	
		// RoleForm accessor methods
		public int GetRoleFormMinCount() { return 0; }
		public int GetRoleFormMaxCount() { return System.Int32.MaxValue; }
		public int GetRoleFormCount()
		{
			return DomChildCount(NodeType.Element, "", "RoleForm");
		}
		
		public bool HasRoleForm()
		{
			return HasDomChild(NodeType.Element, "", "RoleForm");
		}
		
		public RoleFormType GetRoleFormAt(int index)
		{
			// Returns a new RoleFormType over the index-th RoleForm element.
			return new RoleFormType(GetDomChildAt(NodeType.Element, "", "RoleForm", index));
		}
		
		public RoleFormType GetRoleForm()
		{
			return GetRoleFormAt(0);
		}
		
		public void RemoveRoleFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RoleForm", index);
		}
		
		public void RemoveRoleForm()
		{
			// Removes every RoleForm child from the front until none are left.
			while (HasRoleForm())
				RemoveRoleFormAt(0);
		}
		
		public void AddRoleForm(RoleFormType newValue)
		{
			AppendDomElement("", "RoleForm", newValue);
		}
		
		public void InsertRoleFormAt(RoleFormType newValue, int index)
		{
			InsertDomElementAt("", "RoleForm", index, newValue);
		}
		
		public void ReplaceRoleFormAt(RoleFormType newValue, int index)
		{
			ReplaceDomElementAt("", "RoleForm", index, newValue);
		}
	
		// Form accessor methods
		public int GetFormMinCount() { return 0; }
		public int GetFormMaxCount() { return System.Int32.MaxValue; }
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
			// The element name is Form, but the wrapper type is FormDescriptor.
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
			// Appends after any existing Form children via AppendDomElement, like the other
			// complex kinds.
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
	
		// GlobalInstructionItemType accessor methods
		public int GetGlobalInstructionItemTypeMinCount() { return 0; }
		public int GetGlobalInstructionItemTypeMaxCount() { return System.Int32.MaxValue; }
		public int GetGlobalInstructionItemTypeCount()
		{
			return DomChildCount(NodeType.Element, "", "GlobalInstructionItemType");
		}
		
		public bool HasGlobalInstructionItemType()
		{
			return HasDomChild(NodeType.Element, "", "GlobalInstructionItemType");
		}
		
		public InstructionItemType GetGlobalInstructionItemTypeAt(int index)
		{
			// Unlike the complex kinds, this reads the element's text value and builds an
			// InstructionItemType from it, so no node wrapper is returned.
			return new InstructionItemType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "GlobalInstructionItemType", index)));
		}
		
		public InstructionItemType GetGlobalInstructionItemType()
		{
			return GetGlobalInstructionItemTypeAt(0);
		}
		
		public void RemoveGlobalInstructionItemTypeAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "GlobalInstructionItemType", index);
		}
		
		public void RemoveGlobalInstructionItemType()
		{
			// Removes every GlobalInstructionItemType child from index 0 until
			// HasGlobalInstructionItemType is false.
			while (HasGlobalInstructionItemType())
				RemoveGlobalInstructionItemTypeAt(0);
		}
		
		public void AddGlobalInstructionItemType(InstructionItemType newValue)
		{
			// Writes newValue.ToString() as the element's text, the reverse of the text read in
			// GetGlobalInstructionItemTypeAt.
			AppendDomChild(NodeType.Element, "", "GlobalInstructionItemType", newValue.ToString());
		}
		
		public void InsertGlobalInstructionItemTypeAt(InstructionItemType newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "GlobalInstructionItemType", index, newValue.ToString());
		}
		
		public void ReplaceGlobalInstructionItemTypeAt(InstructionItemType newValue, int index)
		{
			// Replaces the index-th element with a new one holding newValue's text. Other
			// GlobalInstructionItemType children keep their positions.
			ReplaceDomChildAt(NodeType.Element, "", "GlobalInstructionItemType", index, newValue.ToString());
		}
	
	}

}
