/*
 * Wraps an XML element as a typed node with two optional child elements, CertNo (read as a long)
 * and IssueDate (read as a plain string). Each accessor passes the child's local name with an
 * empty namespace to the Altova.Node base class, which does the actual DOM work. Values go into
 * the XML as their ToString text and are wrapped back into schema types when read.
 */
using System.Xml;

namespace CaltaDor
{
	public class CertRefType : Altova.Node
	{
		#region Constructors
		public CertRefType() : base() { }
		
		public CertRefType(XmlDocument doc) : base(doc) { }
		public CertRefType(XmlNode node) : base(node) { }
		public CertRefType(Altova.Node node) : base(node) { }

		#endregion // Constructors

		#region AdjustPrefix
		/// <summary>
		/// Only CertNo and IssueDate children are visited, each passed to InternalAdjustPrefix with
		/// false.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;
			nCount = DomChildCount(NodeType.Element, "", "CertNo");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "CertNo", i), false);
			nCount = DomChildCount(NodeType.Element, "", "IssueDate");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "IssueDate", i), false);
		}

		#endregion // AdjustPrefix

		#region CertNo accessor methods
		/// <summary>
		/// The bounds 0 and 1 are fixed constants; Add and Insert do not consult them.
		/// </summary>
		public int GetCertNoMinCount() {
			return 0;
		}
		
		public int GetCertNoMaxCount() {
			return 1;
		}
		
		public int GetCertNoCount() {
			return DomChildCount(NodeType.Element, "", "CertNo");
		}
		
		public bool HasCertNo() {
			return HasDomChild(NodeType.Element, "", "CertNo");
		}
		
		/// <summary>
		/// The index counts only CertNo elements, and the element's text is wrapped in a
		/// SchemaLong.
		/// </summary>
		public Altova.Types.SchemaLong GetCertNoAt(int index) {
			return new Altova.Types.SchemaLong(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "CertNo", index)));
		}
		
		/// <summary>
		/// Reads index 0, the single element the maximum count of 1 allows.
		/// </summary>
		public Altova.Types.SchemaLong GetCertNo() {
			return GetCertNoAt(0);
		}

		public void RemoveCertNoAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "CertNo", index);
		}
		
		public void RemoveCertNo() {
			// Removing always at index 0 clears every CertNo, because each removal shifts the
			// remaining ones down.
			while (HasCertNo())
				RemoveCertNoAt(0);
		}


		/// <summary>
		/// Stores newValue.ToString() as the new element's text, appended after any existing
		/// CertNo.
		/// </summary>
		public void AddCertNo(Altova.Types.SchemaLong newValue) {
			AppendDomChild(NodeType.Element, "", "CertNo", newValue.ToString());
		}
		
		public void InsertCertNoAt(Altova.Types.SchemaLong newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "CertNo", index, newValue.ToString());
		}
		
		public void ReplaceCertNoAt(Altova.Types.SchemaLong newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "CertNo", index, newValue.ToString());
		}
		#endregion // CertNo accessor methods

		#region IssueDate accessor methods
		public int GetIssueDateMinCount() {
			return 0;
		}
		
		public int GetIssueDateMaxCount() {
			return 1;
		}
		
		public int GetIssueDateCount() {
			return DomChildCount(NodeType.Element, "", "IssueDate");
		}
		
		public bool HasIssueDate() {
			return HasDomChild(NodeType.Element, "", "IssueDate");
		}
		
		public Altova.Types.SchemaString GetIssueDateAt(int index) {
			// IssueDate is handled as a SchemaString, so no date parsing or checking happens here.
			return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "IssueDate", index)));
		}
		
		public Altova.Types.SchemaString GetIssueDate() {
			return GetIssueDateAt(0);
		}

		public void RemoveIssueDateAt(int index) {
			RemoveDomChildAt(NodeType.Element, "", "IssueDate", index);
		}
		
		public void RemoveIssueDate() {
			// Same loop as RemoveCertNo: it empties all IssueDate children, not just the first.
			while (HasIssueDate())
				RemoveIssueDateAt(0);
		}


		public void AddIssueDate(Altova.Types.SchemaString newValue) {
			AppendDomChild(NodeType.Element, "", "IssueDate", newValue.ToString());
		}
		
		public void InsertIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			InsertDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		
		public void ReplaceIssueDateAt(Altova.Types.SchemaString newValue, int index) {
			ReplaceDomChildAt(NodeType.Element, "", "IssueDate", index, newValue.ToString());
		}
		#endregion // IssueDate accessor methods

	} // CertRefType class
} // CaltaDor namespace
