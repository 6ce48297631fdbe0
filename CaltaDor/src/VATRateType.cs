/*
 * Holds a decimal rate that must lie between 0 and 100, both inclusive.
 */
using System;
using Altova.Xml;

namespace CaltaDor
{
	public class VATRateType : Altova.Types.SchemaDecimal
	{
		public VATRateType(string newValue) : base(newValue)
		{
			Validate();
		}
		
		public void Validate()
		{
			// For example, "100" passes, while "100.5" and "-1" throw "Out of range".
			if (this.CompareTo(GetMinInclusive()) < 0)
				throw new Exception("Out of range");
			if (this.CompareTo(GetMaxInclusive()) > 0)
				throw new Exception("Out of range");
		}

		public Altova.Types.SchemaDecimal GetMinInclusive()
		{
			return new Altova.Types.SchemaDecimal("0");
		}

		public Altova.Types.SchemaDecimal GetMaxInclusive()
		{
			return new Altova.Types.SchemaDecimal("100");
		}

	}

}
