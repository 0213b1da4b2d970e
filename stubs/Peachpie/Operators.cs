// Stands in for Pchp.Core.Operators, Comparison, StrictComparison, Convert and IndirectLocal of the Peachpie
// runtime (package Peachpie.Runtime, not served here): array item access, foreach, echo, PHP 8 loose comparison
// and the string/number conversions.
using System;
using System.Collections.Generic;
using System.Globalization;

namespace Pchp.Core
{
    /// <summary>A local variable passed by name, read when the call runs.</summary>
    public readonly struct IndirectLocal
    {
        readonly PhpArray _locals;
        readonly string _name;

        public IndirectLocal(PhpArray locals, string name) { _locals = locals; _name = name; }

        public PhpValue Value => _locals[_name];
    }

    public static class Operators
    {
        /// <summary>$value[index]: an array item, or one character of a string; anything missing is null.</summary>
        public static PhpValue GetItemValue(PhpValue value, PhpValue index, bool quiet = false)
        {
            var array = value.ArrayOrNull();
            if (array != null) return array[Convert.ToIntStringKey(index)];
            if (value.IsString)
            {
                var s = value.StringValue;
                long i = index.ToLong();
                if (i < 0) i += s.Length;
                return i >= 0 && i < s.Length ? PhpValue.Create(s[(int)i].ToString()) : PhpValue.Create("");
            }
            return PhpValue.Null;
        }

        /// <summary>isset($value[index]): the item exists and is not null.</summary>
        public static bool offsetExists(PhpValue value, PhpValue index)
        {
            var array = value.ArrayOrNull();
            if (array != null) return array.TryGetValue(Convert.ToIntStringKey(index), out var item) && !item.IsNull;
            if (value.IsString)
            {
                long i = index.ToLong();
                if (i < 0) i += value.StringValue.Length;
                return i >= 0 && i < value.StringValue.Length;
            }
            return false;
        }

        /// <summary>foreach over a copy of the array's entries; anything else loops zero times.</summary>
        public static IPhpEnumerator GetForeachEnumerator(PhpValue value, bool aliasedValues, RuntimeTypeHandle caller) =>
            new ArrayEnumerator(value.ArrayOrNull());

        public static void Echo(string value, Context ctx) => ctx.Echo(value);

        sealed class ArrayEnumerator : IPhpEnumerator
        {
            readonly List<KeyValuePair<IntStringKey, PhpValue>> _entries;
            int _position = -1;

            public ArrayEnumerator(PhpArray array) { _entries = array == null ? new List<KeyValuePair<IntStringKey, PhpValue>>() : new List<KeyValuePair<IntStringKey, PhpValue>>(array); }

            public PhpValue CurrentValue => _entries[_position].Value;
            public object Current => CurrentValue;
            public bool MoveNext() => ++_position < _entries.Count;
            public void Reset() => _position = -1;
            public void Dispose() { }
        }
    }

    /// <summary>PHP 8 loose comparison (==, &lt;, &gt;).</summary>
    public static class Comparison
    {
        public static bool Ceq(PhpValue a, PhpValue b) => Compare(a, b) == 0;

        public static bool Ceq(string a, string b) => Compare(a, b) == 0;

        public static int Compare(PhpValue a, long b) => Compare(a, PhpValue.Create(b));

        /// <summary>Two strings compare as numbers when both are numeric ("10" &gt; "9"), else byte by byte.</summary>
        public static int Compare(string a, string b)
        {
            if (Convert.IsNumericString(a, out var x) && Convert.IsNumericString(b, out var y)) return CompareNumbers(x, y);
            return Math.Sign(string.CompareOrdinal(a, b));
        }

