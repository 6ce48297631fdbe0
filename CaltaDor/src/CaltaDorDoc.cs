/*
 * Wraps Altova.Document for this schema; its DeclareNamespaces override is empty, so it declares
 * no namespaces itself.
 */
using Altova;
using Altova.Types;
namespace CaltaDor
{
	// Document wrapper class --------------------------------------
	
	public class CaltaDorDoc : Altova.Document
	{
		protected override void DeclareNamespaces(Node node)
		{
		}
	
		public CaltaDorDoc() : base()
		{
		}
	}

}
