namespace CaltaDor {
  using System;
  using System.Xml;
  using System.Xml.XPath;

  /// <summary>
  /// Element wrapper class generated for schema element 'tns:ProjectType'.
  /// Element wrapper class generated from element 'Project' in schema file 'CAF.xsd'.
  /// Defines members to access information contained within the element.
  /// <para>XPath of this element: <c>Project</c>, maps to <see cref="CaltaDor.ProjectType"/> class.</para>
  /// </summary>
  public class ProjectType: Altova.Node
  {
    #region Construction
    /// <summary>
    /// Wraps no node, like the other wrappers' parameterless constructors.
    /// </summary>
    public ProjectType()
    {
    }

    public ProjectType( XmlDocument doc ): base( doc )
    {
    }

    /// <summary>
    /// Edits through this wrapper change the wrapped node in its owning document.
    /// </summary>
    public ProjectType( XmlNode node ): base( node )
    {
    }

    public ProjectType( Altova.Node node ): base( node )
    {
    }

    #endregion // Construction

    /// <summary>
    /// Attributes are handled first with false and child elements after with true; each child
    /// element is wrapped in its own type so that its subtree is adjusted recursively.
    /// </summary>
    public override void AdjustPrefix() {
      int nCount;

      // An attribute can occur at most once on an element, so this loop runs zero times or once.
      nCount = DomChildCount(NodeType.Attribute, "", "ProjectID");
      for (int idx = 0; idx < nCount; idx++)
        InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ProjectID", idx), false);
      nCount = DomChildCount(NodeType.Attribute, "", "OutputDirectory");
      for (int idx = 0; idx < nCount; idx++)
        InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "OutputDirectory", idx), false);
      // Contract children are wrapped as ContractType2 here, matching the type GetContractAt
      // returns.
      nCount = DomChildCount(NodeType.Element, "", "Contract");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "Contract", i);
        InternalAdjustPrefix(domNode, true);
        ContractType2 tmp = new ContractType2(domNode);
        tmp.AdjustPrefix();
      }
      // Although at most one ProjectTeam is allowed, the loop still handles any number present in
      // a document.
      nCount = DomChildCount(NodeType.Element, "", "ProjectTeam");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ProjectTeam", i);
        InternalAdjustPrefix(domNode, true);
        // Recursing here reaches every TeamMember through ProjectTeamType.AdjustPrefix.
        ProjectTeamType tmp = new ProjectTeamType(domNode);
        tmp.AdjustPrefix();
      }
    }


    #region ProjectID accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>ProjectID<c/> (XML attribute).
    /// </summary>
    /// <returns>Minimum occurrence of <c>ProjectID<c/> (XML attribute).</returns>
    public int GetProjectIDMinCount() {
      // ProjectID is optional, so GetProjectID can be called on a project that has none; check
      // HasProjectID first.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>ProjectID<c/> (XML attribute).
    /// </summary>
    /// <returns>Maximum occurrence of <c>ProjectID<c/> (XML attribute).</returns>
    public int GetProjectIDMaxCount() {
      // Only one ProjectID is allowed; AddProjectID does not enforce this by itself.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>ProjectID<c/> (XML attribute).
    /// </summary>
    /// <returns>Actual occurrence of <c>ProjectID<c/> (XML attribute).</returns>
    public int GetProjectIDCount() {
      return DomChildCount(NodeType.Attribute, "", "ProjectID");
    }

    /// <summary>
    /// Checks existence of <c>ProjectID<c/> (XML attribute).
    /// </summary>
    /// <returns>True if <c>ProjectID<c/> exists, false otherwise.</returns>
    public bool HasProjectID() {
      return HasDomChild(NodeType.Attribute, "", "ProjectID");
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaString"/>, representing the value of the <c>ProjectID</c> attribute.
    /// <para>Documentation: The project ID assigned by the project team</para>
    /// </summary>
    /// <returns>An object representing the <c>ProjectID</c> attribute.</returns>
    public Altova.Types.SchemaString GetProjectIDAt(			int index			) {
      // Reads the attribute text as a string and returns it as a SchemaString; no parsing takes
      // place.
      return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(
      	NodeType.Attribute, "", "ProjectID", index)));
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaString"/>, representing the value of <c>ProjectID</c> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing the <c>ProjectID</c> attribute.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetProjectIDAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public Altova.Types.SchemaString GetProjectID(			) {
      // The index form exists only to keep this API shaped like the element accessors, since an
      // attribute can occur once at most.
      return GetProjectIDAt(0);
    }

    /// <summary>
    /// Removes the <c>ProjectID<c/> (XML attribute) at index <c>index</c>.
    /// </summary>
    public void RemoveProjectIDAt(int index) {
      RemoveDomChildAt(NodeType.Attribute, "", "ProjectID", index);
    }

    /// <summary>
    /// Removes all <c>ProjectID<c/> (XML attribute).
    /// </summary>
    public void RemoveProjectID( ) {
      // Loops until none is left, although for an attribute this normally runs once.
      while (HasProjectID())
        RemoveProjectIDAt(0);
    }


    /// <summary>
    /// Appends <c>ProjectID<c/> (XML attribute).
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void AddProjectID(Altova.Types.SchemaString newValue) {
      // The value is stored as the text of its ToString form.
      AppendDomChild(NodeType.Attribute, "", "ProjectID", newValue.ToString());
    }
    /// <summary>
    /// Inserts an object <c>ProjectID<c/> at index <c>index</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void InsertProjectIDAt(Altova.Types.SchemaString newValue, int index) {
      // The index is passed on to the base helper unchanged.
      InsertDomChildAt(NodeType.Attribute, "", "ProjectID", index, newValue.ToString());
    }
    /// <summary>
    /// Replace at index <c>index</c> by an object <c>ProjectID>c</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void ReplaceProjectIDAt(Altova.Types.SchemaString newValue, int index) {
      // Replacing writes new text into the attribute at that position.
      ReplaceDomChildAt(NodeType.Attribute, "", "ProjectID", index, newValue.ToString());
    }
    #endregion // ProjectID accessor methods

    #region OutputDirectory accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>OutputDirectory<c/> (XML attribute).
    /// </summary>
    /// <returns>Minimum occurrence of <c>OutputDirectory<c/> (XML attribute).</returns>
    public int GetOutputDirectoryMinCount() {
      // OutputDirectory is optional; with it absent GetOutputDirectory has no node to read.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>OutputDirectory<c/> (XML attribute).
    /// </summary>
    /// <returns>Maximum occurrence of <c>OutputDirectory<c/> (XML attribute).</returns>
    public int GetOutputDirectoryMaxCount() {
      // At most one OutputDirectory is allowed, just as for ProjectID.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>OutputDirectory<c/> (XML attribute).
    /// </summary>
    /// <returns>Actual occurrence of <c>OutputDirectory<c/> (XML attribute).</returns>
    public int GetOutputDirectoryCount() {
      return DomChildCount(NodeType.Attribute, "", "OutputDirectory");
    }

    /// <summary>
    /// Checks existence of <c>OutputDirectory<c/> (XML attribute).
    /// </summary>
    /// <returns>True if <c>OutputDirectory<c/> exists, false otherwise.</returns>
    public bool HasOutputDirectory() {
      return HasDomChild(NodeType.Attribute, "", "OutputDirectory");
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaString"/>, representing the value of the <c>OutputDirectory</c> attribute.
    /// <para>Documentation: the directory wo hold the output files generated by this CAF generator</para>
    /// </summary>
    /// <returns>An object representing the <c>OutputDirectory</c> attribute.</returns>
    public Altova.Types.SchemaString GetOutputDirectoryAt(			int index			) {
      // The directory is returned as a string with no path checks.
      return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(
      	NodeType.Attribute, "", "OutputDirectory", index)));
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaString"/>, representing the value of <c>OutputDirectory</c> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing the <c>OutputDirectory</c> attribute.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetOutputDirectoryAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public Altova.Types.SchemaString GetOutputDirectory(			) {
      // Equivalent to GetOutputDirectoryAt(0).
      return GetOutputDirectoryAt(0);
    }

    /// <summary>
    /// Removes the <c>OutputDirectory<c/> (XML attribute) at index <c>index</c>.
    /// </summary>
    public void RemoveOutputDirectoryAt(int index) {
      RemoveDomChildAt(NodeType.Attribute, "", "OutputDirectory", index);
    }

    /// <summary>
    /// Removes all <c>OutputDirectory<c/> (XML attribute).
    /// </summary>
    public void RemoveOutputDirectory( ) {
      // Removes index 0 until the attribute is gone.
      while (HasOutputDirectory())
        RemoveOutputDirectoryAt(0);
    }


    /// <summary>
    /// Appends <c>OutputDirectory<c/> (XML attribute).
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void AddOutputDirectory(Altova.Types.SchemaString newValue) {
      // Stored as the text of newValue.ToString().
      AppendDomChild(NodeType.Attribute, "", "OutputDirectory", newValue.ToString());
    }
    /// <summary>
    /// Inserts an object <c>OutputDirectory<c/> at index <c>index</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void InsertOutputDirectoryAt(Altova.Types.SchemaString newValue, int index) {
      InsertDomChildAt(NodeType.Attribute, "", "OutputDirectory", index, newValue.ToString());
    }
    /// <summary>
    /// Replace at index <c>index</c> by an object <c>OutputDirectory>c</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void ReplaceOutputDirectoryAt(Altova.Types.SchemaString newValue, int index) {
      ReplaceDomChildAt(NodeType.Attribute, "", "OutputDirectory", index, newValue.ToString());
    }
    #endregion // OutputDirectory accessor methods

    #region Contract accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>Contract<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>Contract<c/> (child XML element).</returns>
    public int GetContractMinCount() {
      // A project may hold no contracts.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>Contract<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>Contract<c/> (child XML element).</returns>
    public int GetContractMaxCount() {
      // The number of contracts is unbounded.
      return System.Int32.MaxValue;
    }

    /// <summary>
    /// Gets actual occurrence of <c>Contract<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>Contract<c/> (child XML element).</returns>
    public int GetContractCount() {
      return DomChildCount(NodeType.Element, "", "Contract");
    }

    /// <summary>
    /// Checks existence of <c>Contract<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>Contract<c/> exists, false otherwise.</returns>
    public bool HasContract() {
      return HasDomChild(NodeType.Element, "", "Contract");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ContractType2"/> representing <c>Contract<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>Contract<c/>.</returns>
    public ContractType2 GetContractAt( int index ) {
      // Contract elements are exposed as ContractType2, the same type AdjustPrefix uses.
      return new ContractType2( GetDomChildAt( NodeType.Element, "", "Contract", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ContractType2"/> representing <c>Contract<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>Contract<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetContractAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public ContractType2 GetContract() {
      // Returns the first contract only; loop over GetContractCount to reach the others.
      return GetContractAt(0);
    }

    /// <summary>
    /// Removes the <c>Contract<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveContractAt( int index ) {
      RemoveDomChildAt(NodeType.Element, "", "Contract", index);
    }

    /// <summary>
    /// Removes all <c>Contract<c/> (child XML element).
    /// </summary>
    public void RemoveContract( ) {
      // Removing at 0 each time stays correct while the remaining contracts shift down.
      while (HasContract())
        RemoveContractAt(0);
    }

    /// <summary>
    /// Appends <c>Contract<c/> (child XML element).
    /// </summary>
    public void AddContract( ContractType2 newValue ) {
      // Appends at the end of the Contract siblings without checking any limit.
      AppendDomElement("", "Contract", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.ContractType2"/> representing <c>Contract<c/> at index <c>index</c>.
    /// </summary>
    public void InsertContractAt( ContractType2 newValue,  int index ) {
      // Index 0 places the new contract first among the Contract elements.
      InsertDomElementAt("", "Contract", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.ContractType2"/> representing <c>Contract<c/>.
    /// </summary>
    public void ReplaceContractAt( ContractType2 newValue,  int index ) {
      // Only the contract at that index changes.
      ReplaceDomElementAt("", "Contract", index, newValue);
    }
    #endregion // Contract accessor methods

    #region ProjectTeam accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>ProjectTeam<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>ProjectTeam<c/> (child XML element).</returns>
    public int GetProjectTeamMinCount() {
      // ProjectTeam is optional.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>ProjectTeam<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>ProjectTeam<c/> (child XML element).</returns>
    public int GetProjectTeamMaxCount() {
      // At most one ProjectTeam is allowed, so GetProjectTeam is the usual entry point.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>ProjectTeam<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>ProjectTeam<c/> (child XML element).</returns>
    public int GetProjectTeamCount() {
      return DomChildCount(NodeType.Element, "", "ProjectTeam");
    }

    /// <summary>
    /// Checks existence of <c>ProjectTeam<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>ProjectTeam<c/> exists, false otherwise.</returns>
    public bool HasProjectTeam() {
      return HasDomChild(NodeType.Element, "", "ProjectTeam");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ProjectTeamType"/> representing <c>ProjectTeam<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>ProjectTeam<c/>.</returns>
    public ProjectTeamType GetProjectTeamAt( int index ) {
      // The returned wrapper edits this project's team element in place.
      return new ProjectTeamType( GetDomChildAt( NodeType.Element, "", "ProjectTeam", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.ProjectTeamType"/> representing <c>ProjectTeam<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>ProjectTeam<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetProjectTeamAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public ProjectTeamType GetProjectTeam() {
      // Check HasProjectTeam first, because a project may have no team.
      return GetProjectTeamAt(0);
    }

    /// <summary>
    /// Removes the <c>ProjectTeam<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveProjectTeamAt( int index ) {
      RemoveDomChildAt(NodeType.Element, "", "ProjectTeam", index);
    }

    /// <summary>
    /// Removes all <c>ProjectTeam<c/> (child XML element).
    /// </summary>
    public void RemoveProjectTeam( ) {
      // Removing the team also drops every TeamMember inside it.
      while (HasProjectTeam())
        RemoveProjectTeamAt(0);
    }

    /// <summary>
    /// Appends <c>ProjectTeam<c/> (child XML element).
    /// </summary>
    public void AddProjectTeam( ProjectTeamType newValue ) {
      // Adding while a team already exists gives two teams, which goes over the maximum of 1.
      AppendDomElement("", "ProjectTeam", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.ProjectTeamType"/> representing <c>ProjectTeam<c/> at index <c>index</c>.
    /// </summary>
    public void InsertProjectTeamAt( ProjectTeamType newValue,  int index ) {
      // Inserts relative to the existing ProjectTeam siblings.
      InsertDomElementAt("", "ProjectTeam", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.ProjectTeamType"/> representing <c>ProjectTeam<c/>.
    /// </summary>
    public void ReplaceProjectTeamAt( ProjectTeamType newValue,  int index ) {
      // Replaces the team at that index along with all its members.
      ReplaceDomElementAt("", "ProjectTeam", index, newValue);
    }
    #endregion // ProjectTeam accessor methods
  }
}
