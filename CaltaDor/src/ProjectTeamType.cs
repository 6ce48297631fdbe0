namespace CaltaDor {
  using System;
  using System.Xml;
  using System.Xml.XPath;

  /// <summary>
  /// Element wrapper class generated for schema element 'tns:ProjectTeamType'.
  /// Element wrapper class generated from element 'ProjectTeam' in schema file 'CAF.xsd'.
  /// Defines members to access information contained within the element.
  /// <para>XPath of this element: <c>ProjectTeam</c>, maps to <see cref="CaltaDor.ProjectTeamType"/> class.</para>
  /// </summary>
  public class ProjectTeamType: Altova.Node
  {
    #region Construction
    /// <summary>
    /// The parameterless constructor passes nothing to the base, so the wrapper starts with no node
    /// behind it until the base class assigns one.
    /// </summary>
    public ProjectTeamType()
    {
    }

    /// <summary>
    /// Wraps the given document itself rather than one of its elements.
    /// </summary>
    public ProjectTeamType( XmlDocument doc ): base( doc )
    {
    }

    /// <summary>
    /// Wraps an existing DOM node without copying it, so edits made through this wrapper change
    /// that node's document.
    /// </summary>
    public ProjectTeamType( XmlNode node ): base( node )
    {
    }

    /// <summary>
    /// Shares the node of another wrapper, so both wrappers see the same edits.
    /// </summary>
    public ProjectTeamType( Altova.Node node ): base( node )
    {
    }

    #endregion // Construction

    /// <summary>
    /// Renames the prefix of each TeamMember element and then recurses through ContactType, so
    /// prefixes are fixed throughout the whole team subtree.
    /// </summary>
    public override void AdjustPrefix() {
      // The count is taken once before the loop, and prefix adjustment does not add or remove
      // children, so the indexes stay valid.
      int nCount = DomChildCount(NodeType.Element, "", "TeamMember");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "TeamMember", i);
        // True marks the node as an element; attribute loops elsewhere pass false.
        InternalAdjustPrefix(domNode, true);
        // The ContactType wrapper is only a view over domNode, used so the child's own
        // AdjustPrefix can run on it.
        ContactType tmp = new ContactType(domNode);
        tmp.AdjustPrefix();
      }
    }



    #region TeamMember accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>TeamMember<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>TeamMember<c/> (child XML element).</returns>
    public int GetTeamMemberMinCount() {
      // Zero means a team with no members is still valid against the schema.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>TeamMember<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>TeamMember<c/> (child XML element).</returns>
    public int GetTeamMemberMaxCount() {
      // Int32.MaxValue stands for an unbounded maximum, so callers should not read it as a real
      // limit.
      return System.Int32.MaxValue;
    }

    /// <summary>
    /// Gets actual occurrence of <c>TeamMember<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>TeamMember<c/> (child XML element).</returns>
    public int GetTeamMemberCount() {
      return DomChildCount(NodeType.Element, "", "TeamMember");
    }

    /// <summary>
    /// Checks existence of <c>TeamMember<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>TeamMember<c/> exists, false otherwise.</returns>
    public bool HasTeamMember() {
      return HasDomChild(NodeType.Element, "", "TeamMember");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ContactType"/> representing <c>TeamMember<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>TeamMember<c/>.</returns>
    public ContactType GetTeamMemberAt( int index ) {
      // Each call builds a new wrapper over the same DOM node, so two calls return different
      // objects that edit the same element.
      return new ContactType( GetDomChildAt( NodeType.Element, "", "TeamMember", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ContactType"/> representing <c>TeamMember<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>TeamMember<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetTeamMemberAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public ContactType GetTeamMember() {
      // With no TeamMember present there is no element at index 0, so check HasTeamMember first.
      return GetTeamMemberAt(0);
    }

    /// <summary>
    /// Removes the <c>TeamMember<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveTeamMemberAt( int index ) {
      RemoveDomChildAt(NodeType.Element, "", "TeamMember", index);
    }

    /// <summary>
    /// Removes all <c>TeamMember<c/> (child XML element).
    /// </summary>
    public void RemoveTeamMember( ) {
      // Always removes index 0, because each removal shifts the later members down; counting
      // upward would skip every second member.
      while (HasTeamMember())
        RemoveTeamMemberAt(0);
    }

    /// <summary>
    /// Appends <c>TeamMember<c/> (child XML element).
    /// </summary>
    public void AddTeamMember( ContactType newValue ) {
      // Appends after the existing members, with no check against the maximum count.
      AppendDomElement("", "TeamMember", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.ContactType"/> representing <c>TeamMember<c/> at index <c>index</c>.
    /// </summary>
    public void InsertTeamMemberAt( ContactType newValue,  int index ) {
      // Position is counted among TeamMember siblings only, not among all child nodes.
      InsertDomElementAt("", "TeamMember", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.ContactType"/> representing <c>TeamMember<c/>.
    /// </summary>
    public void ReplaceTeamMemberAt( ContactType newValue,  int index ) {
      // Swaps in the new content at that position, leaving the other members in place.
      ReplaceDomElementAt("", "TeamMember", index, newValue);
    }
    #endregion // TeamMember accessor methods
  }
}
