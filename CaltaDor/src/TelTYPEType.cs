/*
 * Holds a TelTYPE string value whose Validate runs on construction but checks nothing.
 */
using Altova.Xml;

namespace CaltaDor
{
	public class TelTYPEType : Altova.Types.SchemaString
	{
		public TelTYPEType(string newValue) : base(newValue)
		{
			Validate();
		}
		
		public void Validate()
		{
		}

	}

}
