/*
 * Wraps an XML element holding address data and gives typed access to four kinds of child
 * elements: AddressLine, PostCode, TelephoneNumber and FaxNumber. Every accessor forwards to
 * inherited Dom helpers, passing the element kind and the child's name, so the class holds no
 * state of its own beyond the node given to a constructor. Values go in as typed wrappers turned
 * to text with ToString. They come out by wrapping a child's node value in the matching type. The
 * min and max count methods only report fixed limits, and nothing shown here enforces them.
 */
namespace CaltaDor
{
	using System;
	using Altova.Xml;
	using Altova.Types;

	public class ComplexAddress : Altova.Node
	{
		#region Constructors
		/// <summary>
		/// Each constructor hands its argument straight to the base and sets up nothing else.
		/// </summary>
		public ComplexAddress () : base() 
		{
		}
		public ComplexAddress (System.Xml.XmlDocument doc) : base(doc)
		{
		}
		public ComplexAddress (System.Xml.XmlNode node) : base(node)
		{
		}
		public ComplexAddress (Altova.Node node) : base(node)
		{
		}
		#endregion // Constructors

		/// <summary>
		/// Walks the children of each of the four kinds in turn and calls InternalAdjustPrefix with
		/// true on every one; a kind with no children skips its loop.
		/// </summary>
		public override void AdjustPrefix() {
			{
				// The count is read once before the loop, which is sound because the loop body
				// adds or removes no children.
				int count = DomChildCount(NodeType.Element, "", "AddressLine");
				for (int i = 0; i < count; ++i) {
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "AddressLine", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}

			{
				int count = DomChildCount(NodeType.Element, "", "PostCode");
				for (int i = 0; i < count; ++i) {
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "PostCode", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}

			{
				int count = DomChildCount(NodeType.Element, "", "TelephoneNumber");
				for (int i = 0; i < count; ++i) {
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "TelephoneNumber", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}

			{
				int count = DomChildCount(NodeType.Element, "", "FaxNumber");
				for (int i = 0; i < count; ++i) {
					System.Xml.XmlNode DOMNode = GetDomChildAt(NodeType.Element, "", "FaxNumber", i);
					InternalAdjustPrefix(DOMNode, true);
				}
			}
		}

		// AddressLine accessor methods
		public int GetAddressLineMinCount() {
			// AddressLine may be absent or repeated, so its limits are zero and Int32.MaxValue.
			return 0;
		}

		public int GetAddressLineMaxCount() {
			return Int32.MaxValue;
		}

		public int GetAddressLineCount() {
			return DomChildCount(NodeType.Element, "", "AddressLine");
		}

		public bool HasAddressLine() {
			return HasDomChild(NodeType.Element, "", "AddressLine");
		}

		/// <summary>
		/// The index goes through unchecked, so a negative or too-large index gets whatever
		/// GetDomChildAt does with it.
		/// </summary>
		public Altova.Types.SchemaString GetAddressLineAt(int index) {			
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "AddressLine", index)));
		}

		public Altova.Types.SchemaString GetAddressLine() {			
			// The single-value getter is simply index zero, so it assumes at least one AddressLine
			// exists.
			return GetAddressLineAt(0);
		}

