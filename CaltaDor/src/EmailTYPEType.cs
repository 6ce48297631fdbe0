/*
 * Holds an email type value as a SchemaString, calling Validate on construction.
 */
using System;
using Altova.Xml;
using Altova.Types;

namespace CaltaDor
{
	public class EmailTYPEType : SchemaString
	{
		public EmailTYPEType(String newValue) : base(newValue)
		{
			Validate();	
		}

		public void Validate() 
		{
		}
	}
}
