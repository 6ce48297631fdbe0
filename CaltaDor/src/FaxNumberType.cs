using System;
using Altova.Xml;

namespace CaltaDor
{
	/// <summary>
	/// String value for a fax number whose length is checked as soon as it is built, as for
	/// TelephoneNumberType (the forms cap both fields at 15 characters).
	/// </summary>
	public class FaxNumberType : Altova.Types.SchemaString
	{
		public FaxNumberType(string newValue) : base(newValue)
		{
			Validate();
		}

		public void Validate()
		{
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
