// Stands in for Pchp.Core.PhpNumber of the Peachpie runtime (package Peachpie.Runtime, not served here):
// the result of PHP arithmetic, an int or a float, with numeric strings read as numbers ("11" + 2 is 13).
using System;

namespace Pchp.Core
{
    public readonly struct PhpNumber
    {
        readonly bool _isLong;
        readonly long _long;
        readonly double _double;

        PhpNumber(bool isLong, long l, double d) { _isLong = isLong; _long = l; _double = d; }

        public static PhpNumber Create(long value) => new PhpNumber(true, value, 0);
        public static PhpNumber Create(double value) => new PhpNumber(false, 0, value);

        public bool IsLong => _isLong;
        public long Long => _long;
        public double Double => _double;
        public long ToLong() => _isLong ? _long : Convert.DoubleToLong(_double);
        public double ToDouble() => _isLong ? _long : _double;

        /// <summary>PHP number text, e.g. "2" or "1.5".</summary>
        public override string ToString() => _isLong ? _long.ToString(System.Globalization.CultureInfo.InvariantCulture) : Convert.DoubleToString(_double);

        public static explicit operator double(PhpNumber n) => n.ToDouble();

        static PhpNumber Add(PhpNumber a, PhpNumber b)
        {
            if (a._isLong && b._isLong)
            {
                long r = unchecked(a._long + b._long);
                // An int that overflows becomes a float, as in PHP.
                if (((a._long ^ r) & (b._long ^ r)) < 0) return Create((double)a._long + b._long);
                return Create(r);
            }
            return Create(a.ToDouble() + b.ToDouble());
        }

        static PhpNumber Sub(PhpNumber a, PhpNumber b)
        {
            if (a._isLong && b._isLong)
            {
                long r = unchecked(a._long - b._long);
                if (((a._long ^ b._long) & (a._long ^ r)) < 0) return Create((double)a._long - b._long);
                return Create(r);
            }
            return Create(a.ToDouble() - b.ToDouble());
        }

        static PhpNumber Mul(PhpNumber a, PhpNumber b)
        {
            if (a._isLong && b._isLong)
            {
                long r;
                try { r = checked(a._long * b._long); }
                catch (OverflowException) { return Create((double)a._long * b._long); }
                return Create(r);
            }
            return Create(a.ToDouble() * b.ToDouble());
        }

        public static PhpNumber Add(PhpValue a, long b) => Add(a.ToNumber(), Create(b));
        public static PhpNumber Add(long a, PhpValue b) => Add(Create(a), b.ToNumber());
        public static PhpNumber Add(PhpNumber a, long b) => Add(a, Create(b));
        /// <summary>
        /// Arrays reach ToNumber here and count as 0 or 1, while PHP joins two arrays with + and
        /// throws a TypeError when an array is added to a number.
        /// </summary>
        public static PhpNumber Add(PhpValue a, PhpValue b) => Add(a.ToNumber(), b.ToNumber());

        public static PhpNumber Sub(PhpValue a, long b) => Sub(a.ToNumber(), Create(b));
        public static PhpNumber Sub(PhpNumber a, long b) => Sub(a, Create(b));
        public static PhpNumber Sub(PhpValue a, PhpValue b) => Sub(a.ToNumber(), b.ToNumber());
        public static double Sub(PhpNumber a, double b) => a.ToDouble() - b;
        public static double Sub(PhpValue a, double b) => a.ToDouble() - b;

        public static PhpNumber Multiply(PhpValue a, long b) => Mul(a.ToNumber(), Create(b));
        public static double Multiply(PhpValue a, double b) => a.ToDouble() * b;

        /// <summary>PHP division: an int when it divides evenly, else a float; by zero is an error.</summary>
        public static PhpNumber operator /(PhpNumber a, PhpValue b)
        {
            var d = b.ToNumber();
            if (d.ToDouble() == 0.0) throw new DivideByZeroException("Division by zero");
            if (a._isLong && d._isLong && (d._long != -1 || a._long != long.MinValue) && a._long % d._long == 0) return Create(a._long / d._long);
            return Create(a.ToDouble() / d.ToDouble());
        }
    }
}
