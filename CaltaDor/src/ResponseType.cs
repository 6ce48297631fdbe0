namespace CaltaDor {
  using System;
  using System.Xml;
  using System.Xml.XPath;

  /// <summary>
  /// Element wrapper class generated for schema element 'tns:ResponseType'.
  /// Element wrapper class generated from element 'Response' in schema file 'CAF.xsd'.
  /// Defines members to access information contained within the element.
  /// <para>XPath of this element: <c>Response</c>, maps to <see cref="CaltaDor.ResponseType"/> class.</para>
  /// </summary>
  public class ResponseType: Altova.Node
  {
    #region Construction
    public ResponseType()
    {
    }

    /// <summary>
    /// Binds the wrapper to the given document itself.
    /// </summary>
    public ResponseType( XmlDocument doc ): base( doc )
    {
    }

    /// <summary>
    /// Shares the node; nothing is copied.
    /// </summary>
    public ResponseType( XmlNode node ): base( node )
    {
    }

    public ResponseType( Altova.Node node ): base( node )
    {
    }

    #endregion // Construction

    /// <summary>
    /// All SubEvents are handled before the Action element; each child is wrapped in its own type
    /// so that its subtree is adjusted as well.
    /// </summary>
    public override void AdjustPrefix() {
      int nCount = DomChildCount(NodeType.Element, "", "SubEvents");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "SubEvents", i);
        InternalAdjustPrefix(domNode, true);
        // SubEvents elements are wrapped as EventTypeOld, matching GetSubEventsAt.
        EventTypeOld tmp = new EventTypeOld(domNode);
        tmp.AdjustPrefix();
      }
      nCount = DomChildCount(NodeType.Element, "", "Action");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Action", i);
        InternalAdjustPrefix(domNode, true);
        // The recursion goes on into ActionType.
        ActionType tmp = new ActionType(domNode);
        tmp.AdjustPrefix();
      }
    }


    #region SubEvents accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>SubEvents<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>SubEvents<c/> (child XML element).</returns>
    public int GetSubEventsMinCount() {
      // A response may have no sub-events.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>SubEvents<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>SubEvents<c/> (child XML element).</returns>
    public int GetSubEventsMaxCount() {
      // The number of sub-events is unbounded.
      return System.Int32.MaxValue;
    }

    /// <summary>
    /// Gets actual occurrence of <c>SubEvents<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>SubEvents<c/> (child XML element).</returns>
    public int GetSubEventsCount() {
      // Counts only elements named SubEvents.
      return DomChildCount(NodeType.Element, "", "SubEvents");
    }

    /// <summary>
    /// Checks existence of <c>SubEvents<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>SubEvents<c/> exists, false otherwise.</returns>
    public bool HasSubEvents() {
      // True when at least one SubEvents element is present.
      return HasDomChild(NodeType.Element, "", "SubEvents");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.EventTypeOld"/> representing <c>SubEvents<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>SubEvents<c/>.</returns>
    public EventTypeOld GetSubEventsAt( int index ) {
      // Each call returns a new wrapper over the same element.
      return new EventTypeOld( GetDomChildAt( NodeType.Element, "", "SubEvents", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.EventTypeOld"/> representing <c>SubEvents<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>SubEvents<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetSubEventsAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public EventTypeOld GetSubEvents() {
      // Returns the first sub-event only.
      return GetSubEventsAt(0);
    }

    /// <summary>
    /// Removes the <c>SubEvents<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveSubEventsAt( int index ) {
      RemoveDomChildAt(NodeType.Element, "", "SubEvents", index);
    }

    /// <summary>
    /// Removes all <c>SubEvents<c/> (child XML element).
    /// </summary>
    public void RemoveSubEvents( ) {
      // Removes every SubEvents element by deleting index 0 until none is left.
      while (HasSubEvents())
        RemoveSubEventsAt(0);
    }

    /// <summary>
    /// Appends <c>SubEvents<c/> (child XML element).
    /// </summary>
    public void AddSubEvents( EventTypeOld newValue ) {
      // Appends after the existing sub-events.
      AppendDomElement("", "SubEvents", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.EventTypeOld"/> representing <c>SubEvents<c/> at index <c>index</c>.
    /// </summary>
    public void InsertSubEventsAt( EventTypeOld newValue,  int index ) {
      // The index counts only SubEvents siblings.
      InsertDomElementAt("", "SubEvents", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.EventTypeOld"/> representing <c>SubEvents<c/>.
    /// </summary>
    public void ReplaceSubEventsAt( EventTypeOld newValue,  int index ) {
      // Only the sub-event at that index changes.
      ReplaceDomElementAt("", "SubEvents", index, newValue);
    }
    #endregion // SubEvents accessor methods

    #region Action accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>Action<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>Action<c/> (child XML element).</returns>
    public int GetActionMinCount() {
      // Action is required.
      return 1;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>Action<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>Action<c/> (child XML element).</returns>
    public int GetActionMaxCount() {
      // Exactly one Action is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>Action<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>Action<c/> (child XML element).</returns>
    public int GetActionCount() {
      // For a document that meets the schema this returns 1.
      return DomChildCount(NodeType.Element, "", "Action");
    }

    /// <summary>
    /// Checks existence of <c>Action<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>Action<c/> exists, false otherwise.</returns>
    public bool HasAction() {
      // Can be false while a document is still being built.
      return HasDomChild(NodeType.Element, "", "Action");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ActionType"/> representing <c>Action<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>Action<c/>.</returns>
    public ActionType GetActionAt( int index ) {
      // Returns an ActionType wrapper over the element in place.
      return new ActionType( GetDomChildAt( NodeType.Element, "", "Action", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ActionType"/> representing <c>Action<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>Action<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetActionAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public ActionType GetAction() {
      // Equivalent to GetActionAt(0).
      return GetActionAt(0);
    }

    /// <summary>
    /// Removes the <c>Action<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveActionAt( int index ) {
      RemoveDomChildAt(NodeType.Element, "", "Action", index);
    }

    /// <summary>
    /// Removes all <c>Action<c/> (child XML element).
    /// </summary>
    public void RemoveAction( ) {
      // Removing the required Action leaves the response outside the schema.
      while (HasAction())
        RemoveActionAt(0);
    }

    /// <summary>
    /// Appends <c>Action<c/> (child XML element).
    /// </summary>
    public void AddAction( ActionType newValue ) {
      // Appending when an Action already exists goes over the maximum of 1.
      AppendDomElement("", "Action", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.ActionType"/> representing <c>Action<c/> at index <c>index</c>.
    /// </summary>
    public void InsertActionAt( ActionType newValue,  int index ) {
      InsertDomElementAt("", "Action", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.ActionType"/> representing <c>Action<c/>.
    /// </summary>
    public void ReplaceActionAt( ActionType newValue,  int index ) {
      // Replacing changes the Action while keeping exactly one.
      ReplaceDomElementAt("", "Action", index, newValue);
    }
    #endregion // Action accessor methods
  }
}
