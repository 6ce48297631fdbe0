namespace CaltaDor {
  using System.Xml;
  using System.Xml.XPath;

  /// <summary>
  /// Element wrapper class generated for schema type 'tns:RetentionDetailsType'.
  /// Element wrapper class generated from element 'RetentionDetails' in schema file 'CAF.xsd'.
  /// Defines members to access information contained within the element.
  /// <para>XPath of this element: <c>RetentionDetailsType</c>, maps to <see cref="CaltaDor.RetentionDetailsType"/> class.</para>
  /// </summary>
  public class RetentionDetailsType: Altova.Node
  {
    #region Construction
    /// <summary>
    /// This type has no accessors; it only wraps the node.
    /// </summary>
    public RetentionDetailsType()
    {
    }

    public RetentionDetailsType( XmlDocument doc ): base( doc )
    {
    }

    public RetentionDetailsType( XmlNode node ): base( node )
    {
    }

    public RetentionDetailsType( Altova.Node node ): base( node )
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
