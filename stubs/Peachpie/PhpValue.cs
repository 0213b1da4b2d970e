// Stands in for Pchp.Core.PhpValue of the Peachpie runtime (package Peachpie.Runtime, not served here):
// one PHP value of any type, with PHP's conversions to bool, int, float and string.
using System;
using System.Globalization;

namespace Pchp.Core
{
    /// <summary>
    /// Peachpie's PhpTypeCode has further members, such as Alias and MutableString, so no value in
    /// this stub is ever a reference or a mutable string.
    /// </summary>
    public enum PhpTypeCode { Null, Boolean, Long, Double, String, PhpArray, Object }

    public readonly struct PhpValue : IEquatable<PhpValue>
    {
        readonly PhpTypeCode _type;
        readonly long _long;
        readonly double _double;
        readonly object _obj;

        PhpValue(PhpTypeCode type, long l, double d, object o) { _type = type; _long = l; _double = d; _obj = o; }

        public static readonly PhpValue Null = default;
        public static readonly PhpValue False = new PhpValue(PhpTypeCode.Boolean, 0, 0, null);
        public static readonly PhpValue True = new PhpValue(PhpTypeCode.Boolean, 1, 0, null);

        public PhpTypeCode TypeCode => _type;
        public bool IsNull => _type == PhpTypeCode.Null;
        public bool IsString => _type == PhpTypeCode.String;
        /// <summary>The CLR object of an object value (also a resource), else null.</summary>
        public object Object => _type == PhpTypeCode.Object ? _obj : null;
        public PhpArray ArrayOrNull() => _type == PhpTypeCode.PhpArray ? (PhpArray)_obj : null;
        internal string StringValue => (string)_obj;
        internal long LongValue => _long;
        internal double DoubleValue => _double;

        public static PhpValue Create(long value) => new PhpValue(PhpTypeCode.Long, value, 0, null);
        public static PhpValue Create(double value) => new PhpValue(PhpTypeCode.Double, 0, value, null);
        public static PhpValue Create(bool value) => value ? True : False;
        public static PhpValue Create(string value) => value == null ? Null : new PhpValue(PhpTypeCode.String, 0, 0, value);
        public static PhpValue Create(PhpArray value) => value == null ? Null : new PhpValue(PhpTypeCode.PhpArray, 0, 0, value);
        public static PhpValue FromClass(object value) => value == null ? Null : new PhpValue(PhpTypeCode.Object, 0, 0, value);

        /// <summary>Wraps a CLR value the way PHP sees it: numbers, strings, bools, arrays, else an object.</summary>
        public static PhpValue FromClr(object value)
        {
            switch (value)
            {
                case null: return Null;
                case PhpValue v: return v;
                case long l: return Create(l);
                case int i: return Create(i);
                case double d: return Create(d);
                case float f: return Create(f);
                case bool b: return Create(b);
                case string s: return Create(s);
                case PhpString ps: return ps;
                case PhpNumber n: return n;
                case PhpArray a: return Create(a);
                default: return FromClass(value);
            }
        }

        /// <summary>The value as the CLR sees it: null, bool, long, double, string, PhpArray or the object.</summary>
        public object ToClr()
        {
            switch (_type)
            {
                case PhpTypeCode.Boolean: return _long != 0;
                case PhpTypeCode.Long: return _long;
                case PhpTypeCode.Double: return _double;
                default: return _obj;
            }
        }

        public bool ToBoolean()
        {
            switch (_type)
            {
                case PhpTypeCode.Boolean:
                case PhpTypeCode.Long: return _long != 0;
                case PhpTypeCode.Double: return _double != 0.0;
                case PhpTypeCode.String: var s = (string)_obj; return s.Length != 0 && s != "0";
                case PhpTypeCode.PhpArray: return ((PhpArray)_obj).Count != 0;
                case PhpTypeCode.Object: return true;
                default: return false;
            }
        }

        public PhpNumber ToNumber()
        {
            switch (_type)
            {
                case PhpTypeCode.Boolean:
                case PhpTypeCode.Long: return PhpNumber.Create(_long);
                case PhpTypeCode.Double: return PhpNumber.Create(_double);
                case PhpTypeCode.String: return Convert.StringToNumber((string)_obj);
                case PhpTypeCode.PhpArray: return PhpNumber.Create(((PhpArray)_obj).Count != 0 ? 1L : 0L);
                case PhpTypeCode.Object: return PhpNumber.Create(1L);
                default: return PhpNumber.Create(0L);
            }
        }

        public long ToLong() => _type == PhpTypeCode.Double ? Convert.DoubleToLong(_double) : ToNumber().ToLong();

        public double ToDouble() => _type == PhpTypeCode.Double ? _double : ToNumber().ToDouble();

        /// <summary>PHP string conversion: null and false give "", true "1", floats their shortest form.</summary>
        public override string ToString()
        {
            switch (_type)
            {
                case PhpTypeCode.Boolean: return _long != 0 ? "1" : "";
                case PhpTypeCode.Long: return _long.ToString(CultureInfo.InvariantCulture);
                case PhpTypeCode.Double: return Convert.DoubleToString(_double);
                case PhpTypeCode.String: return (string)_obj;
                // PHP also raises an "Array to string conversion" warning here, while this stub
                // returns the text silently.
                case PhpTypeCode.PhpArray: return "Array";
                case PhpTypeCode.Object: return _obj.ToString();
                default: return "";
            }
        }

        public string ToString(Context ctx) => ToString();

        public string AsString(Context ctx) => ToString();

        /// <summary>Dereferences the value; plain values stand for themselves.</summary>
        public PhpValue GetValue() => this;

        /// <summary>PHP assignment copies arrays by value.</summary>
        public PhpValue DeepCopy() => _type == PhpTypeCode.PhpArray ? Create(((PhpArray)_obj).DeepCopy()) : this;

        public static implicit operator PhpValue(long value) => Create(value);
        public static implicit operator PhpValue(double value) => Create(value);
        public static implicit operator PhpValue(bool value) => Create(value);
        public static implicit operator PhpValue(string value) => Create(value);
        public static implicit operator PhpValue(PhpArray value) => Create(value);
        public static implicit operator PhpValue(PhpString value) => Create(value.ToString(null));
        public static implicit operator PhpValue(PhpNumber value) => value.IsLong ? Create(value.Long) : Create(value.Double);
        public static implicit operator PhpValue(PhpResource value) => FromClass(value);

        /// <summary>PHP loose equality (==).</summary>
        public static bool operator ==(PhpValue a, PhpValue b) => Comparison.Ceq(a, b);
        public static bool operator !=(PhpValue a, PhpValue b) => !Comparison.Ceq(a, b);
        public static bool operator ==(PhpValue a, string b) => Comparison.Ceq(a, Create(b));
        public static bool operator !=(PhpValue a, string b) => !Comparison.Ceq(a, Create(b));

        /// <summary>Strict identity (===), as a dictionary key needs.</summary>
        public bool Equals(PhpValue other) => _type == other._type && _long == other._long && _double.Equals(other._double) && Equals(_obj, other._obj);
        public override bool Equals(object obj) => obj is PhpValue v && Equals(v);
        public override int GetHashCode() => HashCode.Combine(_type, _long, _double, _obj);
    }
}
