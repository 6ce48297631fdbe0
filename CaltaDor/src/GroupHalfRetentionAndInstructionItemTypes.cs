/*
 * Wraps schema-based XML node and value types: an element wrapper whose prefix adjustment does
 * nothing, a decimal kept within [0, 100), and a string that accepts any value. Both value types
 * validate in their constructors, so a bad value throws before the object is ever used.
 */
using System;
using Altova.Xml;

namespace CaltaDor
{
	public class GROUPType : Altova.Node
	{
		#region Constructors
		public GROUPType() : base() {}
		public GROUPType(System.Xml.XmlDocument doc) : base(doc) {}
		public GROUPType(System.Xml.XmlNode node) : base(node) {}
		public GROUPType(Altova.Node node) : base(node) {}
		#endregion // Constructors

		#region AdjustPrefix method

		public override void AdjustPrefix()
		{
		}


		#endregion // AdjustPrefix method
	} // GROUPType
	public class HalfRetentionType : Altova.Types.SchemaDecimal
	{
		public HalfRetentionType(string newValue) : base(newValue)
		{
			Validate();
		}

		// Validation
		public void Validate()
		{
			// Lower bound is inclusive and upper exclusive: 0 and 99.99 pass, -0.01 and 100 throw.
			if (this.CompareTo(GetMinInclusive()) < 0)
				throw new Exception("Out of range");
			if (this.CompareTo(GetMaxExclusive()) >= 0)
				throw new Exception("Out of range");
		}
		// GetMinInclusive
		public Altova.Types.SchemaDecimal GetMinInclusive()
		{
			// A new bound object is built on each call.
			return new Altova.Types.SchemaDecimal("0");
		}
		// GetMaxExclusive
		public Altova.Types.SchemaDecimal GetMaxExclusive()
		{
			return new Altova.Types.SchemaDecimal("100");
		}
	} // HalfRetentionType
	public class InstructionItemType : Altova.Types.SchemaString
	{
		public InstructionItemType(string newValue) : base(newValue)
		{
			Validate();
		}

		// Validation
		public void Validate()
		{
		}
	} // InstructionItemType
} // CaltaDor
