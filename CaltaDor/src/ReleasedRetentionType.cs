namespace CaltaDor {
  using System;
  using System.Xml;
  using System.Xml.XPath;

  /// <summary>
  /// Element wrapper class generated for schema element 'tns:ReleasedRetentionType'.
  /// Element wrapper class generated from element 'ReleasedRetention' in schema file 'CAF.xsd'.
  /// Defines members to access information contained within the element.
  /// <para>XPath of this element: <c>ReleasedRetention</c>, maps to <see cref="CaltaDor.ReleasedRetentionType"/> class.</para>
  /// </summary>
  public class ReleasedRetentionType: Altova.Node
  {
    #region Construction
    public ReleasedRetentionType()
    {
    }

    /// <summary>
    /// Binds the wrapper to the given document itself.
    /// </summary>
    public ReleasedRetentionType( XmlDocument doc ): base( doc )
    {
    }

    /// <summary>
    /// Shares the node; nothing is copied.
    /// </summary>
    public ReleasedRetentionType( XmlNode node ): base( node )
    {
    }

    public ReleasedRetentionType( Altova.Node node ): base( node )
    {
    }

    #endregion // Construction

    /// <summary>
    /// This type has only attributes and no child elements, so there is nothing to recurse into and
    /// every call passes false.
    /// </summary>
    public override void AdjustPrefix() {
      int nCount;

      nCount = DomChildCount(NodeType.Attribute, "", "Amount");
      for (int idx = 0; idx < nCount; idx++)
        InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Amount", idx), false);
      nCount = DomChildCount(NodeType.Attribute, "", "Currency");
      for (int idx = 0; idx < nCount; idx++)
        InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "Currency", idx), false);
      nCount = DomChildCount(NodeType.Attribute, "", "IsIncluded");
      for (int idx = 0; idx < nCount; idx++)
        InternalAdjustPrefix(GetDomChildAt(NodeType.Attribute, "", "IsIncluded", idx), false);
    }


    #region Amount accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>Amount<c/> (XML attribute).
    /// </summary>
    /// <returns>Minimum occurrence of <c>Amount<c/> (XML attribute).</returns>
    public int GetAmountMinCount() {
      // Amount is optional.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>Amount<c/> (XML attribute).
    /// </summary>
    /// <returns>Maximum occurrence of <c>Amount<c/> (XML attribute).</returns>
    public int GetAmountMaxCount() {
      // At most one Amount is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>Amount<c/> (XML attribute).
    /// </summary>
    /// <returns>Actual occurrence of <c>Amount<c/> (XML attribute).</returns>
    public int GetAmountCount() {
      // Returns 0 or 1 for a document that meets the schema.
      return DomChildCount(NodeType.Attribute, "", "Amount");
    }

    /// <summary>
    /// Checks existence of <c>Amount<c/> (XML attribute).
    /// </summary>
    /// <returns>True if <c>Amount<c/> exists, false otherwise.</returns>
    public bool HasAmount() {
      // Check this before GetAmount, because there may be no Amount attribute.
      return HasDomChild(NodeType.Attribute, "", "Amount");
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaDecimal"/>, representing the value of the <c>Amount</c> attribute.
    /// <para>Documentation: amount</para>
    /// </summary>
    /// <returns>An object representing the <c>Amount</c> attribute.</returns>
    public Altova.Types.SchemaDecimal GetAmountAt(			int index			) {
      // The attribute text is turned into a SchemaDecimal, so the text must be decimal; how bad
      // text is handled is up to SchemaDecimal.
      return new Altova.Types.SchemaDecimal(GetDomNodeValue(GetDomChildAt(
      	NodeType.Attribute, "", "Amount", index)));
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaDecimal"/>, representing the value of <c>Amount</c> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing the <c>Amount</c> attribute.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetAmountAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public Altova.Types.SchemaDecimal GetAmount(			) {
      // Equivalent to GetAmountAt(0).
      return GetAmountAt(0);
    }

    /// <summary>
    /// Removes the <c>Amount<c/> (XML attribute) at index <c>index</c>.
    /// </summary>
    public void RemoveAmountAt(int index) {
      RemoveDomChildAt(NodeType.Attribute, "", "Amount", index);
    }

    /// <summary>
    /// Removes all <c>Amount<c/> (XML attribute).
    /// </summary>
    public void RemoveAmount( ) {
      // Removes every Amount by deleting index 0 until none is left.
      while (HasAmount())
        RemoveAmountAt(0);
    }


    /// <summary>
    /// Appends <c>Amount<c/> (XML attribute).
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaDecimal.</param>
    public void AddAmount(Altova.Types.SchemaDecimal newValue) {
      // The decimal is written as the text of its ToString form.
      AppendDomChild(NodeType.Attribute, "", "Amount", newValue.ToString());
    }
    /// <summary>
    /// Inserts an object <c>Amount<c/> at index <c>index</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaDecimal.</param>
    public void InsertAmountAt(Altova.Types.SchemaDecimal newValue, int index) {
      // Writes the decimal as text at the given index.
      InsertDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
    }
    /// <summary>
    /// Replace at index <c>index</c> by an object <c>Amount>c</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaDecimal.</param>
    public void ReplaceAmountAt(Altova.Types.SchemaDecimal newValue, int index) {
      // Overwrites the amount text in place.
      ReplaceDomChildAt(NodeType.Attribute, "", "Amount", index, newValue.ToString());
    }
    #endregion // Amount accessor methods

    #region Currency accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>Currency<c/> (XML attribute).
    /// </summary>
    /// <returns>Minimum occurrence of <c>Currency<c/> (XML attribute).</returns>
    public int GetCurrencyMinCount() {
      // Currency is optional.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>Currency<c/> (XML attribute).
    /// </summary>
    /// <returns>Maximum occurrence of <c>Currency<c/> (XML attribute).</returns>
    public int GetCurrencyMaxCount() {
      // At most one Currency is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>Currency<c/> (XML attribute).
    /// </summary>
    /// <returns>Actual occurrence of <c>Currency<c/> (XML attribute).</returns>
    public int GetCurrencyCount() {
      // Returns 0 or 1 for a document that meets the schema.
      return DomChildCount(NodeType.Attribute, "", "Currency");
    }

    /// <summary>
    /// Checks existence of <c>Currency<c/> (XML attribute).
    /// </summary>
    /// <returns>True if <c>Currency<c/> exists, false otherwise.</returns>
    public bool HasCurrency() {
      // Check this before GetCurrency.
      return HasDomChild(NodeType.Attribute, "", "Currency");
    }

    /// <summary>
    /// Gets an object of type <see cref="CaltaDor.CurrencyEnum"/>, representing the value of the <c>Currency</c> attribute.
    /// <para>Documentation: currenct (located in types.xsd)</para>
    /// </summary>
    /// <returns>An object representing the <c>Currency</c> attribute.</returns>
    public CurrencyEnum GetCurrencyAt(			int index			) {
      // The attribute text is passed to CurrencyEnum as read, with no check here.
      return new CurrencyEnum(GetDomNodeValue(GetDomChildAt(
      	NodeType.Attribute, "", "Currency", index)));
    }

    /// <summary>
    /// Gets an object of type <see cref="CaltaDor.CurrencyEnum"/>, representing the value of <c>Currency</c> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing the <c>Currency</c> attribute.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetCurrencyAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public CurrencyEnum GetCurrency(			) {
      // Equivalent to GetCurrencyAt(0).
      return GetCurrencyAt(0);
    }

    /// <summary>
    /// Removes the <c>Currency<c/> (XML attribute) at index <c>index</c>.
    /// </summary>
    public void RemoveCurrencyAt(int index) {
      RemoveDomChildAt(NodeType.Attribute, "", "Currency", index);
    }

    /// <summary>
    /// Removes all <c>Currency<c/> (XML attribute).
    /// </summary>
    public void RemoveCurrency( ) {
      // Removes every Currency by deleting index 0 until none is left.
      while (HasCurrency())
        RemoveCurrencyAt(0);
    }


    /// <summary>
    /// Appends <c>Currency<c/> (XML attribute).
    /// </summary>
    /// <param name="newValue">A value of type CurrencyEnum.</param>
    public void AddCurrency(CurrencyEnum newValue) {
      // The currency is stored as the text of its ToString form.
      AppendDomChild(NodeType.Attribute, "", "Currency", newValue.ToString());
    }
    /// <summary>
    /// Inserts an object <c>Currency<c/> at index <c>index</c>.
    /// </summary>
    /// <param name="newValue">A value of type CurrencyEnum.</param>
    public void InsertCurrencyAt(CurrencyEnum newValue, int index) {
      // Writes the enum text at the given index.
      InsertDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
    }
    /// <summary>
    /// Replace at index <c>index</c> by an object <c>Currency>c</c>.
    /// </summary>
    /// <param name="newValue">A value of type CurrencyEnum.</param>
    public void ReplaceCurrencyAt(CurrencyEnum newValue, int index) {
      // Overwrites the currency text in place.
      ReplaceDomChildAt(NodeType.Attribute, "", "Currency", index, newValue.ToString());
    }
    #endregion // Currency accessor methods

    #region IsIncluded accessor methods
    /// <summary>
    /// Gets minimum occurrence of <c>IsIncluded<c/> (XML attribute).
    /// </summary>
    /// <returns>Minimum occurrence of <c>IsIncluded<c/> (XML attribute).</returns>
    public int GetIsIncludedMinCount() {
      // IsIncluded is optional, so callers must decide what an absent value means.
      return 0;
    }

    /// <summary>
    /// Gets maximum occurrence of <c>IsIncluded<c/> (XML attribute).
    /// </summary>
    /// <returns>Maximum occurrence of <c>IsIncluded<c/> (XML attribute).</returns>
    public int GetIsIncludedMaxCount() {
      // At most one IsIncluded is allowed.
      return 1;
    }

    /// <summary>
    /// Gets actual occurrence of <c>IsIncluded<c/> (XML attribute).
    /// </summary>
    /// <returns>Actual occurrence of <c>IsIncluded<c/> (XML attribute).</returns>
    public int GetIsIncludedCount() {
      // Returns 0 or 1 for a document that meets the schema.
      return DomChildCount(NodeType.Attribute, "", "IsIncluded");
    }

    /// <summary>
    /// Checks existence of <c>IsIncluded<c/> (XML attribute).
    /// </summary>
    /// <returns>True if <c>IsIncluded<c/> exists, false otherwise.</returns>
    public bool HasIsIncluded() {
      // Tells an absent flag apart from an explicit value.
      return HasDomChild(NodeType.Attribute, "", "IsIncluded");
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaBoolean"/>, representing the value of the <c>IsIncluded</c> attribute.
    /// <para>Documentation: set to true if this retention is included in the reimbursement payment</para>
    /// </summary>
    /// <returns>An object representing the <c>IsIncluded</c> attribute.</returns>
    public Altova.Types.SchemaBoolean GetIsIncludedAt(			int index			) {
      // The attribute text is parsed as SchemaBoolean, so it needs text that type accepts.
      return new Altova.Types.SchemaBoolean(GetDomNodeValue(GetDomChildAt(
      	NodeType.Attribute, "", "IsIncluded", index)));
    }

    /// <summary>
    /// Gets an object of type <see cref="Altova.Types.SchemaBoolean"/>, representing the value of <c>IsIncluded</c> at index <c>0</c>.
    /// </summary>
    /// <returns>An object representing the <c>IsIncluded</c> attribute.</returns>
    /// <remarks>
    /// This method is equivalent to the method <c>GetIsIncludedAt</c> with an argument <c>index</c>,
    /// where <c>index</c> equals to <c>0</c>.
    /// </remarks>
    public Altova.Types.SchemaBoolean GetIsIncluded(			) {
      // Equivalent to GetIsIncludedAt(0).
      return GetIsIncludedAt(0);
    }

    /// <summary>
    /// Removes the <c>IsIncluded<c/> (XML attribute) at index <c>index</c>.
    /// </summary>
    public void RemoveIsIncludedAt(int index) {
      RemoveDomChildAt(NodeType.Attribute, "", "IsIncluded", index);
    }

    /// <summary>
    /// Removes all <c>IsIncluded<c/> (XML attribute).
    /// </summary>
    public void RemoveIsIncluded( ) {
      // Removes every IsIncluded by deleting index 0 until none is left.
      while (HasIsIncluded())
        RemoveIsIncludedAt(0);
    }


    /// <summary>
    /// Appends <c>IsIncluded<c/> (XML attribute).
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaBoolean.</param>
    public void AddIsIncluded(Altova.Types.SchemaBoolean newValue) {
      // Stored as the text of the boolean's ToString form.
      AppendDomChild(NodeType.Attribute, "", "IsIncluded", newValue.ToString());
    }
    /// <summary>
    /// Inserts an object <c>IsIncluded<c/> at index <c>index</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaBoolean.</param>
    public void InsertIsIncludedAt(Altova.Types.SchemaBoolean newValue, int index) {
      // Writes the boolean text at the given index.
      InsertDomChildAt(NodeType.Attribute, "", "IsIncluded", index, newValue.ToString());
    }
    /// <summary>
    /// Replace at index <c>index</c> by an object <c>IsIncluded>c</c>.
    /// </summary>
    /// <param name="newValue">A value of type Altova.Types.SchemaBoolean.</param>
    public void ReplaceIsIncludedAt(Altova.Types.SchemaBoolean newValue, int index) {
      // Overwrites the flag text in place.
      ReplaceDomChildAt(NodeType.Attribute, "", "IsIncluded", index, newValue.ToString());
    }
    #endregion // IsIncluded accessor methods
  }
}
