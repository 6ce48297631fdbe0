namespace CaltaDor {
  using System.Xml;

  /// <summary>
  /// Element wrapper class generated for schema type 'tns:ResolutionType'.
  /// Element wrapper class generated from element 'Resolution' in schema file 'CAF.xsd'.
  /// Defines members to access information contained within the element.
  /// <para>XPath of this element: <c>ResolutionType</c>, maps to <see cref="CaltaDor.ResolutionType"/> class.</para>
  /// </summary>
  public class ResolutionType: Altova.Node
  {
    #region Construction
    /// <summary>
    /// This type has no accessors; it only wraps the node.
    /// </summary>
    public ResolutionType()
    {
    }

    public ResolutionType( XmlDocument doc ): base( doc )
    {
    }

    public ResolutionType( XmlNode node ): base( node )
    {
    }

    public ResolutionType( Altova.Node node ): base( node )
    {
    }

    #endregion // Construction

    /// <summary>
    /// Left empty because this type has no child attributes or elements to adjust.
    /// </summary>
    public override void AdjustPrefix() {
    }

  }
}
