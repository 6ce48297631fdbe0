/*
 * Wraps an XML element with only its constructors and an AdjustPrefix that does nothing. It has no
 * value or child accessors.
 */
using Altova.Xml;

namespace CaltaDor
{
	public class TitleType : Altova.Node
	{
		#region Forward constructors logic
		public TitleType()
		{
		}
		
		public TitleType( System.Xml.XmlDocument doc) : base(doc) 
		{
		}
		
		public TitleType( System.Xml.XmlNode node) : base(node) 
		{
		}
		
		public TitleType( Altova.Node node) : base(node)
		{
		}
		
		#endregion // Constructors

		#region AdjustPrefix
		/// <summary>
		/// It has no children to visit.
		/// </summary>
		public override void AdjustPrefix()
		{
		}
		
		#endregion // AdjustPrefix

	} // TitleType
}
