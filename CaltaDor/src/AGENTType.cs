/*
 * Wraps an XML node as an Altova.Node subtype with no accessors of its own, and its AdjustPrefix
 * does nothing.
 */
namespace CaltaDor
{
	public class AGENTType : Altova.Node
	{

	public AGENTType() : base()
	{
	}
	public AGENTType(System.Xml.XmlDocument doc) : base(doc)
	{
	}
	public AGENTType(System.Xml.XmlNode node) : base(node)
	{
	}
	public AGENTType(Altova.Node node) : base(node)
	{
	}
	public override void AdjustPrefix()
	{
	}
	}
}
