/*
 * Wraps one contact element of an XML document and reads or edits its child elements by name
 * through inherited DOM helpers, keeping no state of its own beyond the node given to a
 * constructor. Each child name gets the same group of methods: fixed minimum and maximum counts, a
 * live count and presence test, indexed get, remove, append, insert and replace. Text children are
 * read by wrapping the node's value in SchemaString, SchemaBoolean or Role, and are written from
 * newValue.ToString(). Structured children (PostalAddress, FormAddress, Contact, IsCustomLogo) are
 * returned as wrapper objects built on the child node and written as whole elements. AdjustPrefix
 * walks every known child in a fixed order and recurses into the structured ones, including nested
 * Contact elements.
 */
using System;
using System.Xml;
using Altova.Types;

namespace CaltaDor
{
	/// <summary>
	/// ContactType derives from NBSvCardType, which supplies construction, child lookup and the
	/// Append/Insert/Replace/Remove helpers. Every child lookup here passes an empty namespace URI,
	/// so only children whose names match with no namespace are seen.
	/// </summary>
	public class ContactType : NBSvCardType
	{
		/// <summary>
		/// The parameterless constructor leaves node creation to the base. The other three bind the
		/// wrapper to an existing document, DOM node or Altova node, and that is how GetContactAt
		/// and AdjustPrefix build wrappers over nested children.
		/// </summary>
		public ContactType() : base() {}

		public ContactType(XmlDocument doc) : base(doc) {}
		public ContactType(XmlNode node) : base(node) {}
		public ContactType(Altova.Node node) : base(node) {}

		/// <summary>
		/// Adjusts prefixes on each listed child name in turn. Each block reads the count once and
		/// then visits indexes 0 to count-1. This holds because the loops only adjust prefixes and
		/// never add or remove children, so the count stays valid. Children whose names are not
		/// listed here are not visited.
		/// </summary>
		public override void AdjustPrefix()
		{
			// count is reused by every block below, so each block must reassign it before its loop
			// runs.
			int count;

			count = DomChildCount(NodeType.Element, "", "CompanyName");
			for (int CompanyNameIndex = 0; CompanyNameIndex < count; ++CompanyNameIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "CompanyName", CompanyNameIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "CompanyRole");
			for (int CompanyRoleIndex = 0; CompanyRoleIndex < count; ++CompanyRoleIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "CompanyRole", CompanyRoleIndex), true);
			}

