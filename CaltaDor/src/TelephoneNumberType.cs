/*
 * Holds a string that must be 0 to 15 characters long. With a minimum of 0, only "Too long" can be
 * thrown.
 */
using System;
using Altova.Xml;

namespace CaltaDor
{
	public class TelephoneNumberType : Altova.Types.SchemaString
	{
		public TelephoneNumberType(string newValue) : base(newValue)
		{
			Validate();
		}
		
		public void Validate()
		{
			// For example, a 16-character value fails the second check, while a 15-character value
			// passes both.
			if (Value.Length < GetMinLength())
				throw new Exception("Too short");
			if (Value.Length > GetMaxLength())
				throw new Exception("Too long");
		}

		public int GetMinLength()
		{
			return 0;
		}

		public int GetMaxLength()
		{
			return 15;
		}

	}

}
