namespace CaltaDor {
  using System;
  using System.Xml;
  using System.Xml.XPath;

  /// <summary>
  /// Element wrapper class generated for schema element 'tns:ReimbursementType'.
  /// Element wrapper class generated from element 'Reimbursement' in schema file 'CAF.xsd'.
  /// Defines members to access information contained within the element.
  /// <para>XPath of this element: <c>Reimbursement</c>, maps to <see cref="CaltaDor.ReimbursementType"/> class.</para>
  /// </summary>
  public class ReimbursementType: Altova.Node
  {
    #region Construction
    public ReimbursementType()
    {
    }

    /// <summary>
    /// Binds the wrapper to the given document itself.
    /// </summary>
    public ReimbursementType( XmlDocument doc ): base( doc )
    {
    }

    /// <summary>
    /// Shares the node; nothing is copied.
    /// </summary>
    public ReimbursementType( XmlNode node ): base( node )
    {
    }

    public ReimbursementType( Altova.Node node ): base( node )
    {
    }

    #endregion // Construction

    /// <summary>
    /// The ContractID attribute comes first, then each of the four money elements in turn, each
    /// wrapped as MonetaryValueType so that its subtree is adjusted too.
    /// </summary>
    public override void AdjustPrefix() {
      int nCount;

      // ContractID is an attribute, so false is passed below.
      nCount = DomChildCount(NodeType.Attribute, "", "ContractID");
      for (int idx = 0; idx < nCount; idx++)
        InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "ContractID", idx), false);
      // AdvancePayment is a money value; recursing fixes the prefixes inside it.
      nCount = DomChildCount(NodeType.Element, "", "AdvancePayment");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "AdvancePayment", i);
        InternalAdjustPrefix(domNode, true);
        MonetaryValueType tmp = new MonetaryValueType(domNode);
        tmp.AdjustPrefix();
      }
      // Same handling as AdvancePayment, for the previous reimbursement total.
      nCount = DomChildCount(NodeType.Element, "", "PreviousReimbursement");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "PreviousReimbursement", i);
        InternalAdjustPrefix(domNode, true);
        MonetaryValueType tmp = new MonetaryValueType(domNode);
        tmp.AdjustPrefix();
      }
      // Same handling, for the amount claimed this time.
      nCount = DomChildCount(NodeType.Element, "", "ThisReimbursement");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "ThisReimbursement", i);
        InternalAdjustPrefix(domNode, true);
        MonetaryValueType tmp = new MonetaryValueType(domNode);
        tmp.AdjustPrefix();
      }
      // Same handling, for the cumulative total.
      nCount = DomChildCount(NodeType.Element, "", "CumulativeReimbursement");
      for (int i = 0; i < nCount; i++) {
        XmlNode domNode = GetDomChildAt(NodeType.Element, "", "CumulativeReimbursement", i);
        InternalAdjustPrefix(domNode, true);
        MonetaryValueType tmp = new MonetaryValueType(domNode);
        tmp.AdjustPrefix();
      }
    }


    #region ContractID accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>ContractID<c/> (XML attribute).
    /// </summary>
    /// <returns>Minimum occurrence of <c>ContractID<c/> (XML attribute).</returns>
    public int GetContractIDMinCount() {
      // ContractID is required; a reimbursement without it does not meet the schema, even though
      // nothing here blocks removing it.
      return 1;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>ContractID<c/> (XML attribute).
    /// </summary>
    /// <returns>Maximum occurrence of <c>ContractID<c/> (XML attribute).</returns>
    public int GetContractIDMaxCount() {
      // Exactly one ContractID, since the minimum and maximum are both 1.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>ContractID<c/> (XML attribute).
    /// </summary>
    /// <returns>Actual occurrence of <c>ContractID<c/> (XML attribute).</returns>
    public int GetContractIDCount() {
      // For a document that meets the schema this returns 1.
      return DomChildCount(NodeType.Attribute, "", "ContractID");
    }

    /// <summary>
    /// Checks existence of <c>ContractID<c/> (XML attribute).
    /// </summary>
    /// <returns>True if <c>ContractID<c/> exists, false otherwise.</returns>
    public bool HasContractID() {
      // This can still be false for a document built or edited without ContractID.
      return HasDomChild(NodeType.Attribute, "", "ContractID");
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaString"/>, representing the value of the <c>ContractID</c> attribute.
    /// <para>Documentation: The uniqueID that THIS CONTRACTOR has been assigned</para>
    /// </summary>
    /// <returns>An object representing the <c>ContractID</c> attribute.</returns>
    public Altova.Types.SchemaString GetContractIDAt(			int index			) {
      // Returns the raw attribute text as a SchemaString.
      return new Altova.Types.SchemaString(GetDomNodeValue(GetDomChildAt(
      	NodeType.Attribute, "", "ContractID", index)));
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaString"/>, representing the value of <c>ContractID</c> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing the <c>ContractID</c> attribute.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetContractIDAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public Altova.Types.SchemaString GetContractID(			) {
      // Equivalent to GetContractIDAt(0).
      return GetContractIDAt(0);
    }

    /// <summary>
    /// Removes the <c>ContractID<c/> (XML attribute) at index <c>index</c>.
    /// </summary>
    public void RemoveContractIDAt(int index) {
      // Removing a required attribute leaves the element outside the schema.
      RemoveDomChildAt(NodeType.Attribute, "", "ContractID", index);
    }

    /// <summary>
    /// Removes all <c>ContractID<c/> (XML attribute).
    /// </summary>
    public void RemoveContractID( ) {
      // Removes every ContractID by deleting index 0 until none is left.
      while (HasContractID())
        RemoveContractIDAt(0);
    }


    /// <summary>
    /// Appends <c>ContractID<c/> (XML attribute).
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void AddContractID(Altova.Types.SchemaString newValue) {
      // Adding a second ContractID goes over the maximum of 1; use ReplaceContractIDAt to change
      // the value instead.
      AppendDomChild(NodeType.Attribute, "", "ContractID", newValue.ToString());
    }
    /// <summary>
    /// Inserts an object <c>ContractID<c/> at index <c>index</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void InsertContractIDAt(Altova.Types.SchemaString newValue, int index) {
      // Any index past 0 goes beyond the single allowed occurrence.
      InsertDomChildAt(NodeType.Attribute, "", "ContractID", index, newValue.ToString());
    }
    /// <summary>
    /// Replace at index <c>index</c> by an object <c>ContractID>c</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaString.</param>
    public void ReplaceContractIDAt(Altova.Types.SchemaString newValue, int index) {
      // Changes the value while keeping the one required attribute in place.
      ReplaceDomChildAt(NodeType.Attribute, "", "ContractID", index, newValue.ToString());
    }
    #endregion // ContractID accessor methods

    #region AdvancePayment accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>AdvancePayment<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>AdvancePayment<c/> (child XML element).</returns>
    public int GetAdvancePaymentMinCount() {
      // AdvancePayment is required.
      return 1;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>AdvancePayment<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>AdvancePayment<c/> (child XML element).</returns>
    public int GetAdvancePaymentMaxCount() {
      // Exactly one AdvancePayment is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>AdvancePayment<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>AdvancePayment<c/> (child XML element).</returns>
    public int GetAdvancePaymentCount() {
      // For a document that meets the schema this returns 1.
      return DomChildCount(NodeType.Element, "", "AdvancePayment");
    }

    /// <summary>
    /// Checks existence of <c>AdvancePayment<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>AdvancePayment<c/> exists, false otherwise.</returns>
    public bool HasAdvancePayment() {
      // Can be false while a document is still being built.
      return HasDomChild(NodeType.Element, "", "AdvancePayment");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>AdvancePayment<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>AdvancePayment<c/>.</returns>
    public MonetaryValueType GetAdvancePaymentAt( int index ) {
      // Returns a MonetaryValueType wrapper over the element in place.
      return new MonetaryValueType( GetDomChildAt( NodeType.Element, "", "AdvancePayment", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>AdvancePayment<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>AdvancePayment<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetAdvancePaymentAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public MonetaryValueType GetAdvancePayment() {
      // The only AdvancePayment, since exactly one is allowed.
      return GetAdvancePaymentAt(0);
    }

    /// <summary>
    /// Removes the <c>AdvancePayment<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveAdvancePaymentAt( int index ) {
      // Removing the required element leaves the element outside the schema.
      RemoveDomChildAt(NodeType.Element, "", "AdvancePayment", index);
    }

    /// <summary>
    /// Removes all <c>AdvancePayment<c/> (child XML element).
    /// </summary>
    public void RemoveAdvancePayment( ) {
      // Removes every AdvancePayment by deleting index 0 until none is left.
      while (HasAdvancePayment())
        RemoveAdvancePaymentAt(0);
    }

    /// <summary>
    /// Appends <c>AdvancePayment<c/> (child XML element).
    /// </summary>
    public void AddAdvancePayment( MonetaryValueType newValue ) {
      // Appending when one already exists goes over the maximum of 1.
      AppendDomElement("", "AdvancePayment", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>AdvancePayment<c/> at index <c>index</c>.
    /// </summary>
    public void InsertAdvancePaymentAt( MonetaryValueType newValue,  int index ) {
      // Inserts among the AdvancePayment siblings only.
      InsertDomElementAt("", "AdvancePayment", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>AdvancePayment<c/>.
    /// </summary>
    public void ReplaceAdvancePaymentAt( MonetaryValueType newValue,  int index ) {
      // Replacing is the way to change the amount while keeping exactly one element.
      ReplaceDomElementAt("", "AdvancePayment", index, newValue);
    }
    #endregion // AdvancePayment accessor methods

    #region PreviousReimbursement accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>PreviousReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>PreviousReimbursement<c/> (child XML element).</returns>
    public int GetPreviousReimbursementMinCount() {
      // PreviousReimbursement is required.
      return 1;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>PreviousReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>PreviousReimbursement<c/> (child XML element).</returns>
    public int GetPreviousReimbursementMaxCount() {
      // Exactly one PreviousReimbursement is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>PreviousReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>PreviousReimbursement<c/> (child XML element).</returns>
    public int GetPreviousReimbursementCount() {
      // For a document that meets the schema this returns 1.
      return DomChildCount(NodeType.Element, "", "PreviousReimbursement");
    }

    /// <summary>
    /// Checks existence of <c>PreviousReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>PreviousReimbursement<c/> exists, false otherwise.</returns>
    public bool HasPreviousReimbursement() {
      // Can be false while a document is still being built.
      return HasDomChild(NodeType.Element, "", "PreviousReimbursement");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>PreviousReimbursement<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>PreviousReimbursement<c/>.</returns>
    public MonetaryValueType GetPreviousReimbursementAt( int index ) {
      // The wrapper edits the element in place.
      return new MonetaryValueType( GetDomChildAt( NodeType.Element, "", "PreviousReimbursement", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>PreviousReimbursement<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>PreviousReimbursement<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetPreviousReimbursementAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public MonetaryValueType GetPreviousReimbursement() {
      // Equivalent to GetPreviousReimbursementAt(0).
      return GetPreviousReimbursementAt(0);
    }

    /// <summary>
    /// Removes the <c>PreviousReimbursement<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemovePreviousReimbursementAt( int index ) {
      // Removing the required element leaves the element outside the schema.
      RemoveDomChildAt(NodeType.Element, "", "PreviousReimbursement", index);
    }

    /// <summary>
    /// Removes all <c>PreviousReimbursement<c/> (child XML element).
    /// </summary>
    public void RemovePreviousReimbursement( ) {
      // Removes every PreviousReimbursement by deleting index 0 until none is left.
      while (HasPreviousReimbursement())
        RemovePreviousReimbursementAt(0);
    }

    /// <summary>
    /// Appends <c>PreviousReimbursement<c/> (child XML element).
    /// </summary>
    public void AddPreviousReimbursement( MonetaryValueType newValue ) {
      // Appending when one already exists goes over the maximum of 1.
      AppendDomElement("", "PreviousReimbursement", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>PreviousReimbursement<c/> at index <c>index</c>.
    /// </summary>
    public void InsertPreviousReimbursementAt( MonetaryValueType newValue,  int index ) {
      // Inserts among the PreviousReimbursement siblings only.
      InsertDomElementAt("", "PreviousReimbursement", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>PreviousReimbursement<c/>.
    /// </summary>
    public void ReplacePreviousReimbursementAt( MonetaryValueType newValue,  int index ) {
      // Keeps the count at one while changing the value.
      ReplaceDomElementAt("", "PreviousReimbursement", index, newValue);
    }
    #endregion // PreviousReimbursement accessor methods

    #region ThisReimbursement accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>ThisReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>ThisReimbursement<c/> (child XML element).</returns>
    public int GetThisReimbursementMinCount() {
      // ThisReimbursement is required.
      return 1;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>ThisReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>ThisReimbursement<c/> (child XML element).</returns>
    public int GetThisReimbursementMaxCount() {
      // Exactly one ThisReimbursement is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>ThisReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>ThisReimbursement<c/> (child XML element).</returns>
    public int GetThisReimbursementCount() {
      // For a document that meets the schema this returns 1.
      return DomChildCount(NodeType.Element, "", "ThisReimbursement");
    }

    /// <summary>
    /// Checks existence of <c>ThisReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>ThisReimbursement<c/> exists, false otherwise.</returns>
    public bool HasThisReimbursement() {
      // Can be false while a document is still being built.
      return HasDomChild(NodeType.Element, "", "ThisReimbursement");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>ThisReimbursement<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>ThisReimbursement<c/>.</returns>
    public MonetaryValueType GetThisReimbursementAt( int index ) {
      // The wrapper edits the element in place.
      return new MonetaryValueType( GetDomChildAt( NodeType.Element, "", "ThisReimbursement", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>ThisReimbursement<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>ThisReimbursement<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetThisReimbursementAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public MonetaryValueType GetThisReimbursement() {
      // Equivalent to GetThisReimbursementAt(0).
      return GetThisReimbursementAt(0);
    }

    /// <summary>
    /// Removes the <c>ThisReimbursement<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveThisReimbursementAt( int index ) {
      // Removing the required element leaves the element outside the schema.
      RemoveDomChildAt(NodeType.Element, "", "ThisReimbursement", index);
    }

    /// <summary>
    /// Removes all <c>ThisReimbursement<c/> (child XML element).
    /// </summary>
    public void RemoveThisReimbursement( ) {
      // Removes every ThisReimbursement by deleting index 0 until none is left.
      while (HasThisReimbursement())
        RemoveThisReimbursementAt(0);
    }

    /// <summary>
    /// Appends <c>ThisReimbursement<c/> (child XML element).
    /// </summary>
    public void AddThisReimbursement( MonetaryValueType newValue ) {
      // Appending when one already exists goes over the maximum of 1.
      AppendDomElement("", "ThisReimbursement", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>ThisReimbursement<c/> at index <c>index</c>.
    /// </summary>
    public void InsertThisReimbursementAt( MonetaryValueType newValue,  int index ) {
      // Inserts among the ThisReimbursement siblings only.
      InsertDomElementAt("", "ThisReimbursement", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>ThisReimbursement<c/>.
    /// </summary>
    public void ReplaceThisReimbursementAt( MonetaryValueType newValue,  int index ) {
      // Keeps the count at one while changing the value.
      ReplaceDomElementAt("", "ThisReimbursement", index, newValue);
    }
    #endregion // ThisReimbursement accessor methods

    #region CumulativeReimbursement accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>CumulativeReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Minimum occurrence of <c>CumulativeReimbursement<c/> (child XML element).</returns>
    public int GetCumulativeReimbursementMinCount() {
      // CumulativeReimbursement is required.
      return 1;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>CumulativeReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Maximum occurrence of <c>CumulativeReimbursement<c/> (child XML element).</returns>
    public int GetCumulativeReimbursementMaxCount() {
      // Exactly one CumulativeReimbursement is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>CumulativeReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>Actual occurrence of <c>CumulativeReimbursement<c/> (child XML element).</returns>
    public int GetCumulativeReimbursementCount() {
      // For a document that meets the schema this returns 1.
      return DomChildCount(NodeType.Element, "", "CumulativeReimbursement");
    }

    /// <summary>
    /// Checks existence of <c>CumulativeReimbursement<c/> (child XML element).
    /// </summary>
    /// <returns>True if <c>CumulativeReimbursement<c/> exists, false otherwise.</returns>
    public bool HasCumulativeReimbursement() {
      // Can be false while a document is still being built.
      return HasDomChild(NodeType.Element, "", "CumulativeReimbursement");
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>CumulativeReimbursement<c/> at index <c>index</c>.
    /// </summary>
    /// <returns>An object representing <c>CumulativeReimbursement<c/>.</returns>
    public MonetaryValueType GetCumulativeReimbursementAt( int index ) {
      // The wrapper edits the element in place.
      return new MonetaryValueType( GetDomChildAt( NodeType.Element, "", "CumulativeReimbursement", index ) );
    }

    /// <summary>
    /// Gets the object <see cref="CaltaDor.MonetaryValueType"/> representing <c>CumulativeReimbursement<c/> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing <c>CumulativeReimbursement<c/>.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetCumulativeReimbursementAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public MonetaryValueType GetCumulativeReimbursement() {
      // Equivalent to GetCumulativeReimbursementAt(0).
      return GetCumulativeReimbursementAt(0);
    }

    /// <summary>
    /// Removes the <c>CumulativeReimbursement<c/> (child XML element) at index <c>index</c>.
    /// </summary>
    public void RemoveCumulativeReimbursementAt( int index ) {
      // Removing the required element leaves the element outside the schema.
      RemoveDomChildAt(NodeType.Element, "", "CumulativeReimbursement", index);
    }

    /// <summary>
    /// Removes all <c>CumulativeReimbursement<c/> (child XML element).
    /// </summary>
    public void RemoveCumulativeReimbursement( ) {
      // Removes every CumulativeReimbursement by deleting index 0 until none is left.
      while (HasCumulativeReimbursement())
        RemoveCumulativeReimbursementAt(0);
    }

    /// <summary>
    /// Appends <c>CumulativeReimbursement<c/> (child XML element).
    /// </summary>
    public void AddCumulativeReimbursement( MonetaryValueType newValue ) {
      // Nothing here computes or checks this value against the other totals; it is stored exactly
      // as given.
      AppendDomElement("", "CumulativeReimbursement", newValue);
    }

    /// <summary>
    /// Inserts an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>CumulativeReimbursement<c/> at index <c>index</c>.
    /// </summary>
    public void InsertCumulativeReimbursementAt( MonetaryValueType newValue,  int index ) {
      // Inserts among the CumulativeReimbursement siblings only.
      InsertDomElementAt("", "CumulativeReimbursement", index, newValue);
    }

    /// <summary>
    /// Replace at index <c>index</c> by an object <see cref="CaltaDor.MonetaryValueType"/> representing <c>CumulativeReimbursement<c/>.
    /// </summary>
    public void ReplaceCumulativeReimbursementAt( MonetaryValueType newValue,  int index ) {
      // Keeps the count at one while changing the value.
      ReplaceDomElementAt("", "CumulativeReimbursement", index, newValue);
    }
    #endregion // CumulativeReimbursement accessor methods
  }
}