			// PostalAddress children are structured. After adjusting the element itself, the code
			// wraps it in ComplexAddress so that type can adjust its own descendants. For two
			// PostalAddress elements that means two InternalAdjustPrefix calls plus two nested
			// AdjustPrefix walks.
			count = DomChildCount(NodeType.Element, "", "PostalAddress");
			for (int PostalAddressIndex = 0; PostalAddressIndex < count; ++PostalAddressIndex)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "PostalAddress", PostalAddressIndex);
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new ComplexAddress(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "FormAddress");
			for (int FormAddressIndex = 0; FormAddressIndex < count; ++FormAddressIndex)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "FormAddress", FormAddressIndex);
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new SimpleAddress(domNode).AdjustPrefix();
			}

			// Nested Contact elements are handled by a new ContactType over the child node, so
			// this method recurses once per level of Contact nesting. A chain three Contacts deep
			// below this one runs the whole walk three more times.
			count = DomChildCount(NodeType.Element, "", "Contact");
			for (int ContactIndex = 0; ContactIndex < count; ++ContactIndex)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Contact", ContactIndex);
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new ContactType(domNode).AdjustPrefix();
			}

			count = DomChildCount(NodeType.Element, "", "Notes");
			for (int NotesIndex = 0; NotesIndex < count; ++NotesIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Notes", NotesIndex), true);
			}

			// Text-only children such as ContactName only need their own element adjusted, since
			// the code gives them no wrapper to recurse into.
			count = DomChildCount(NodeType.Element, "", "ContactName");
			for (int ContactNameIndex = 0; ContactNameIndex < count; ++ContactNameIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContactName", ContactNameIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "ContactPosition");
			for (int ContactPositionIndex = 0; ContactPositionIndex < count; ++ContactPositionIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContactPosition", ContactPositionIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "ContactTitle");
			for (int ContactTitleIndex = 0; ContactTitleIndex < count; ++ContactTitleIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContactTitle", ContactTitleIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "ContactSalutation");
			for (int ContactSalutationIndex = 0; ContactSalutationIndex < count; ++ContactSalutationIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContactSalutation", ContactSalutationIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "ContactEmailAddress");
			for (int ContactEmailAddressIndex = 0; ContactEmailAddressIndex < count; ++ContactEmailAddressIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "ContactEmailAddress", ContactEmailAddressIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "GlobalID");
			for (int GlobalIDIndex = 0; GlobalIDIndex < count; ++GlobalIDIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "GlobalID", GlobalIDIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "OldCAFgenID");
			for (int OldCAFgenIDIndex = 0; OldCAFgenIDIndex < count; ++OldCAFgenIDIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "OldCAFgenID", OldCAFgenIDIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "IsCA");
			for (int IsCAIndex = 0; IsCAIndex < count; ++IsCAIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsCA", IsCAIndex), true);
			}

			count = DomChildCount(NodeType.Element, "", "IsRIBACrestHidden");
			for (int IsRIBACrestHiddenIndex = 0; IsRIBACrestHiddenIndex < count; ++IsRIBACrestHiddenIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IsRIBACrestHidden", IsRIBACrestHiddenIndex), true);
			}

			// IsCustomLogo is recursed into like the address children, through IsCustomLogoType,
			// rather than only being adjusted at its own level.
			count = DomChildCount(NodeType.Element, "", "IsCustomLogo");
			for (int IsCustomLogoIndex = 0; IsCustomLogoIndex < count; ++IsCustomLogoIndex)
			{
				XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IsCustomLogo", IsCustomLogoIndex);
				Altova.Node.InternalAdjustPrefix(domNode, true);
				new IsCustomLogoType(domNode).AdjustPrefix();
			}

			// IssuerRole is the last name visited. A child name added to this class needs its own
			// block here, or its prefix is left untouched by this walk.
			count = DomChildCount(NodeType.Element, "", "IssuerRole");
			for (int IssuerRoleIndex = 0; IssuerRoleIndex < count; ++IssuerRoleIndex)
			{
				Altova.Node.InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssuerRole", IssuerRoleIndex), true);
			}
		}

		#region CompanyName accessor methods
		/// <summary>
		/// The minimum and maximum are constants saying CompanyName is optional and single.
		/// AddCompanyName appends without comparing against the maximum, so a caller that must keep
		/// to one should check HasCompanyName or GetCompanyNameCount first.
		/// </summary>
		public int GetCompanyNameMinCount()
		{
			return 0;
		}

		public int GetCompanyNameMaxCount()
		{
			return 1;
		}

		/// <summary>
		/// The count is taken from the DOM on each call, so it reflects adds and removals made
		/// since the last call.
		/// </summary>
		public int GetCompanyNameCount()
		{
			return DomChildCount(NodeType.Element, "", "CompanyName");
		}

		public bool HasCompanyName()
		{
			return HasDomChild(NodeType.Element, "", "CompanyName");
		}

		/// <summary>
		/// Reads the text value of the index-th CompanyName child and wraps it in a SchemaString.
		/// The index is passed together with the element name, so it selects among CompanyName
		/// children only.
		/// </summary>
		public Altova.Types.SchemaString GetCompanyNameAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "CompanyName", index)));
		}

		/// <summary>
		/// Shortcut for index 0. Callers should check HasCompanyName first when the element may be
		/// absent, because this always asks for the first child whether or not one exists.
		/// </summary>
		public Altova.Types.SchemaString GetCompanyName()
		{
			return GetCompanyNameAt(0);
		}

		public void RemoveCompanyNameAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "CompanyName", index);
		}

		/// <summary>
		/// Removes at index 0 until none remain. With three CompanyName children it removes three
		/// times, after which HasCompanyName returns false. Always removing the first child avoids
		/// the skipped elements that a forward loop over shifting indexes would cause.
		/// </summary>
		public void RemoveCompanyName()
		{
			while (HasCompanyName())
				RemoveCompanyNameAt(0);
		}

		/// <summary>
		/// The value is stored as its ToString() text, so the string form of SchemaString decides
		/// what ends up in the element.
		/// </summary>
		public void AddCompanyName(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "CompanyName", newValue.ToString());
		}

		/// <summary>
		/// Insert and replace use the same name-scoped index as GetCompanyNameAt. Insert adds a new
		/// child at that position, while replace overwrites the child already there.
		/// </summary>
		public void InsertCompanyNameAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "CompanyName", index, newValue.ToString());
		}

		public void ReplaceCompanyNameAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "CompanyName", index, newValue.ToString());
		}

		#endregion CompanyName accessor methods

		#region CompanyRole accessor methods
		/// <summary>
		/// CompanyRole is the only repeating text child with its own value type. Its maximum of
		/// Int32.MaxValue marks it as unbounded, and its values go through Role rather than
		/// SchemaString.
		/// </summary>
		public int GetCompanyRoleMinCount()
		{
			return 0;
		}

		public int GetCompanyRoleMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetCompanyRoleCount()
		{
			return DomChildCount(NodeType.Element, "", "CompanyRole");
		}

		public bool HasCompanyRole()
		{
			return HasDomChild(NodeType.Element, "", "CompanyRole");
		}

		/// <summary>
		/// The child's raw text passes straight into Role's constructor with no check here.
		/// </summary>
		public Role GetCompanyRoleAt(int index)
		{
			return new Role(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "CompanyRole", index)));
		}

		public Role GetCompanyRole()
		{
			return GetCompanyRoleAt(0);
		}

		public void RemoveCompanyRoleAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "CompanyRole", index);
		}

		/// <summary>
		/// Uses the same clear-all loop as RemoveCompanyName. Because roles repeat, the number of
		/// removals equals GetCompanyRoleCount at the time of the call.
		/// </summary>
		public void RemoveCompanyRole()
		{
			while (HasCompanyRole())
				RemoveCompanyRoleAt(0);
		}

		public void AddCompanyRole(Role newValue)
		{
			AppendDomChild(NodeType.Element, "", "CompanyRole", newValue.ToString());
		}

		public void InsertCompanyRoleAt(Role newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "CompanyRole", index, newValue.ToString());
		}

		public void ReplaceCompanyRoleAt(Role newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "CompanyRole", index, newValue.ToString());
		}

		#endregion CompanyRole accessor methods

		#region PostalAddress accessor methods
		/// <summary>
		/// PostalAddress may repeat without limit, unlike FormAddress, which is capped at one. Both
		/// are structured children handled as elements rather than as text.
		/// </summary>
		public int GetPostalAddressMinCount()
		{
			return 0;
		}

		public int GetPostalAddressMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetPostalAddressCount()
		{
			return DomChildCount(NodeType.Element, "", "PostalAddress");
		}

		public bool HasPostalAddress()
		{
			return HasDomChild(NodeType.Element, "", "PostalAddress");
		}

		/// <summary>
		/// Returns a ComplexAddress built on the child node found in this contact's DOM, not on a
		/// copy of its text.
		/// </summary>
		public ComplexAddress GetPostalAddressAt(int index)
		{
			return new ComplexAddress(GetDomChildAt(NodeType.Element, "", "PostalAddress", index));
		}

		public ComplexAddress GetPostalAddress()
		{
			return GetPostalAddressAt(0);
		}

		public void RemovePostalAddressAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "PostalAddress", index);
		}

		public void RemovePostalAddress()
		{
			while (HasPostalAddress())
				RemovePostalAddressAt(0);
		}

		/// <summary>
		/// Structured children are added with AppendDomElement and the wrapper object itself,
		/// unlike text children, which pass ToString(). The element name PostalAddress is supplied
		/// by this call.
		/// </summary>
		public void AddPostalAddress(ComplexAddress newValue)
		{
			AppendDomElement("", "PostalAddress", newValue);
		}

		public void InsertPostalAddressAt(ComplexAddress newValue, int index)
		{
			InsertDomElementAt("", "PostalAddress", index, newValue);
		}

		/// <summary>
		/// Uses the same PostalAddress-only numbering as GetPostalAddressAt, so a value read at
		/// index i can be changed and written back at i.
		/// </summary>
		public void ReplacePostalAddressAt(ComplexAddress newValue, int index)
		{
			ReplaceDomElementAt("", "PostalAddress", index, newValue);
		}

		#endregion PostalAddress accessor methods

		#region FormAddress accessor methods
		/// <summary>
		/// FormAddress uses SimpleAddress while PostalAddress uses ComplexAddress. The two are
		/// separate child names with separate limits.
		/// </summary>
		public int GetFormAddressMinCount()
		{
			return 0;
		}

		public int GetFormAddressMaxCount()
		{
			return 1;
		}

		public int GetFormAddressCount()
		{
			return DomChildCount(NodeType.Element, "", "FormAddress");
		}

		public bool HasFormAddress()
		{
			return HasDomChild(NodeType.Element, "", "FormAddress");
		}

		public SimpleAddress GetFormAddressAt(int index)
		{
			return new SimpleAddress(GetDomChildAt(NodeType.Element, "", "FormAddress", index));
		}

		public SimpleAddress GetFormAddress()
		{
			return GetFormAddressAt(0);
		}

		public void RemoveFormAddressAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "FormAddress", index);
		}

		public void RemoveFormAddress()
		{
			while (HasFormAddress())
				RemoveFormAddressAt(0);
		}

		public void AddFormAddress(SimpleAddress newValue)
		{
			AppendDomElement("", "FormAddress", newValue);
		}

		public void InsertFormAddressAt(SimpleAddress newValue, int index)
		{
			InsertDomElementAt("", "FormAddress", index, newValue);
		}

		public void ReplaceFormAddressAt(SimpleAddress newValue, int index)
		{
			ReplaceDomElementAt("", "FormAddress", index, newValue);
		}

		#endregion FormAddress accessor methods

		#region Contact accessor methods
		/// <summary>
		/// Contact children are of this same type, so a contact can hold any number of
		/// sub-contacts, each with its own full set of accessors.
		/// </summary>
		public int GetContactMinCount()
		{
			return 0;
		}

		public int GetContactMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetContactCount()
		{
			return DomChildCount(NodeType.Element, "", "Contact");
		}

		public bool HasContact()
		{
			return HasDomChild(NodeType.Element, "", "Contact");
		}

		/// <summary>
		/// Each call creates a new ContactType over the index-th Contact child. Two calls with the
		/// same index give two wrapper objects over one node.
		/// </summary>
		public ContactType GetContactAt(int index)
		{
			return new ContactType(GetDomChildAt(NodeType.Element, "", "Contact", index));
		}

		public ContactType GetContact()
		{
			return GetContactAt(0);
		}

		public void RemoveContactAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Contact", index);
		}

		public void RemoveContact()
		{
			while (HasContact())
				RemoveContactAt(0);
		}

		public void AddContact(ContactType newValue)
		{
			AppendDomElement("", "Contact", newValue);
		}

		public void InsertContactAt(ContactType newValue, int index)
		{
			InsertDomElementAt("", "Contact", index, newValue);
		}

		public void ReplaceContactAt(ContactType newValue, int index)
		{
			ReplaceDomElementAt("", "Contact", index, newValue);
		}

		#endregion Contact accessor methods

		#region Notes accessor methods
		/// <summary>
		/// Notes and CompanyRole are the only text children with no upper limit. Every other text
		/// child here is capped at one.
		/// </summary>
		public int GetNotesMinCount()
		{
			return 0;
		}

		public int GetNotesMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetNotesCount()
		{
			return DomChildCount(NodeType.Element, "", "Notes");
		}

		public bool HasNotes()
		{
			return HasDomChild(NodeType.Element, "", "Notes");
		}

		public Altova.Types.SchemaString GetNotesAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Notes", index)));
		}

		public Altova.Types.SchemaString GetNotes()
		{
			return GetNotesAt(0);
		}

		public void RemoveNotesAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Notes", index);
		}

		public void RemoveNotes()
		{
			while (HasNotes())
				RemoveNotesAt(0);
		}

		public void AddNotes(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Notes", newValue.ToString());
		}

		public void InsertNotesAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString());
		}

		public void ReplaceNotesAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Notes", index, newValue.ToString());
		}

		#endregion Notes accessor methods

		#region ContactName accessor methods
		/// <summary>
		/// ContactName through ContactEmailAddress follow the CompanyName pattern exactly:
		/// optional, at most one, and read and written as SchemaString text.
		/// </summary>
		public int GetContactNameMinCount()
		{
			return 0;
		}

		public int GetContactNameMaxCount()
		{
			return 1;
		}

		public int GetContactNameCount()
		{
			return DomChildCount(NodeType.Element, "", "ContactName");
		}

		public bool HasContactName()
		{
			return HasDomChild(NodeType.Element, "", "ContactName");
		}

		public Altova.Types.SchemaString GetContactNameAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContactName", index)));
		}

		public Altova.Types.SchemaString GetContactName()
		{
			return GetContactNameAt(0);
		}

		public void RemoveContactNameAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContactName", index);
		}

		public void RemoveContactName()
		{
			while (HasContactName())
				RemoveContactNameAt(0);
		}

		public void AddContactName(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContactName", newValue.ToString());
		}

		public void InsertContactNameAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContactName", index, newValue.ToString());
		}

		public void ReplaceContactNameAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContactName", index, newValue.ToString());
		}

		#endregion ContactName accessor methods

		#region ContactPosition accessor methods
		public int GetContactPositionMinCount()
		{
			return 0;
		}

		public int GetContactPositionMaxCount()
		{
			return 1;
		}

		public int GetContactPositionCount()
		{
			return DomChildCount(NodeType.Element, "", "ContactPosition");
		}

		public bool HasContactPosition()
		{
			return HasDomChild(NodeType.Element, "", "ContactPosition");
		}

		public Altova.Types.SchemaString GetContactPositionAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContactPosition", index)));
		}

		public Altova.Types.SchemaString GetContactPosition()
		{
			return GetContactPositionAt(0);
		}

		public void RemoveContactPositionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContactPosition", index);
		}

		public void RemoveContactPosition()
		{
			while (HasContactPosition())
				RemoveContactPositionAt(0);
		}

		public void AddContactPosition(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContactPosition", newValue.ToString());
		}

		public void InsertContactPositionAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContactPosition", index, newValue.ToString());
		}

		public void ReplaceContactPositionAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContactPosition", index, newValue.ToString());
		}

		#endregion ContactPosition accessor methods

		#region ContactTitle accessor methods
		public int GetContactTitleMinCount()
		{
			return 0;
		}

		public int GetContactTitleMaxCount()
		{
			return 1;
		}

		public int GetContactTitleCount()
		{
			return DomChildCount(NodeType.Element, "", "ContactTitle");
		}

		public bool HasContactTitle()
		{
			return HasDomChild(NodeType.Element, "", "ContactTitle");
		}

		public Altova.Types.SchemaString GetContactTitleAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContactTitle", index)));
		}

		public Altova.Types.SchemaString GetContactTitle()
		{
			return GetContactTitleAt(0);
		}

		public void RemoveContactTitleAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContactTitle", index);
		}

		public void RemoveContactTitle()
		{
			while (HasContactTitle())
				RemoveContactTitleAt(0);
		}

		public void AddContactTitle(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContactTitle", newValue.ToString());
		}

		public void InsertContactTitleAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContactTitle", index, newValue.ToString());
		}

		public void ReplaceContactTitleAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContactTitle", index, newValue.ToString());
		}

		#endregion ContactTitle accessor methods

		#region ContactSalutation accessor methods
		public int GetContactSalutationMinCount()
		{
			return 0;
		}

		public int GetContactSalutationMaxCount()
		{
			return 1;
		}

		public int GetContactSalutationCount()
		{
			return DomChildCount(NodeType.Element, "", "ContactSalutation");
		}

		public bool HasContactSalutation()
		{
			return HasDomChild(NodeType.Element, "", "ContactSalutation");
		}

		public Altova.Types.SchemaString GetContactSalutationAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContactSalutation", index)));
		}

		public Altova.Types.SchemaString GetContactSalutation()
		{
			return GetContactSalutationAt(0);
		}

		public void RemoveContactSalutationAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContactSalutation", index);
		}

		public void RemoveContactSalutation()
		{
			while (HasContactSalutation())
				RemoveContactSalutationAt(0);
		}

		public void AddContactSalutation(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContactSalutation", newValue.ToString());
		}

		public void InsertContactSalutationAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContactSalutation", index, newValue.ToString());
		}

		public void ReplaceContactSalutationAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContactSalutation", index, newValue.ToString());
		}

		#endregion ContactSalutation accessor methods

		#region ContactEmailAddress accessor methods
		public int GetContactEmailAddressMinCount()
		{
			return 0;
		}

		public int GetContactEmailAddressMaxCount()
		{
			return 1;
		}

		public int GetContactEmailAddressCount()
		{
			return DomChildCount(NodeType.Element, "", "ContactEmailAddress");
		}

		public bool HasContactEmailAddress()
		{
			return HasDomChild(NodeType.Element, "", "ContactEmailAddress");
		}

		public Altova.Types.SchemaString GetContactEmailAddressAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "ContactEmailAddress", index)));
		}

		public Altova.Types.SchemaString GetContactEmailAddress()
		{
			return GetContactEmailAddressAt(0);
		}

		public void RemoveContactEmailAddressAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "ContactEmailAddress", index);
		}

		public void RemoveContactEmailAddress()
		{
			while (HasContactEmailAddress())
				RemoveContactEmailAddressAt(0);
		}

		public void AddContactEmailAddress(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "ContactEmailAddress", newValue.ToString());
		}

		public void InsertContactEmailAddressAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "ContactEmailAddress", index, newValue.ToString());
		}

		public void ReplaceContactEmailAddressAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "ContactEmailAddress", index, newValue.ToString());
		}

		#endregion ContactEmailAddress accessor methods

		#region GlobalID accessor methods
		/// <summary>
		/// GlobalID is the only child with a minimum of one, so a contact is expected to carry
		/// exactly one. RemoveGlobalID still deletes it, leaving the element below that minimum
		/// until a new value is added.
		/// </summary>
		public int GetGlobalIDMinCount()
		{
			return 1;
		}

		public int GetGlobalIDMaxCount()
		{
			return 1;
		}

		public int GetGlobalIDCount()
		{
			return DomChildCount(NodeType.Element, "", "GlobalID");
		}

		public bool HasGlobalID()
		{
			return HasDomChild(NodeType.Element, "", "GlobalID");
		}

		public Altova.Types.SchemaString GetGlobalIDAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "GlobalID", index)));
		}

		/// <summary>
		/// Reads index 0 like the other single-value getters. When the document keeps to GlobalID's
		/// minimum of one, that child is present.
		/// </summary>
		public Altova.Types.SchemaString GetGlobalID()
		{
			return GetGlobalIDAt(0);
		}

		public void RemoveGlobalIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "GlobalID", index);
		}

		public void RemoveGlobalID()
		{
			while (HasGlobalID())
				RemoveGlobalIDAt(0);
		}

		public void AddGlobalID(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "GlobalID", newValue.ToString());
		}

		public void InsertGlobalIDAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "GlobalID", index, newValue.ToString());
		}

		public void ReplaceGlobalIDAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "GlobalID", index, newValue.ToString());
		}

		#endregion GlobalID accessor methods

		#region OldCAFgenID accessor methods
		/// <summary>
		/// OldCAFgenID is optional single text handled exactly like CompanyName. Its name is used
		/// unchanged as the element name in every call below.
		/// </summary>
		public int GetOldCAFgenIDMinCount()
		{
			return 0;
		}

		public int GetOldCAFgenIDMaxCount()
		{
			return 1;
		}

		public int GetOldCAFgenIDCount()
		{
			return DomChildCount(NodeType.Element, "", "OldCAFgenID");
		}

		public bool HasOldCAFgenID()
		{
			return HasDomChild(NodeType.Element, "", "OldCAFgenID");
		}

		public Altova.Types.SchemaString GetOldCAFgenIDAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "OldCAFgenID", index)));
		}

		public Altova.Types.SchemaString GetOldCAFgenID()
		{
			return GetOldCAFgenIDAt(0);
		}

		public void RemoveOldCAFgenIDAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "OldCAFgenID", index);
		}

		public void RemoveOldCAFgenID()
		{
			while (HasOldCAFgenID())
				RemoveOldCAFgenIDAt(0);
		}

		public void AddOldCAFgenID(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "OldCAFgenID", newValue.ToString());
		}

		public void InsertOldCAFgenIDAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "OldCAFgenID", index, newValue.ToString());
		}

		public void ReplaceOldCAFgenIDAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "OldCAFgenID", index, newValue.ToString());
		}

		#endregion OldCAFgenID accessor methods

		#region IsCA accessor methods
		/// <summary>
		/// IsCA and IsRIBACrestHidden hold booleans. Reads wrap the text in SchemaBoolean and
		/// writes store newValue.ToString(), so the stored text is whatever SchemaBoolean prints.
		/// </summary>
		public int GetIsCAMinCount()
		{
			return 0;
		}

		public int GetIsCAMaxCount()
		{
			return 1;
		}

		public int GetIsCACount()
		{
			return DomChildCount(NodeType.Element, "", "IsCA");
		}

		public bool HasIsCA()
		{
			return HasDomChild(NodeType.Element, "", "IsCA");
		}

		/// <summary>
		/// The child's text passes into SchemaBoolean's constructor with no check here, so the
		/// handling of unexpected text, such as an empty element, depends on that type.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsCAAt(int index)
		{
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsCA", index)));
		}

		public Altova.Types.SchemaBoolean GetIsCA()
		{
			return GetIsCAAt(0);
		}

		public void RemoveIsCAAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsCA", index);
		}

		public void RemoveIsCA()
		{
			while (HasIsCA())
				RemoveIsCAAt(0);
		}

		public void AddIsCA(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsCA", newValue.ToString());
		}

		public void InsertIsCAAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsCA", index, newValue.ToString());
		}

		public void ReplaceIsCAAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsCA", index, newValue.ToString());
		}

		#endregion IsCA accessor methods

		#region IsRIBACrestHidden accessor methods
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

		#endregion IsRIBACrestHidden accessor methods

		#region IsCustomLogo accessor methods
		/// <summary>
		/// IsCustomLogo is optional and single. Unlike the boolean flags, it is a structured child
		/// handled through IsCustomLogoType elements.
		/// </summary>
		public int GetIsCustomLogoMinCount()
		{
			return 0;
		}

		public int GetIsCustomLogoMaxCount()
		{
			return 1;
		}

		public int GetIsCustomLogoCount()
		{
			return DomChildCount(NodeType.Element, "", "IsCustomLogo");
		}

		public bool HasIsCustomLogo()
		{
			return HasDomChild(NodeType.Element, "", "IsCustomLogo");
		}

		/// <summary>
		/// Returns a wrapper over the child node, matching how AdjustPrefix treats IsCustomLogo as
		/// a node with its own descendants.
		/// </summary>
		public IsCustomLogoType GetIsCustomLogoAt(int index)
		{
			return new IsCustomLogoType(GetDomChildAt(NodeType.Element, "", "IsCustomLogo", index));
		}

		public IsCustomLogoType GetIsCustomLogo()
		{
			return GetIsCustomLogoAt(0);
		}

		public void RemoveIsCustomLogoAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsCustomLogo", index);
		}

		public void RemoveIsCustomLogo()
		{
			while (HasIsCustomLogo())
				RemoveIsCustomLogoAt(0);
		}

		public void AddIsCustomLogo(IsCustomLogoType newValue)
		{
			AppendDomElement("", "IsCustomLogo", newValue);
		}

		/// <summary>
		/// Insert and replace use the same numbering as GetIsCustomLogoAt. Neither compares the
		/// count against the maximum of one.
		/// </summary>
		public void InsertIsCustomLogoAt(IsCustomLogoType newValue, int index)
		{
			InsertDomElementAt("", "IsCustomLogo", index, newValue);
		}

		public void ReplaceIsCustomLogoAt(IsCustomLogoType newValue, int index)
		{
			ReplaceDomElementAt("", "IsCustomLogo", index, newValue);
		}

		#endregion IsCustomLogo accessor methods

		#region IssuerRole accessor methods
		/// <summary>
		/// IssuerRole is optional single text read as SchemaString, not as the Role type used by
		/// CompanyRole, so the two role children are converted differently.
		/// </summary>
		public int GetIssuerRoleMinCount()
		{
			return 0;
		}

		public int GetIssuerRoleMaxCount()
		{
			return 1;
		}

		public int GetIssuerRoleCount()
		{
			return DomChildCount(NodeType.Element, "", "IssuerRole");
		}

		public bool HasIssuerRole()
		{
			return HasDomChild(NodeType.Element, "", "IssuerRole");
		}

		public Altova.Types.SchemaString GetIssuerRoleAt(int index)
		{
			return new Altova.Types.SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssuerRole", index)));
		}

		public Altova.Types.SchemaString GetIssuerRole()
		{
			return GetIssuerRoleAt(0);
		}

		public void RemoveIssuerRoleAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IssuerRole", index);
		}

		/// <summary>
		/// Clears every IssuerRole child by removing index 0 until HasIssuerRole is false. A
		/// document holding more than the maximum of one is still fully cleared.
		/// </summary>
		public void RemoveIssuerRole()
		{
			while (HasIssuerRole())
				RemoveIssuerRoleAt(0);
		}

		public void AddIssuerRole(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "IssuerRole", newValue.ToString());
		}

		public void InsertIssuerRoleAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IssuerRole", index, newValue.ToString());
		}

		public void ReplaceIssuerRoleAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IssuerRole", index, newValue.ToString());
		}

		#endregion IssuerRole accessor methods
	}
}
