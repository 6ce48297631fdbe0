/*
 * Has the same shape as AGENTType: four constructors that forward to Altova.Node, and an
 * AdjustPrefix that does nothing.
 */
namespace CaltaDor
{
	public class ActionType : Altova.Node
	{

	public ActionType() : base()
	{}
	public ActionType(System.Xml.XmlDocument doc) : base(doc)
	{}
	public ActionType(System.Xml.XmlNode node) : base(node)
	{}
	public ActionType(Altova.Node node) : base(node)
	{}
	public override void AdjustPrefix()
	{
	}
	}
}
