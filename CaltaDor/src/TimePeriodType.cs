/*
 * Holds a time-period string, and its Validate accepts any value.
 */
using Altova.Xml;

namespace CaltaDor
{
	public class TimePeriodType : Altova.Types.SchemaString
	{
		public TimePeriodType(string newValue) : base(newValue)
		{
			Validate();
		}
		
		public void Validate()
		{
		}

	}

}