		public void RemoveAddressLineAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "AddressLine", index);
		}

		/// <summary>
		/// Keeps removing index zero until HasAddressLine reports none left, so every AddressLine
		/// child is removed, not just one.
		/// </summary>
		public void RemoveAddressLine() {
			while (HasAddressLine())
				RemoveAddressLineAt(0);
		}

		/// <summary>
		/// A null newValue throws NullReferenceException at ToString before anything is appended.
		/// </summary>
		public void AddAddressLine(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "AddressLine", newValue.ToString());
		}

		public void InsertAddressLineAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "AddressLine", index, newValue.ToString());
		}

		public void ReplaceAddressLineAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "AddressLine", index, newValue.ToString());
		}
		// PostCode accessor methods
		public int GetPostCodeMinCount() {
			return 0;
		}

		public int GetPostCodeMaxCount() {
			// The limit of one is only reported, and AddPostCode and InsertPostCodeAt append or
			// insert without looking at it.
			return 1;
		}

		public int GetPostCodeCount() {
			return DomChildCount(NodeType.Element, "", "PostCode");
		}

		public bool HasPostCode() {
			return HasDomChild(NodeType.Element, "", "PostCode");
		}

		public PostCodeType GetPostCodeAt(int index) {			
			// The child's node value is wrapped in a new PostCodeType, so changes to the returned
			// object do not reach the XML until it is written back with ReplacePostCodeAt.
			return new PostCodeType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "PostCode", index)));
		}

		public PostCodeType GetPostCode() {			
			return GetPostCodeAt(0);
		}

		public void RemovePostCodeAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "PostCode", index);
		}

		public void RemovePostCode() {
			// Like RemoveAddressLine, this clears every PostCode child, however many are present
			// despite the limit of one.
			while (HasPostCode())
				RemovePostCodeAt(0);
		}

		public void AddPostCode(PostCodeType newValue) {
			AppendDomChild(NodeType.Element, "", "PostCode", newValue.ToString());
		}

		public void InsertPostCodeAt(PostCodeType newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "PostCode", index, newValue.ToString());
		}

		public void ReplacePostCodeAt(PostCodeType newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "PostCode", index, newValue.ToString());
		}
		// TelephoneNumber accessor methods
		public int GetTelephoneNumberMinCount() {
			return 0;
		}

		public int GetTelephoneNumberMaxCount() {
			return 1;
		}

		public int GetTelephoneNumberCount() {
			return DomChildCount(NodeType.Element, "", "TelephoneNumber");
		}

		public bool HasTelephoneNumber() {
			return HasDomChild(NodeType.Element, "", "TelephoneNumber");
		}

		public TelephoneNumberType GetTelephoneNumberAt(int index) {			
			// Reads the child at index and wraps its node value in a TelephoneNumberType.
			return new TelephoneNumberType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "TelephoneNumber", index)));
		}

		public TelephoneNumberType GetTelephoneNumber() {			
			return GetTelephoneNumberAt(0);
		}

		public void RemoveTelephoneNumberAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "TelephoneNumber", index);
		}

		public void RemoveTelephoneNumber() {
			while (HasTelephoneNumber())
				RemoveTelephoneNumberAt(0);
		}

		public void AddTelephoneNumber(TelephoneNumberType newValue) {
			// The value is stored as text through ToString, so its string form decides what lands
			// in the XML.
			AppendDomChild(NodeType.Element, "", "TelephoneNumber", newValue.ToString());
		}

		public void InsertTelephoneNumberAt(TelephoneNumberType newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "TelephoneNumber", index, newValue.ToString());
		}

		public void ReplaceTelephoneNumberAt(TelephoneNumberType newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "TelephoneNumber", index, newValue.ToString());
		}
		// FaxNumber accessor methods
		public int GetFaxNumberMinCount() {
			return 0;
		}

		public int GetFaxNumberMaxCount() {
			return 1;
		}

		public int GetFaxNumberCount() {
			return DomChildCount(NodeType.Element, "", "FaxNumber");
		}

		public bool HasFaxNumber() {
			return HasDomChild(NodeType.Element, "", "FaxNumber");
		}

		public FaxNumberType GetFaxNumberAt(int index) {			
			// Mirrors GetPostCodeAt, wrapping the indexed FaxNumber child's node value in a
			// FaxNumberType.
			return new FaxNumberType(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "FaxNumber", index)));
		}

		public FaxNumberType GetFaxNumber() {			
			return GetFaxNumberAt(0);
		}

		public void RemoveFaxNumberAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "FaxNumber", index);
		}

		public void RemoveFaxNumber() {
			// Clears every FaxNumber child by removing index zero until none remain.
			while (HasFaxNumber())
				RemoveFaxNumberAt(0);
		}

		public void AddFaxNumber(FaxNumberType newValue) {
			AppendDomChild(NodeType.Element, "", "FaxNumber", newValue.ToString());
		}

		public void InsertFaxNumberAt(FaxNumberType newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "FaxNumber", index, newValue.ToString());
		}

		public void ReplaceFaxNumberAt(FaxNumberType newValue, int index) {
			// Replaces the FaxNumber at index with the text of newValue, and the index goes
			// through unchecked, as in the other At methods.
			ReplaceDomChildAt(NodeType.Element, "", "FaxNumber", index, newValue.ToString());
		}
	} // ComplexAddress
} // CaltaDor
