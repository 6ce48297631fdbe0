/*
 * Holds a TzTYPE string. Validate is called on construction and accepts any value.
 */
using Altova.Xml;

namespace CaltaDor
{
	public class TzTYPEType : Altova.Types.SchemaString
	{
		public TzTYPEType(string newValue) : base(newValue)
		{
			Validate();
		}
		
		public void Validate()
		{
		}

	}

}
