/*
 * Wraps a string value; construction runs Validate, which accepts any input.
 */
namespace CaltaDor
{
	public class AdrTYPEType : Altova.Types.SchemaString
	{
		public AdrTYPEType(string newValue) : base(newValue)
		{
			Validate();
		}
		public void Validate()
		{
		}
	}
}