        public static int Compare(PhpValue a, PhpValue b)
        {
            var ta = a.TypeCode;
            var tb = b.TypeCode;
            // null against a string is "" against it; null or a bool against anything else compares as bools.
            if (ta == PhpTypeCode.Null && tb == PhpTypeCode.String) return Compare("", b.StringValue);
            if (tb == PhpTypeCode.Null && ta == PhpTypeCode.String) return Compare(a.StringValue, "");
            if (ta == PhpTypeCode.Null || ta == PhpTypeCode.Boolean || tb == PhpTypeCode.Null || tb == PhpTypeCode.Boolean)
                return a.ToBoolean().CompareTo(b.ToBoolean());
            if (ta == PhpTypeCode.PhpArray && tb == PhpTypeCode.PhpArray) return CompareArrays(a.ArrayOrNull(), b.ArrayOrNull());
            // An array is greater than any scalar, and an object greater than anything but an array.
            if (ta == PhpTypeCode.PhpArray) return 1;
            if (tb == PhpTypeCode.PhpArray) return -1;
            if (ta == PhpTypeCode.Object || tb == PhpTypeCode.Object)
            {
                if (ta == tb) return ReferenceEquals(a.Object, b.Object) ? 0 : 1;
                return ta == PhpTypeCode.Object ? 1 : -1;
            }
            if (ta == PhpTypeCode.String && tb == PhpTypeCode.String) return Compare(a.StringValue, b.StringValue);
            // A number against a string: numerically if the string is numeric, else the number's text against the string.
            if (ta == PhpTypeCode.String) return Convert.IsNumericString(a.StringValue, out var na) ? CompareNumbers(na, b.ToNumber()) : Math.Sign(string.CompareOrdinal(a.StringValue, b.ToString()));
            if (tb == PhpTypeCode.String) return Convert.IsNumericString(b.StringValue, out var nb) ? CompareNumbers(a.ToNumber(), nb) : Math.Sign(string.CompareOrdinal(a.ToString(), b.StringValue));
            return CompareNumbers(a.ToNumber(), b.ToNumber());
        }

        static int CompareNumbers(PhpNumber x, PhpNumber y) =>
            x.IsLong && y.IsLong ? x.Long.CompareTo(y.Long) : x.ToDouble().CompareTo(y.ToDouble());

        /// <summary>The shorter array is smaller; else item by item, and a key missing from b makes them uncomparable (1).</summary>
        static int CompareArrays(PhpArray a, PhpArray b)
        {
            if (a.Count != b.Count) return a.Count.CompareTo(b.Count);
            foreach (var entry in a)
            {
                if (!b.TryGetValue(entry.Key, out var other)) return 1;
                int c = Compare(entry.Value, other);
                if (c != 0) return c;
            }
            return 0;
        }
    }

    public static class StrictComparison
    {
        /// <summary>$value === null.</summary>
        public static bool CeqNull(PhpValue value) => value.IsNull;
    }

    public static class Convert
    {
        public static PhpString ToPhpString(PhpValue value, Context ctx) => new PhpString(value.ToString(ctx));

        /// <summary>The object (or resource) a value holds, else null.</summary>
        public static object AsObject(PhpValue value) => value.Object;

        /// <summary>An array key from a value: ints stay, numeric-int strings become ints, floats and bools are cut to ints, null is "".</summary>
        public static IntStringKey ToIntStringKey(PhpValue value)
        {
            switch (value.TypeCode)
            {
                case PhpTypeCode.Long: return new IntStringKey(value.LongValue);
                case PhpTypeCode.String: return new IntStringKey(value.StringValue);
                case PhpTypeCode.Double: return new IntStringKey(DoubleToLong(value.DoubleValue));
                case PhpTypeCode.Boolean: return new IntStringKey(value.ToLong());
                case PhpTypeCode.Null: return new IntStringKey("");
                default: throw new ArgumentException("Illegal offset type");
            }
        }

        /// <summary>A whole numeric string (PHP 8): surrounding whitespace, a sign, digits, a fraction and an exponent.</summary>
        public static bool IsNumericString(string s, out PhpNumber number)
        {
            int end = ScanNumber(s, out number);
            while (end < s.Length && IsWhite(s[end])) end++;
            return end > 0 && end == s.Length;
        }

        /// <summary>The number a string starts with ("12abc" is 12, "1,234" is 1, "abc" is 0), as PHP arithmetic reads it.</summary>
        public static PhpNumber StringToNumber(string s)
        {
            ScanNumber(s, out var number);
            return number;
        }

