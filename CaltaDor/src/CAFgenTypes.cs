/*
 * Typed wrappers that read and edit XML DOM children through the Altova.Node base class, one class
 * per element type. Each child element or attribute gets the same set of accessors: fixed min and
 * max counts, a live count, a presence test, indexed get, remove, append, insert and replace.
 * Every accessor calls a base-class DOM helper with the node kind, an empty namespace and the
 * child's local name. Simple values go in and out as text: SchemaString, SchemaBoolean or
 * SchemaLong on read, and ToString() on write. AdjustPrefix walks the children it knows, and
 * RoleFormType also recurses into its Form children.
 */
namespace CaltaDor {
	/// <summary>
	/// Role values go through this constructor both when GetRoleAt reads one from the DOM and when
	/// a caller builds one for AddRole, InsertRoleAt or ReplaceRoleAt, so anything placed in
	/// Validate runs on both paths.
	/// </summary>
	public class Role : Altova.Types.SchemaString {
		public Role(string newValue) : base(newValue) {
			Validate();
		}
		public void Validate() {
		}
	}
	/// <summary>
	/// Wraps an element that holds one Role text child and any number of Form children, each of
	/// which is handled as a FormDescriptor.
	/// </summary>
	public class RoleFormType : Altova.Node {
		/// <summary>
		/// The four constructors only forward to the matching Altova.Node constructor, so the
		/// wrapper can be built empty, over a document, over a raw XmlNode or over another Node.
		/// </summary>
		public RoleFormType() : base() 
		{
		}
		public RoleFormType(System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		public RoleFormType(System.Xml.XmlNode node) : base(node) 
		{
		}
		public RoleFormType(Altova.Node node) : base(node) 
		{
		}
		/// <summary>
		/// Calls InternalAdjustPrefix on each Role and Form child in turn, passing true because
		/// these are elements. The count is taken once before each loop, so the loop assumes the
		/// prefix adjustment does not add or remove children of that name.
		/// </summary>
		public override void AdjustPrefix() {
			int nCount;
			nCount = DomChildCount(NodeType.Element, "", "Role");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Role", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "Form");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Form", i);
				InternalAdjustPrefix(domNode, true);
	
				// A Form child has children of its own, so it is wrapped and asked to adjust its
				// own subtree. Role holds only text, so the direct call above is enough for it.
				FormDescriptor inst = new FormDescriptor(domNode);
				inst.AdjustPrefix();
			}
		}
		/// <summary>
		/// The min and max counts are constants taken from the element's declared occurrence, here
		/// exactly one Role. Nothing in this class checks them when adding or inserting, so callers
		/// must compare GetRoleCount against them.
		/// </summary>
		public int GetRoleMinCount() 
		{
			return 1;
		}
		
		public int GetRoleMaxCount() 
		{
			return 1;
		}
		
		public int GetRoleCount() 
		{
			return DomChildCount(NodeType.Element, "", "Role");
		}
		
		public bool HasRole() 
		{
			return HasDomChild(NodeType.Element, "", "Role");
		}
		
		/// <summary>
		/// Reads the text value of the index-th Role child and wraps it in a Role, which runs
		/// Validate. GetRole is simply this call with index 0.
		/// </summary>
		public Role GetRoleAt(int index)
		{
			return new Role(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Role", index ))); 
		}
		
		public Role GetRole()
		{
			return GetRoleAt(0);
		}

		public void RemoveRoleAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Role", index );
		}

		/// <summary>
		/// Removes index 0 again and again until HasRole reports none, so every Role child goes. If
		/// there are none, the loop body never runs.
		/// </summary>
		public void RemoveRole()
		{
			while (HasRole())
				RemoveRoleAt(0);
		}

		/// <summary>
		/// The value is written as its ToString() text inside a new Role element appended after the
		/// existing ones.
		/// </summary>
		public void AddRole(Role newValue)
		{
			AppendDomChild(NodeType.Element, "", "Role", newValue.ToString() );
		}

