/*
 * Wraps an XML element naming an organisation and its units, with two repeatable text child kinds,
 * Orgname and Orgunit. All reads and edits go straight to the DOM through the inherited
 * Altova.Node helpers. Both kinds share one method pattern, and AdjustPrefix visits Orgname
 * children before Orgunit children.
 */
namespace CaltaDor
{
	using System;
	using System.Xml;
	using Altova.Types;

	// The ORGType is a complex element and therefore is implemented as a class.
	///<summary>A reference to a unit within a large or complex organisation.</summary>
	public class ORGType : Altova.Node
	{
		#region Constructors and init methods
		public ORGType() : base()
		{
		}
		
		public ORGType(XmlDocument doc) : base(doc)
		{
		}
		
		public ORGType(XmlNode node) : base(node)
		{
		}
		
		public ORGType(Altova.Node node) : base(node)
		{
		}

		/// <summary>
		/// Hands each Orgname and then each Orgunit child to InternalAdjustPrefix with the element
		/// flag true; each count is taken once before its loop.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			// Orgname
			nCount = DomChildCount(NodeType.Element, "", "Orgname");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Orgname", i), true);
			}

			// Orgunit
			nCount = DomChildCount(NodeType.Element, "", "Orgunit");
			for (int i = 0; i < nCount; i++)
			{
				InternalAdjustPrefix(GetDomChildAt(NodeType.Element, "", "Orgunit", i), true);
			}
		}

		#endregion // Constructors and init methods

		#region Orgname accessor methods
		/// <summary>
		/// Orgname may be absent or repeat freely; the add and insert methods do not check these
		/// bounds.
		/// </summary>
		public int GetOrgnameMinCount()
		{
			return 0;
		}
		
		public int GetOrgnameMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetOrgnameCount()
		{
			return DomChildCount(NodeType.Element, "", "Orgname");
		}
		
		public bool HasOrgname()
		{
			return HasDomChild(NodeType.Element, "", "Orgname");
		}

		/// <summary>
		/// Returns a new SchemaString over the text of the index-th Orgname child; the index is not
		/// checked here.
		/// </summary>
		public SchemaString GetOrgnameAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Orgname", index)));
		}
		
		public SchemaString GetOrgname()
		{
			return GetOrgnameAt(0);
		}

		public void RemoveOrgnameAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Orgname", index);
		}
		
		/// <summary>
		/// Removes index 0 repeatedly until HasOrgname is false, so two Orgname children take two
		/// passes.
		/// </summary>
		public void RemoveOrgname()
		{
			while (HasOrgname())
				RemoveOrgnameAt(0);
		}

		/// <summary>
		/// Appends newValue as text via ToString(), so a null argument throws before the DOM
		/// changes.
		/// </summary>
		public void AddOrgname(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Orgname", newValue.ToString());
		}

		public void InsertOrgnameAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Orgname", index, newValue.ToString());
		}

		public void ReplaceOrgnameAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Orgname", index, newValue.ToString());
		}
		#endregion // Orgname accessor methods

		#region Orgunit accessor methods
		public int GetOrgunitMinCount()
		{
			return 0;
		}
		
		public int GetOrgunitMaxCount()
		{
			return Int32.MaxValue;
		}

		public int GetOrgunitCount()
		{
			return DomChildCount(NodeType.Element, "", "Orgunit");
		}
		
		public bool HasOrgunit()
		{
			return HasDomChild(NodeType.Element, "", "Orgunit");
		}

		public SchemaString GetOrgunitAt(int index)
		{
			return new SchemaString(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, "", "Orgunit", index)));
		}
		
		public SchemaString GetOrgunit()
		{
			return GetOrgunitAt(0);
		}

		public void RemoveOrgunitAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, "", "Orgunit", index);
		}
		
		public void RemoveOrgunit()
		{
			// Same loop as RemoveOrgname, applied to Orgunit children.
			while (HasOrgunit())
				RemoveOrgunitAt(0);
		}

		public void AddOrgunit(SchemaString newValue)
		{
			AppendDomChild(NodeType.Element, "", "Orgunit", newValue.ToString());
		}

		public void InsertOrgunitAt(SchemaString newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, "", "Orgunit", index, newValue.ToString());
		}

		public void ReplaceOrgunitAt(SchemaString newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, "", "Orgunit", index, newValue.ToString());
		}
		#endregion // Orgunit accessor methods
	}
}
