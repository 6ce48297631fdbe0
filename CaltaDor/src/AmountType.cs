/*
 * Builds a decimal from text and throws "Out of range" when it is below zero: "0" and "12.5" pass,
 * while "-0.01" throws.
 */
using System;

namespace CaltaDor
{
	public class AmountType : Altova.Types.SchemaDecimal
	{
		public AmountType(string newValue) : base(newValue)
		{
			Validate();
		}
		public void Validate()
		{
			if (CompareTo(GetMinInclusive()) < 0)
				throw new Exception("Out of range");
		}

		public Altova.Types.SchemaDecimal GetMinInclusive()
		{
			return new Altova.Types.SchemaDecimal("0");
		}
	}
}