        /// <summary>Reads the leading number of s; returns where it ends, or 0 when s does not start with one.</summary>
        static int ScanNumber(string s, out PhpNumber number)
        {
            number = PhpNumber.Create(0L);
            int i = 0;
            while (i < s.Length && IsWhite(s[i])) i++;
            int start = i;
            if (i < s.Length && (s[i] == '+' || s[i] == '-')) i++;
            int digits = 0;
            while (i < s.Length && char.IsAsciiDigit(s[i])) { i++; digits++; }
            bool isDouble = false;
            if (i < s.Length && s[i] == '.')
            {
                int j = i + 1, fraction = 0;
                while (j < s.Length && char.IsAsciiDigit(s[j])) { j++; fraction++; }
                if (digits + fraction > 0) { i = j; digits += fraction; isDouble = true; }
            }
            if (digits == 0) return 0;
            if (i < s.Length && (s[i] == 'e' || s[i] == 'E'))
            {
                int j = i + 1;
                if (j < s.Length && (s[j] == '+' || s[j] == '-')) j++;
                if (j < s.Length && char.IsAsciiDigit(s[j]))
                {
                    while (j < s.Length && char.IsAsciiDigit(s[j])) j++;
                    i = j;
                    isDouble = true;
                }
            }
            var text = s.Substring(start, i - start);
            if (!isDouble && long.TryParse(text, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, out long l)) number = PhpNumber.Create(l);
            else number = PhpNumber.Create(double.Parse(text, NumberStyles.Float, CultureInfo.InvariantCulture));
            return i;
        }

        static bool IsWhite(char c) => c == ' ' || c == '\t' || c == '\n' || c == '\r' || c == '\v' || c == '\f';

        /// <summary>A float cut to an int; out of range or NaN gives 0 (PHP 8 on 64-bit).</summary>
        public static long DoubleToLong(double d) =>
            double.IsNaN(d) || d >= 9.2233720368547758E+18 || d < -9.2233720368547758E+18 ? 0 : (long)d;

        /// <summary>PHP float to string (echo, concatenation): 14 significant digits, "1.5", "100", "0.3" for 0.1+0.2,
        /// "1.0E+15", "1.0E-5".</summary>
        public static string DoubleToString(double d) => FormatDouble(d, 14);

        /// <summary>
        /// PHP's zend_gcvt: the value to precision significant digits (0: the shortest that reads back the same, as
        /// serialize writes), in exponent form when the exponent is below -4 or the digits before the point would
        /// pass precision (17 for the shortest form).
        /// </summary>
        public static string FormatDouble(double d, int precision)
        {
            if (double.IsNaN(d)) return "NAN";
            if (double.IsInfinity(d)) return d > 0 ? "INF" : "-INF";
            if (d == 0) return double.IsNegative(d) ? "-0" : "0";
            // The digits and where the decimal point goes, from "1.2345000000000E+014", "333.33" or "1E-05".
            var text = Math.Abs(d).ToString(precision > 0 ? "E" + (precision - 1) : "R", CultureInfo.InvariantCulture);
            if (precision <= 0) precision = 17;
            int e = text.IndexOf('E'), exponent = e < 0 ? 0 : int.Parse(text.Substring(e + 1), CultureInfo.InvariantCulture);
            var mantissa = e < 0 ? text : text.Substring(0, e);
            int dot = mantissa.IndexOf('.');
            int decpt = (dot < 0 ? mantissa.Length : dot) + exponent;
            var digits = mantissa.Replace(".", "");
            int zeros = digits.Length - digits.TrimStart('0').Length;
            digits = digits.Substring(zeros).TrimEnd('0');
            decpt -= zeros;
            string result;
            if (decpt < -3 || decpt > precision)
                result = digits[0] + "." + (digits.Length > 1 ? digits.Substring(1) : "0") + "E" + (decpt - 1 < 0 ? "-" : "+") + Math.Abs(decpt - 1).ToString(CultureInfo.InvariantCulture);
            else if (decpt <= 0) result = "0." + new string('0', -decpt) + digits;
            else if (decpt >= digits.Length) result = digits + new string('0', decpt - digits.Length);
            else result = digits.Substring(0, decpt) + "." + digits.Substring(decpt);
            return d < 0 ? "-" + result : result;
        }
    }
}
