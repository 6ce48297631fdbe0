/*
 * Holds a currency value as a SchemaString, calling Validate when constructed.
 */
using System;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class CurrencyEnum : SchemaString
	{
		public CurrencyEnum(String newValue) : base(newValue)
		{
			Validate();	
		}

		public void Validate() 
		{
		}
	}
}
