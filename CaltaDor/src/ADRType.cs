/*
 * Wraps one address node of an XML DOM and exposes its optional AdrTYPE attribute and seven
 * repeatable string elements: Pobox, Extadd, Street, Locality, Region, Pcode and Country. Each has
 * the same set of count, test, get, remove, add, insert and replace methods. Every accessor passes
 * a node kind, an empty namespace and a local name to inherited Altova.Node helpers, so the DOM
 * children are the only state and nothing is cached. Values go in as text via ToString and come
 * back wrapped in AdrTYPEType for the attribute or SchemaString for the elements. AdjustPrefix
 * walks every one of these names in turn.
 */
using System;

namespace CaltaDor
{
	public class ADRType : Altova.Node
	{

	/// <summary>
	/// The four constructors only forward to the base class, so an ADRType can start empty or be
	/// laid over an existing XmlDocument, XmlNode or Altova.Node.
	/// </summary>
	public ADRType() : base()
	{
	}
	public ADRType(System.Xml.XmlDocument doc) : base(doc)
	{
	}
	public ADRType(System.Xml.XmlNode node) : base(node)
	{
	}
	public ADRType(Altova.Node node) : base(node)
	{
	}
	/// <summary>
	/// Visits every AdrTYPE attribute, then every child element of each of the seven names, and
	/// hands each DOM node to InternalAdjustPrefix. The attribute is passed false and the elements
	/// true, so that helper can treat the two kinds differently. A child name added to this type
	/// needs its own loop here as well as its accessors.
	/// </summary>
	public override void AdjustPrefix()
	{
		int nCount;
		// nCount is read once before each loop, so it stays correct only while the loop body
		// leaves the number of children of that name unchanged.
		nCount = DomChildCount(NodeType.Attribute, "", "AdrTYPE");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Attribute, "", "AdrTYPE", i);
			InternalAdjustPrefix(domNode, false);
		}

