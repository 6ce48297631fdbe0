using System;
using System.Xml;
using Altova;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// A contract form template as the data store keeps it (Contract Forms.Content); it has the
	/// ContractForm layout, so it is added where a ContractFormType is expected.
	/// </summary>
	public class ContractFormTemplateType : ContractFormType
	{
		public ContractFormTemplateType() : base() {}
		public ContractFormTemplateType(XmlDocument doc) : base(doc) {}
		public ContractFormTemplateType(XmlNode node) : base(node) {}
		public ContractFormTemplateType(Node node) : base(node) {}
	} // ContractFormTemplateType

	/// <summary>
	/// A form template as the data store keeps it (Forms.Content), laid out as a Form descriptor.
	/// </summary>
	public class FormTemplateType : FormDescriptor
	{
		public FormTemplateType() : base() {}
		public FormTemplateType(XmlDocument doc) : base(doc) {}
		public FormTemplateType(XmlNode node) : base(node) {}
		public FormTemplateType(Node node) : base(node) {}
	} // FormTemplateType

	/// <summary>
	/// A role form template as the data store keeps it (Role Forms.Content), laid out as a RoleForm.
	/// </summary>
	public class RoleFormTemplateType : RoleFormType
	{
		public RoleFormTemplateType() : base() {}
		public RoleFormTemplateType(XmlDocument doc) : base(doc) {}
		public RoleFormTemplateType(XmlNode node) : base(node) {}
		public RoleFormTemplateType(Node node) : base(node) {}
	} // RoleFormTemplateType

	/// <summary>
	/// An instruction item type name (Instruction Item Types.ID), kept as GlobalInstructionItemType
	/// text; any string is accepted, as for InstructionItemType.
	/// </summary>
	public class InstructionItemTypeType : InstructionItemType
	{
		public InstructionItemTypeType(string newValue) : base(newValue) {}
	} // InstructionItemTypeType
} // CaltaDor
