using System;
using Altova.Xml;

namespace CaltaDor
{
	/// <summary>
	/// Wrapper for optional VATRate and AltProvisions elements plus the required VATAmount and
	/// BalanceDuePlusVAT elements.
	/// </summary>
	public class VATType : Altova.Node
	{
		#region Forward constructors logic
		public VATType()
		{
		}
		
		public VATType( System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		
		public VATType( System.Xml.XmlNode node) : base(node) 
		{
		}
		
		public VATType( Altova.Node node) : base(node)
		{
		}
		
		#endregion // Constructors

		#region AdjustPrefix
		/// <summary>
		/// The simple elements are adjusted with false and the monetary ones with true, and each of
		/// these is then passed to MonetaryValueType so its own content is adjusted as well.
		/// </summary>
		public override void AdjustPrefix()
		{
			{
				int count = DomChildCount(NodeType.Element, "", "VATRate");
				for (int i = 0; i < count; ++i)
				{
					System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "VATRate", i);
					InternalAdjustPrefix(curNode, false);
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "AltProvisions");
				for (int i = 0; i < count; ++i)
				{
					System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "AltProvisions", i);
					InternalAdjustPrefix(curNode, false);
				}
			}
			{
				// VATAmount and BalanceDuePlusVAT are elements holding a MonetaryValueType.
				int count = DomChildCount(NodeType.Element, "", "VATAmount");
				for (int i = 0; i < count; ++i)
				{
					System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "VATAmount", i);
					InternalAdjustPrefix(curNode, true);
					// Wraps the element node itself rather than its text, so the typed value
					// stays tied to the document.
					var typedValue = new MonetaryValueType(curNode);
					typedValue.AdjustPrefix();
				}
			}
			{
				int count = DomChildCount(NodeType.Element, "", "BalanceDuePlusVAT");
				for (int i = 0; i < count; ++i)
				{
					System.Xml.XmlNode curNode = GetDomChildAt(NodeType.Element, "", "BalanceDuePlusVAT", i);
					InternalAdjustPrefix(curNode, true);
					var typedValue = new MonetaryValueType(curNode);
					typedValue.AdjustPrefix();
				}
			}
		}
		
		#endregion // AdjustPrefix

		#region VATRate accessor methods

		public int GetVATRateMinCount()
		{
			return 0;
		}
		
		public int GetVATRateMaxCount()
		{
			return 1;
		}
		
		public int GetVATRateCount()
		{
			return DomChildCount(NodeType.Element, ""/*No target namespace*/, "VATRate");
		}

		public bool HasVATRate()
		{
			return HasDomChild(NodeType.Element, ""/*No target namespace*/, "VATRate");
		}

		public VATRateType GetVATRateAt(int index)
		{
			// Throws "Out of range" if the stored rate lies outside 0..100, so a bad document
			// fails when this is read and not when it is loaded.
			return new VATRateType(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, ""/*No target namespace*/, "VATRate", index)));
		}

		public VATRateType GetVATRate()
		{
			return GetVATRateAt(0);
		}

		public void RemoveVATRateAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, ""/*No target namespace*/, "VATRate", index);
		}

		public void RemoveVATRate()
		{
			// Always removes index 0 and re-checks, because removal shifts the later children
			// down.
			while (HasVATRate())
				RemoveVATRateAt(0);
		}

		/// <summary>
		/// Appends without checking the maximum count of 1, so a second call leaves two VATRate
		/// elements.
		/// </summary>
		public void AddVATRate(VATRateType newValue)
		{
			AppendDomChild(NodeType.Element, ""/*No target namespace*/, "VATRate", newValue.ToString());
		}

		public void InsertVATRateAt(VATRateType newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, ""/*No target namespace*/, "VATRate", index, newValue.ToString());
		}

		public void ReplaceVATRateAt(VATRateType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, ""/*No target namespace*/, "VATRate", index, newValue.ToString());
		}

		#endregion // VATRate accessor methods

		#region AltProvisions accessor methods

		public int GetAltProvisionsMinCount()
		{
			return 0;
		}
		
		public int GetAltProvisionsMaxCount()
		{
			return 1;
		}
		
		public int GetAltProvisionsCount()
		{
			return DomChildCount(NodeType.Element, ""/*No target namespace*/, "AltProvisions");
		}

		public bool HasAltProvisions()
		{
			return HasDomChild(NodeType.Element, ""/*No target namespace*/, "AltProvisions");
		}

		public Altova.Types.SchemaBoolean GetAltProvisionsAt(int index)
		{
			// The element text is parsed as a SchemaBoolean.
			return new Altova.Types.SchemaBoolean(Altova.Node.GetDomNodeValue(GetDomChildAt(NodeType.Element, ""/*No target namespace*/, "AltProvisions", index)));
		}

		public Altova.Types.SchemaBoolean GetAltProvisions()
		{
			return GetAltProvisionsAt(0);
		}

		public void RemoveAltProvisionsAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, ""/*No target namespace*/, "AltProvisions", index);
		}

		public void RemoveAltProvisions()
		{
			while (HasAltProvisions())
				RemoveAltProvisionsAt(0);
		}

		public void AddAltProvisions(Altova.Types.SchemaBoolean newValue)
		{
			AppendDomChild(NodeType.Element, ""/*No target namespace*/, "AltProvisions", newValue.ToString());
		}

		public void InsertAltProvisionsAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			InsertDomChildAt(NodeType.Element, ""/*No target namespace*/, "AltProvisions", index, newValue.ToString());
		}

		public void ReplaceAltProvisionsAt(Altova.Types.SchemaBoolean newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Element, ""/*No target namespace*/, "AltProvisions", index, newValue.ToString());
		}

		#endregion // AltProvisions accessor methods

		#region VATAmount accessor methods

		/// <summary>
		/// The minimum count of 1 means the schema requires this element.
		/// </summary>
		public int GetVATAmountMinCount()
		{
			return 1;
		}
		
		public int GetVATAmountMaxCount()
		{
			return 1;
		}
		
		public int GetVATAmountCount()
		{
			return DomChildCount(NodeType.Element, ""/*No target namespace*/, "VATAmount");
		}

		public bool HasVATAmount()
		{
			return HasDomChild(NodeType.Element, ""/*No target namespace*/, "VATAmount");
		}

		public MonetaryValueType GetVATAmountAt(int index)
		{
			// Returns a node wrapper over the element, unlike the simple getters, which copy
			// out the text value.
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, ""/*No target namespace*/, "VATAmount", index));
		}

		public MonetaryValueType GetVATAmount()
		{
			return GetVATAmountAt(0);
		}

		public void RemoveVATAmountAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, ""/*No target namespace*/, "VATAmount", index);
		}

		public void RemoveVATAmount()
		{
			// Clears the element, which leaves the node below its required count of 1.
			while (HasVATAmount())
				RemoveVATAmountAt(0);
		}

		/// <summary>
		/// Appends the value as a child element, as the count and get methods read it.
		/// </summary>
		public void AddVATAmount(MonetaryValueType newValue)
		{
			AppendDomElement("", "VATAmount", newValue);
		}

		public void InsertVATAmountAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "VATAmount", index, newValue);
		}

		public void ReplaceVATAmountAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "VATAmount", index, newValue);
		}

		#endregion // VATAmount accessor methods

		#region BalanceDuePlusVAT accessor methods

		/// <summary>
		/// The minimum count of 1 means the schema requires this element.
		/// </summary>
		public int GetBalanceDuePlusVATMinCount()
		{
			return 1;
		}
		
		public int GetBalanceDuePlusVATMaxCount()
		{
			return 1;
		}
		
		public int GetBalanceDuePlusVATCount()
		{
			return DomChildCount(NodeType.Element, ""/*No target namespace*/, "BalanceDuePlusVAT");
		}

		public bool HasBalanceDuePlusVAT()
		{
			return HasDomChild(NodeType.Element, ""/*No target namespace*/, "BalanceDuePlusVAT");
		}

		public MonetaryValueType GetBalanceDuePlusVATAt(int index)
		{
			return new MonetaryValueType(GetDomChildAt(NodeType.Element, ""/*No target namespace*/, "BalanceDuePlusVAT", index));
		}

		public MonetaryValueType GetBalanceDuePlusVAT()
		{
			return GetBalanceDuePlusVATAt(0);
		}

		public void RemoveBalanceDuePlusVATAt(int index)
		{
			RemoveDomChildAt(NodeType.Element, ""/*No target namespace*/, "BalanceDuePlusVAT", index);
		}

		public void RemoveBalanceDuePlusVAT()
		{
			// Clears the element, which leaves the node below its required count of 1.
			while (HasBalanceDuePlusVAT())
				RemoveBalanceDuePlusVATAt(0);
		}

		/// <summary>
		/// Appends the value as a child element, as the count and get methods read it.
		/// </summary>
		public void AddBalanceDuePlusVAT(MonetaryValueType newValue)
		{
			AppendDomElement("", "BalanceDuePlusVAT", newValue);
		}

		public void InsertBalanceDuePlusVATAt(MonetaryValueType newValue, int index)
		{
			InsertDomElementAt("", "BalanceDuePlusVAT", index, newValue);
		}

		public void ReplaceBalanceDuePlusVATAt(MonetaryValueType newValue, int index)
		{
			ReplaceDomElementAt("", "BalanceDuePlusVAT", index, newValue);
		}

		#endregion // BalanceDuePlusVAT accessor methods
	} // VATType
}