		nCount = DomChildCount(NodeType.Element, "", "Pobox");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Pobox", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "Extadd");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Extadd", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "Street");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Street", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "Locality");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Locality", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "Region");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Region", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "Pcode");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Pcode", i);
			InternalAdjustPrefix(domNode, true);
		}

		nCount = DomChildCount(NodeType.Element, "", "Country");
		for (int i = 0; i < nCount; i++)
		{
			System.Xml.XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Country", i);
			InternalAdjustPrefix(domNode, true);
		}

	}


		// AdrTYPE accessor methods
		// minOccurs = 0
		// maxOccurs = 1
		public int GetAdrTYPEMinCount()
		{
			// Zero and one match the minOccurs and maxOccurs noted above: the attribute may be
			// absent, and XML allows at most one attribute of a given name on an element.
			return 0;
		}
	
		public int GetAdrTYPEMaxCount()
		{
			return 1;
		}
	
		/// <summary>
		/// Because attribute names are unique in XML, this count can only be 0 or 1.
		/// </summary>
		public int GetAdrTYPECount()
		{
			return DomChildCount(NodeType.Attribute, "", "AdrTYPE" );
		}
	
		public bool HasAdrTYPE()
		{
			return HasDomChild(NodeType.Attribute, "", "AdrTYPE" );
		}
	
		/// <summary>
		/// Reads the text of the AdrTYPE attribute and wraps it in AdrTYPEType, whose constructor
		/// runs Validate. Index 0 is the only position an attribute can hold.
		/// </summary>
		public AdrTYPEType GetAdrTYPEAt(int index)
		{
			return new AdrTYPEType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "AdrTYPE" ,index)));
		}
	
		/// <summary>
		/// Shorthand for index 0. Call HasAdrTYPE first when the attribute may be missing, because
		/// the result then depends on how GetDomChildAt treats an absent index.
		/// </summary>
		public AdrTYPEType GetAdrTYPE()
		{
			return GetAdrTYPEAt(0);
		}

		public void RemoveAdrTYPEAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "AdrTYPE" , index);
		}

		/// <summary>
		/// Removes index 0 until HasAdrTYPE reports none, so it clears the attribute whatever the
		/// count. With no attribute, the loop body never runs.
		/// </summary>
		public void RemoveAdrTYPE()
		{
			while (HasAdrTYPE())
				RemoveAdrTYPEAt(0);
		}

		/// <summary>
		/// Stores newValue.ToString() as the attribute text. Any check on the value happened when
		/// the AdrTYPEType was built, not here.
		/// </summary>
		public void AddAdrTYPE(AdrTYPEType newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "AdrTYPE" , newValue.ToString());
		}
	
		public void InsertAdrTYPEAt(AdrTYPEType newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "AdrTYPE" , index, newValue.ToString());
		}
	
		/// <summary>
		/// Insert and Replace take the value first and the index second, the reverse of the
		/// argument order the ...At getters and removers use.
		/// </summary>
		public void ReplaceAdrTYPEAt(AdrTYPEType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "AdrTYPE" , index, newValue.ToString());
		}


	
		// Pobox accessor methods
		// minOccurs = 0
		// maxOccurs = unbounded
		public int GetPoboxMinCount()
		{
			return 0;
		}
	
		/// <summary>
		/// Int32.MaxValue is returned for maxOccurs = unbounded, so callers comparing a count
		/// against it meet no practical limit.
		/// </summary>
		public int GetPoboxMaxCount()
		{
			return Int32.MaxValue;
		}
	
		public int GetPoboxCount()
		{
			return DomChildCount(NodeType.Element, "", "Pobox" );
		}
	
		public bool HasPobox()
		{
			return HasDomChild(NodeType.Element, "", "Pobox" );
		}
	
		/// <summary>
		/// The index is passed together with the Pobox name, so it selects among Pobox children
		/// only. The raw text is wrapped in a SchemaString.
		/// </summary>
		public Altova.Types.SchemaString GetPoboxAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Pobox" ,index)));
		}
	
		public Altova.Types.SchemaString GetPobox()
		{
			return GetPoboxAt(0);
		}

		public void RemovePoboxAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Pobox" , index);
		}

		/// <summary>
		/// Each pass removes the first remaining Pobox. With three Pobox children the loop runs
		/// three times before HasPobox returns false.
		/// </summary>
		public void RemovePobox()
		{
			while (HasPobox())
				RemovePoboxAt(0);
		}

		/// <summary>
		/// Appends a new Pobox carrying the string's text, while InsertPoboxAt places it at a given
		/// index among the existing Pobox elements.
		/// </summary>
		public void AddPobox(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Pobox" , newValue.ToString());
		}
	
		public void InsertPoboxAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Pobox" , index, newValue.ToString());
		}
	
		public void ReplacePoboxAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Pobox" , index, newValue.ToString());
		}


	
		// Extadd accessor methods
		// minOccurs = 0
		// maxOccurs = unbounded
		public int GetExtaddMinCount()
		{
			return 0;
		}
	
		public int GetExtaddMaxCount()
		{
			return Int32.MaxValue;
		}
	
		/// <summary>
		/// Counts Extadd elements only. A node without them yields 0, which is what
		/// GetExtaddMinCount allows.
		/// </summary>
		public int GetExtaddCount()
		{
			return DomChildCount(NodeType.Element, "", "Extadd" );
		}
	
		public bool HasExtadd()
		{
			return HasDomChild(NodeType.Element, "", "Extadd" );
		}
	
		public Altova.Types.SchemaString GetExtaddAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Extadd" ,index)));
		}
	
		public Altova.Types.SchemaString GetExtadd()
		{
			return GetExtaddAt(0);
		}

		public void RemoveExtaddAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Extadd" , index);
		}

		/// <summary>
		/// Uses the same front-removal loop as RemovePobox and ends only when HasExtadd reports no
		/// Extadd children left.
		/// </summary>
		public void RemoveExtadd()
		{
			while (HasExtadd())
				RemoveExtaddAt(0);
		}

		public void AddExtadd(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Extadd" , newValue.ToString());
		}
	
		public void InsertExtaddAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Extadd" , index, newValue.ToString());
		}
	
		public void ReplaceExtaddAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Extadd" , index, newValue.ToString());
		}


	
		// Street accessor methods
		// minOccurs = 0
		// maxOccurs = unbounded
		public int GetStreetMinCount()
		{
			return 0;
		}
	
		public int GetStreetMaxCount()
		{
			return Int32.MaxValue;
		}
	
		public int GetStreetCount()
		{
			return DomChildCount(NodeType.Element, "", "Street" );
		}
	
		public bool HasStreet()
		{
			return HasDomChild(NodeType.Element, "", "Street" );
		}
	
		/// <summary>
		/// The Street accessors differ from the Pobox ones only in the name passed to the DOM
		/// helpers. A change to one group's pattern therefore belongs in all seven groups.
		/// </summary>
		public Altova.Types.SchemaString GetStreetAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Street" ,index)));
		}
	
		public Altova.Types.SchemaString GetStreet()
		{
			return GetStreetAt(0);
		}

		public void RemoveStreetAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Street" , index);
		}

		public void RemoveStreet()
		{
			while (HasStreet())
				RemoveStreetAt(0);
		}

		public void AddStreet(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Street" , newValue.ToString());
		}
	
		public void InsertStreetAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Street" , index, newValue.ToString());
		}
	
		public void ReplaceStreetAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Street" , index, newValue.ToString());
		}


	
		// Locality accessor methods
		// minOccurs = 0
		// maxOccurs = unbounded
		public int GetLocalityMinCount()
		{
			return 0;
		}
	
		public int GetLocalityMaxCount()
		{
			return Int32.MaxValue;
		}
	
		public int GetLocalityCount()
		{
			return DomChildCount(NodeType.Element, "", "Locality" );
		}
	
		public bool HasLocality()
		{
			return HasDomChild(NodeType.Element, "", "Locality" );
		}
	
		public Altova.Types.SchemaString GetLocalityAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Locality" ,index)));
		}
	
		/// <summary>
		/// Returns only the first Locality even when several exist; to read them all, loop
		/// GetLocalityAt from 0 to GetLocalityCount minus one.
		/// </summary>
		public Altova.Types.SchemaString GetLocality()
		{
			return GetLocalityAt(0);
		}

		public void RemoveLocalityAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Locality" , index);
		}

		public void RemoveLocality()
		{
			while (HasLocality())
				RemoveLocalityAt(0);
		}

		public void AddLocality(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Locality" , newValue.ToString());
		}
	
		public void InsertLocalityAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Locality" , index, newValue.ToString());
		}
	
		public void ReplaceLocalityAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Locality" , index, newValue.ToString());
		}


	
		// Region accessor methods
		// minOccurs = 0
		// maxOccurs = unbounded
		public int GetRegionMinCount()
		{
			return 0;
		}
	
		public int GetRegionMaxCount()
		{
			return Int32.MaxValue;
		}
	
		public int GetRegionCount()
		{
			return DomChildCount(NodeType.Element, "", "Region" );
		}
	
		public bool HasRegion()
		{
			return HasDomChild(NodeType.Element, "", "Region" );
		}
	
		public Altova.Types.SchemaString GetRegionAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Region" ,index)));
		}
	
		public Altova.Types.SchemaString GetRegion()
		{
			return GetRegionAt(0);
		}

		public void RemoveRegionAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Region" , index);
		}

		/// <summary>
		/// Clears every Region by repeatedly removing index 0; an address without Region leaves the
		/// loop at once.
		/// </summary>
		public void RemoveRegion()
		{
			while (HasRegion())
				RemoveRegionAt(0);
		}

		public void AddRegion(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Region" , newValue.ToString());
		}
	
		public void InsertRegionAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Region" , index, newValue.ToString());
		}
	
		public void ReplaceRegionAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Region" , index, newValue.ToString());
		}


	
		// Pcode accessor methods
		// minOccurs = 0
		// maxOccurs = unbounded
		public int GetPcodeMinCount()
		{
			return 0;
		}
	
		public int GetPcodeMaxCount()
		{
			return Int32.MaxValue;
		}
	
		public int GetPcodeCount()
		{
			return DomChildCount(NodeType.Element, "", "Pcode" );
		}
	
		public bool HasPcode()
		{
			return HasDomChild(NodeType.Element, "", "Pcode" );
		}
	
		/// <summary>
		/// Pcode text is wrapped as a plain SchemaString, so this class applies no format check to
		/// it.
		/// </summary>
		public Altova.Types.SchemaString GetPcodeAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Pcode" ,index)));
		}
	
		public Altova.Types.SchemaString GetPcode()
		{
			return GetPcodeAt(0);
		}

		public void RemovePcodeAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Pcode" , index);
		}

		public void RemovePcode()
		{
			while (HasPcode())
				RemovePcodeAt(0);
		}

		public void AddPcode(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Pcode" , newValue.ToString());
		}
	
		public void InsertPcodeAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Pcode" , index, newValue.ToString());
		}
	
		public void ReplacePcodeAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Pcode" , index, newValue.ToString());
		}


	
		// Country accessor methods
		// minOccurs = 0
		// maxOccurs = unbounded
		public int GetCountryMinCount()
		{
			return 0;
		}
	
		public int GetCountryMaxCount()
		{
			return Int32.MaxValue;
		}
	
		public int GetCountryCount()
		{
			return DomChildCount(NodeType.Element, "", "Country" );
		}
	
		public bool HasCountry()
		{
			return HasDomChild(NodeType.Element, "", "Country" );
		}
	
		/// <summary>
		/// Reads the index-th Country in the same way as the other string getters, with no
		/// conversion beyond the SchemaString wrap.
		/// </summary>
		public Altova.Types.SchemaString GetCountryAt(int index)
		{
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Country" ,index)));
		}
	
		public Altova.Types.SchemaString GetCountry()
		{
			return GetCountryAt(0);
		}

		public void RemoveCountryAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Country" , index);
		}

		public void RemoveCountry()
		{
			while (HasCountry())
				RemoveCountryAt(0);
		}

		public void AddCountry(Altova.Types.SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Country" , newValue.ToString());
		}
	
		public void InsertCountryAt(Altova.Types.SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Country" , index, newValue.ToString());
		}
	
		/// <summary>
		/// Like the other replace methods, passes newValue.ToString() with the index to
		/// ReplaceDomChildAt.
		/// </summary>
		public void ReplaceCountryAt(Altova.Types.SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Country" , index, newValue.ToString());
		}
	}
}
