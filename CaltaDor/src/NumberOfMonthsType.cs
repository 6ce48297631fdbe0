namespace CaltaDor
{
	using Altova.Types;
	
	///<summary>The number of months which the period is split into.</summary>
	public class NumberOfMonthsType : SchemaLong
	{
		#region Constructors
		/// <summary>
		/// Parsing of newValue happens in SchemaLong; Validate has an empty body, so no range such
		/// as a positive month count is enforced.
		/// </summary>
		public NumberOfMonthsType(string newValue) : base(newValue) { Validate(); }
		#endregion // Constructors

		#region Validation
		// Use Validate() to test whether the instance data fulfills all facet restrictions.
		public void Validate()
		{
		}
		#endregion // Validation
	};
}
