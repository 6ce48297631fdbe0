/*
 * Wraps an XML element whose data lives entirely in three optional attributes, Amount, Currency
 * and TimePeriod. Values are read by taking the attribute's text via GetDomNodeValue and building
 * an AmountType, CurrencyEnum or TimePeriodType from it. They are written by passing the value's
 * ToString text to the append, insert or replace helpers. AdjustPrefix touches only these
 * attributes, since the element has no typed child elements to descend into.
 */
using System;
using System.Xml;
using Altova;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class DamagesType : Node
	{
		public DamagesType() : base()
		{
		}

		public DamagesType(XmlDocument doc) : base(doc)
		{
		}

		public DamagesType(XmlNode node) : base(node)
		{
		}

		public DamagesType(Node node) : base(node)
		{
		}

		/// <summary>
		/// Each attribute goes to InternalAdjustPrefix with flag false, the same attribute form
		/// used in ContractType2.
		/// </summary>
		public override void AdjustPrefix()
		{
			int nCount;

			nCount = DomChildCount(NodeType.Attribute, "", "Amount");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Amount", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "Currency");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Currency", i), false);
			nCount = DomChildCount(NodeType.Attribute, "", "TimePeriod");
			for (int i = 0; i < nCount; i++)
				InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "TimePeriod", i), false);
		}

		// Amount accessor methods
		public int GetAmountMinCount()
		{
			// Minimum 0 and maximum 1 mark Amount as optional and single, so callers should test
			// HasAmount before GetAmount.
			return 0;
		}

		public int GetAmountMaxCount()
		{
			return 1;
		}

		public int GetAmountCount()
		{
			return DomChildCount(NodeType.Attribute, "", "Amount");
		}

		public bool HasAmount()
		{
			return HasDomChild(NodeType.Attribute, "", "Amount");
		}

		public AmountType GetAmountAt(int index)
		{
			// Constructs a fresh AmountType from the attribute text, so the result is a value
			// rather than a view of the attribute; changing the stored value needs
			// ReplaceAmountAt.
			return new AmountType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Amount", index)));
		}

		public AmountType GetAmount()
		{
			return GetAmountAt(0);
		}

		public void RemoveAmountAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "Amount", index);
		}

		public void RemoveAmount()
		{
			// Loops on index 0 until HasAmount is false, which clears the attribute and does
			// nothing when it is absent.
			while (HasAmount())
				RemoveAmountAt(0);
		}

		public void AddAmount(AmountType newValue)
		{
			// Stores newValue.ToString(), so a null newValue throws NullReferenceException before
			// anything is written.
			AppendDomChild(NodeType.Attribute, "", "Amount", newValue.ToString());
		}

		public void InsertAmountAt(AmountType newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
		}

		public void ReplaceAmountAt(AmountType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
		}

		// Currency accessor methods
		public int GetCurrencyMinCount()
		{
			return 0;
		}

		public int GetCurrencyMaxCount()
		{
			return 1;
		}

		public int GetCurrencyCount()
		{
			return DomChildCount(NodeType.Attribute, "", "Currency");
		}

		public bool HasCurrency()
		{
			return HasDomChild(NodeType.Attribute, "", "Currency");
		}

		public CurrencyEnum GetCurrencyAt(int index)
		{
			// CurrencyEnum's constructor runs Validate on the text read here.
			return new CurrencyEnum(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "Currency", index)));
		}

		public CurrencyEnum GetCurrency()
		{
			return GetCurrencyAt(0);
		}

		public void RemoveCurrencyAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "Currency", index);
		}

		public void RemoveCurrency()
		{
			while (HasCurrency())
				RemoveCurrencyAt(0);
		}

		public void AddCurrency(CurrencyEnum newValue)
		{
			AppendDomChild(NodeType.Attribute, "", "Currency", newValue.ToString());
		}

		public void InsertCurrencyAt(CurrencyEnum newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
		}

		public void ReplaceCurrencyAt(CurrencyEnum newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
		}

		// TimePeriod accessor methods
		public int GetTimePeriodMinCount()
		{
			// TimePeriod follows the same optional, single pattern as Amount and Currency.
			return 0;
		}

		public int GetTimePeriodMaxCount()
		{
			return 1;
		}

		public int GetTimePeriodCount()
		{
			return DomChildCount(NodeType.Attribute, "", "TimePeriod");
		}

		public bool HasTimePeriod()
		{
			return HasDomChild(NodeType.Attribute, "", "TimePeriod");
		}

		public TimePeriodType GetTimePeriodAt(int index)
		{
			return new TimePeriodType(GetDomNodeValue(GetDomChildAt(NodeType.Attribute, "", "TimePeriod", index)));
		}

		public TimePeriodType GetTimePeriod()
		{
			return GetTimePeriodAt(0);
		}

		public void RemoveTimePeriodAt(int index)
		{
			RemoveDomChildAt(NodeType.Attribute, "", "TimePeriod", index);
		}

		public void RemoveTimePeriod()
		{
			while (HasTimePeriod())
				RemoveTimePeriodAt(0);
		}

		public void AddTimePeriod(TimePeriodType newValue)
		{
			// As with the other attributes, the text comes from ToString, so TimePeriodType's
			// string form is what the document stores.
			AppendDomChild(NodeType.Attribute, "", "TimePeriod", newValue.ToString());
		}

		public void InsertTimePeriodAt(TimePeriodType newValue, int index)
		{
			InsertDomChildAt(NodeType.Attribute, "", "TimePeriod", index, newValue.ToString());
		}

		public void ReplaceTimePeriodAt(TimePeriodType newValue, int index)
		{
			ReplaceDomChildAt(NodeType.Attribute, "", "TimePeriod", index, newValue.ToString());
		}
	}
}
