// Stand-in for the Altova XML binding runtime's simple types (Altova.Types), which can't be had
// here: values parsed leniently from XML text (bad text never throws; it is kept and written back
// as it came), written in XML lexical form, and compared.
using System;
using System.Globalization;
using System.Xml;

namespace Altova.Types
{
	/// <summary>Common part: the raw text, whether it parsed, and comparison.</summary>
	public abstract class SchemaType : IComparable
	{
		protected string raw;
		protected bool isNull = true; // no text, or text that did not parse

		protected abstract string Lexical();

		public override string ToString()
		{
			return isNull ? (raw ?? "") : Lexical();
		}

		protected abstract int CompareValue(SchemaType other);

		/// <summary>
		/// Compares values of the same type. Where either side has no value (empty or unparsed
		/// text) there is nothing to order, so 0 comes back and a range check lets it stand.
		/// </summary>
		public int CompareTo(object obj)
		{
			SchemaType other = obj as SchemaType;
			if (other == null) return 1;
			if (isNull || other.isNull) return 0;
			return CompareValue(other);
		}

		protected static string Trim(string s) { return s == null ? null : s.Trim(); }
	}

	public class SchemaString : SchemaType
	{
		public string Value;

		public SchemaString(string newValue)
		{
			Value = newValue ?? "";
			raw = Value;
			isNull = newValue == null;
		}

		protected override string Lexical() { return Value; }
		public override string ToString() { return Value ?? ""; }

		protected override int CompareValue(SchemaType other)
		{
			return string.CompareOrdinal(Value, ((SchemaString)other).Value);
		}
	}

	public class SchemaBoolean : SchemaType
	{
		public bool Value;

		public SchemaBoolean(bool newValue) { Value = newValue; isNull = false; }

		public SchemaBoolean(string newValue)
		{
			raw = newValue;
			string s = Trim(newValue);
			if (s == null) return;
			if (s == "1" || string.Equals(s, "true", StringComparison.OrdinalIgnoreCase)) { Value = true; isNull = false; }
			else if (s == "0" || string.Equals(s, "false", StringComparison.OrdinalIgnoreCase)) { Value = false; isNull = false; }
		}

		protected override string Lexical() { return Value ? "true" : "false"; }

		protected override int CompareValue(SchemaType other)
		{
			return Value.CompareTo(((SchemaBoolean)other).Value);
		}
	}

	public class SchemaDecimal : SchemaType
	{
		public decimal Value;

		public SchemaDecimal(decimal newValue) { Value = newValue; isNull = false; }

		public SchemaDecimal(string newValue)
		{
			raw = newValue;
			string s = Trim(newValue);
			if (string.IsNullOrEmpty(s)) return;
			isNull = !(decimal.TryParse(s, NumberStyles.Number, CultureInfo.InvariantCulture, out Value)
				|| decimal.TryParse(s, NumberStyles.Number | NumberStyles.AllowExponent, CultureInfo.CurrentCulture, out Value));
		}

		protected override string Lexical() { return Value.ToString(CultureInfo.InvariantCulture); }

		protected override int CompareValue(SchemaType other)
		{
			return Value.CompareTo(((SchemaDecimal)other).Value);
		}
	}

	public class SchemaLong : SchemaType
	{
		public long Value;

		public SchemaLong(long newValue) { Value = newValue; isNull = false; }

		public SchemaLong(string newValue)
		{
			raw = newValue;
			string s = Trim(newValue);
			if (string.IsNullOrEmpty(s)) return;
			isNull = !long.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, out Value);
		}

		protected override string Lexical() { return Value.ToString(CultureInfo.InvariantCulture); }

		protected override int CompareValue(SchemaType other)
		{
			return Value.CompareTo(((SchemaLong)other).Value);
		}
	}

	public class SchemaInt : SchemaType
	{
		public int Value;

		public SchemaInt(int newValue) { Value = newValue; isNull = false; }

		public SchemaInt(string newValue)
		{
			raw = newValue;
			string s = Trim(newValue);
			if (string.IsNullOrEmpty(s)) return;
			isNull = !int.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, out Value);
		}

		protected override string Lexical() { return Value.ToString(CultureInfo.InvariantCulture); }

		protected override int CompareValue(SchemaType other)
		{
			return Value.CompareTo(((SchemaInt)other).Value);
		}
	}

	/// <summary>
	/// xs:dateTime; text in XML form is read first, then the machine's own date/time forms (a bare
	/// time of day gets today's date). Written back as yyyy-MM-ddTHH:mm:ss.
	/// </summary>
	public class SchemaDateTime : SchemaType
	{
		public DateTime Value;

		public SchemaDateTime(string newValue)
		{
			raw = newValue;
			string s = Trim(newValue);
			if (string.IsNullOrEmpty(s)) return;
			try
			{
				Value = XmlConvert.ToDateTime(s, XmlDateTimeSerializationMode.RoundtripKind);
				isNull = false;
			}
			catch (FormatException)
			{
				isNull = !DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out Value);
			}
		}

		protected override string Lexical()
		{
			return Value.ToString(Value.Millisecond == 0 ? "yyyy-MM-ddTHH:mm:ss" : "yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture)
				+ (Value.Kind == DateTimeKind.Utc ? "Z" : "");
		}

		protected override int CompareValue(SchemaType other)
		{
			return Value.CompareTo(((SchemaDateTime)other).Value);
		}
	}
}