		public void InsertRoleAt(Role newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Role", index, newValue.ToString() );
		}
		public void ReplaceRoleAt(Role newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Role", index, newValue.ToString() );
		}
		public int GetFormMinCount() 
		{
			return 0;
		}
		
		public int GetFormMaxCount() 
		{
			// int.MaxValue stands for an unbounded number of Form children.
			return int.MaxValue;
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
		/// Unlike the Role getters, which read a node's text value, this builds a FormDescriptor on
		/// the child node itself.
		/// </summary>
		public FormDescriptor GetFormAt(int index)
		{
			return new FormDescriptor(GetDomChildAt(NodeType.Element, "", "Form", index )); 
		}
		
		public FormDescriptor GetForm()
		{
			return GetFormAt(0);
		}

		public void RemoveFormAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Form", index );
		}

		public void RemoveForm()
		{
			while (HasForm())
				RemoveFormAt(0);
		}

		/// <summary>
		/// AddForm passes the whole FormDescriptor to AppendDomElement, because Form has structured
		/// content rather than a text value. The insert and replace variants below do the same at
		/// an index.
		/// </summary>
		public void AddForm(FormDescriptor newValue)
		{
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
	}
	/// <summary>
	/// Wraps an element with three required single children: IsRoundUp as a boolean, and Nearest
	/// and RoundAmount as longs.
	/// </summary>
	public class RoundingType : Altova.Node {
		public RoundingType() : base() 
		{
		}
		public RoundingType(System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		public RoundingType(System.Xml.XmlNode node) : base(node) 
		{
		}
		public RoundingType(Altova.Node node) : base(node) 
		{
		}
		/// <summary>
		/// All three children hold plain text, so each gets only the direct prefix adjustment and
		/// nothing is recursed into.
		/// </summary>
		public override void AdjustPrefix() {
			int nCount;
			nCount = DomChildCount(NodeType.Element, "", "IsRoundUp");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "IsRoundUp", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "Nearest");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Nearest", i);
				InternalAdjustPrefix(domNode, true);
			}
			nCount = DomChildCount(NodeType.Element, "", "RoundAmount");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "RoundAmount", i);
				InternalAdjustPrefix(domNode, true);
			}
		}
		public int GetIsRoundUpMinCount() 
		{
			return 1;
		}
		
		public int GetIsRoundUpMaxCount() 
		{
			return 1;
		}
		
		public int GetIsRoundUpCount() 
		{
			return DomChildCount(NodeType.Element, "", "IsRoundUp");
		}
		
		public bool HasIsRoundUp() 
		{
			return HasDomChild(NodeType.Element, "", "IsRoundUp");
		}
		
		/// <summary>
		/// The child's text is parsed by SchemaBoolean. What happens with text that is not a valid
		/// boolean is decided by that type, not here.
		/// </summary>
		public Altova.Types.SchemaBoolean GetIsRoundUpAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IsRoundUp", index ))); 
		}
		
		public Altova.Types.SchemaBoolean GetIsRoundUp()
		{
			return GetIsRoundUpAt(0);
		}

		public void RemoveIsRoundUpAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "IsRoundUp", index );
		}

		public void RemoveIsRoundUp()
		{
			while (HasIsRoundUp())
				RemoveIsRoundUpAt(0);
		}

		public void AddIsRoundUp(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, "", "IsRoundUp", newValue.ToString() );
		}

		public void InsertIsRoundUpAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "IsRoundUp", index, newValue.ToString() );
		}
		public void ReplaceIsRoundUpAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "IsRoundUp", index, newValue.ToString() );
		}
		public int GetNearestMinCount() 
		{
			return 1;
		}
		
		public int GetNearestMaxCount() 
		{
			return 1;
		}
		
		public int GetNearestCount() 
		{
			return DomChildCount(NodeType.Element, "", "Nearest");
		}
		
		public bool HasNearest() 
		{
			return HasDomChild(NodeType.Element, "", "Nearest");
		}
		
		/// <summary>
		/// Nearest and RoundAmount are read the same way but parsed by SchemaLong, so each must
		/// hold an integer in long range.
		/// </summary>
		public Altova.Types.SchemaLong GetNearestAt(int index)
		{
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Nearest", index ))); 
		}
		
		public Altova.Types.SchemaLong GetNearest()
		{
			return GetNearestAt(0);
		}

		public void RemoveNearestAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Nearest", index );
		}

		/// <summary>
		/// Same drain-from-index-0 loop as RemoveRole. For example, with two Nearest children it
		/// runs twice and leaves none.
		/// </summary>
		public void RemoveNearest()
		{
			while (HasNearest())
				RemoveNearestAt(0);
		}

		public void AddNearest(Altova.Types.SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "Nearest", newValue.ToString() );
		}

		public void InsertNearestAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Nearest", index, newValue.ToString() );
		}
		public void ReplaceNearestAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Nearest", index, newValue.ToString() );
		}
		public int GetRoundAmountMinCount() 
		{
			return 1;
		}
		
		public int GetRoundAmountMaxCount() 
		{
			return 1;
		}
		
		public int GetRoundAmountCount() 
		{
			return DomChildCount(NodeType.Element, "", "RoundAmount");
		}
		
		public bool HasRoundAmount() 
		{
			return HasDomChild(NodeType.Element, "", "RoundAmount");
		}
		
		public Altova.Types.SchemaLong GetRoundAmountAt(int index)
		{
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "RoundAmount", index ))); 
		}
		
		public Altova.Types.SchemaLong GetRoundAmount()
		{
			return GetRoundAmountAt(0);
		}

		public void RemoveRoundAmountAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "RoundAmount", index );
		}

		public void RemoveRoundAmount()
		{
			while (HasRoundAmount())
				RemoveRoundAmountAt(0);
		}

		public void AddRoundAmount(Altova.Types.SchemaLong newValue)
		{
			AppendDomChild(NodeType.Element, "", "RoundAmount", newValue.ToString() );
		}

		public void InsertRoundAmountAt(Altova.Types.SchemaLong newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "RoundAmount", index, newValue.ToString() );
		}
		public void ReplaceRoundAmountAt(Altova.Types.SchemaLong newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "RoundAmount", index, newValue.ToString() );
		}
	}
	/// <summary>
	/// Wraps an element whose data sits in two optional attributes, sectionRef as a string and
	/// IsSection as a boolean, rather than in child elements.
	/// </summary>
	public class SectionType : Altova.Node {
		public SectionType() : base() 
		{
		}
		public SectionType(System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		public SectionType(System.Xml.XmlNode node) : base(node) 
		{
		}
		public SectionType(Altova.Node node) : base(node) 
		{
		}
		/// <summary>
		/// Passes false to InternalAdjustPrefix because these nodes are attributes, while the
		/// element-based types pass true.
		/// </summary>
		public override void AdjustPrefix() {
			int nCount;
			nCount = DomChildCount(NodeType.Attribute, "", "sectionRef");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "sectionRef", i);
				InternalAdjustPrefix(domNode, false);
			}
			nCount = DomChildCount(NodeType.Attribute, "", "IsSection");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "IsSection", i);
				InternalAdjustPrefix(domNode, false);
			}
		}
		public int GetsectionRefMinCount() 
		{
			return 0;
		}
		
		/// <summary>
		/// An XML element can carry a given attribute at most once, so this count is only ever 0 or
		/// 1 and index 0 is the only meaningful index.
		/// </summary>
		public int GetsectionRefMaxCount() 
		{
			return 1;
		}
		
		public int GetsectionRefCount() 
		{
			return DomChildCount(NodeType.Attribute, "", "sectionRef");
		}
		
		public bool HassectionRef() 
		{
			return HasDomChild(NodeType.Attribute, "", "sectionRef");
		}
		
		public Altova.Types.SchemaString GetsectionRefAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "sectionRef", index ))); 
		}
		
		public Altova.Types.SchemaString GetsectionRef()
		{
			return GetsectionRefAt(0);
		}

		public void RemovesectionRefAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "sectionRef", index );
		}

		/// <summary>
		/// At most one sectionRef attribute can exist, so this loop removes it in a single pass or
		/// does nothing when it is absent.
		/// </summary>
		public void RemovesectionRef()
		{
			while (HassectionRef())
				RemovesectionRefAt(0);
		}

		/// <summary>
		/// AppendDomChild is called with NodeType.Attribute, so the string is stored as the
		/// sectionRef attribute's value.
		/// </summary>
		public void AddsectionRef(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "sectionRef", newValue.ToString() );
		}

		public void InsertsectionRefAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "sectionRef", index, newValue.ToString() );
		}
		public void ReplacesectionRefAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "sectionRef", index, newValue.ToString() );
		}
		public int GetIsSectionMinCount() 
		{
			return 0;
		}
		
		public int GetIsSectionMaxCount() 
		{
			return 1;
		}
		
		public int GetIsSectionCount() 
		{
			return DomChildCount(NodeType.Attribute, "", "IsSection");
		}
		
		public bool HasIsSection() 
		{
			return HasDomChild(NodeType.Attribute, "", "IsSection");
		}
		
		public Altova.Types.SchemaBoolean GetIsSectionAt(int index)
		{
			return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "IsSection", index ))); 
		}
		
		public Altova.Types.SchemaBoolean GetIsSection()
		{
			return GetIsSectionAt(0);
		}

		public void RemoveIsSectionAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "IsSection", index );
		}

		public void RemoveIsSection()
		{
			while (HasIsSection())
				RemoveIsSectionAt(0);
		}

		public void AddIsSection(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "IsSection", newValue.ToString() );
		}

		public void InsertIsSectionAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "IsSection", index, newValue.ToString() );
		}
		public void ReplaceIsSectionAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "IsSection", index, newValue.ToString() );
		}
	}
	/// <summary>
	/// Wraps an address made of up to three AddressLine text elements kept in document order.
	/// </summary>
	public class SimpleAddress : Altova.Node {
		public SimpleAddress() : base() 
		{
		}
		public SimpleAddress(System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		public SimpleAddress(System.Xml.XmlNode node) : base(node) 
		{
		}
		public SimpleAddress(Altova.Node node) : base(node) 
		{
		}
		public override void AdjustPrefix() {
			int nCount;
			nCount = DomChildCount(NodeType.Element, "", "AddressLine");
			for (int i = 0; i < nCount; i++)
			{
				System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "AddressLine", i);
				InternalAdjustPrefix(domNode, true);
			}
		}
		public int GetAddressLineMinCount() 
		{
			return 0;
		}
		
		/// <summary>
		/// A maximum of 3 is reported, but AddAddressLine does not consult it, so a caller that
		/// appends a fourth line must check GetAddressLineCount first.
		/// </summary>
		public int GetAddressLineMaxCount() 
		{
			return 3;
		}
		
		public int GetAddressLineCount() 
		{
			return DomChildCount(NodeType.Element, "", "AddressLine");
		}
		
		public bool HasAddressLine() 
		{
			return HasDomChild(NodeType.Element, "", "AddressLine");
		}
		
		/// <summary>
		/// Lines are read by position among the AddressLine children only, so index 0 is the first
		/// AddressLine even if other nodes come before it.
		/// </summary>
		public Altova.Types.SchemaString GetAddressLineAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "AddressLine", index ))); 
		}
		
		public Altova.Types.SchemaString GetAddressLine()
		{
			return GetAddressLineAt(0);
		}

		public void RemoveAddressLineAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "AddressLine", index );
		}

		/// <summary>
		/// With three lines, the loop removes index 0 three times, each later line shifting down to
		/// index 0 in turn, and it stops when HasAddressLine is false.
		/// </summary>
		public void RemoveAddressLine()
		{
			while (HasAddressLine())
				RemoveAddressLineAt(0);
		}

		/// <summary>
		/// Appends the line after any existing AddressLine children, storing its ToString() text.
		/// </summary>
		public void AddAddressLine(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "AddressLine", newValue.ToString() );
		}

		public void InsertAddressLineAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "AddressLine", index, newValue.ToString() );
		}
		public void ReplaceAddressLineAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "AddressLine", index, newValue.ToString() );
		}
	}
}
