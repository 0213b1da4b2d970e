// Stands in for the PHP functions of the Peachpie class library (package Peachpie.Library, not served here) that
// the compiled scripts call: chr, trim, substr, str_contains, str_replace, sprintf, number_format, floor, round,
// fopen/fwrite/fclose, serialize, count, intval, PHP_EOL and php_sapi_name.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Pchp.Core;

namespace Pchp.Library
{
    public static class Strings
    {
        /// <summary>The one-byte string of code b mod 256.</summary>
        public static string chr(long b) => ((char)unchecked((byte)b)).ToString();

        /// <summary>trim() with its default characters: space, \t, \n, \r, \0 and \x0B.</summary>
        public static string trim(string str) => (str ?? "").Trim(' ', '\t', '\n', '\r', '\0', '\x0B');

        public static bool str_contains(string haystack, string needle) => (haystack ?? "").Contains(needle ?? "", StringComparison.Ordinal);

        /// <summary>PHP 8 substr for the scripts' start and length, never negative: past the end gives "".</summary>
        public static PhpString substr(PhpString str, long start, long length)
        {
            var s = str.ToString();
            long len = s.Length;
            if (start > len) return "";
            length = Math.Min(length, len - start);
            return s.Substring((int)start, (int)length);
        }

        /// <summary>Replaces every search string in the subject (the scripts pass plain strings, not arrays).</summary>
        public static PhpValue str_replace(Context ctx, PhpValue search, PhpValue replace, PhpValue subject)
        {
            string text = subject.ToString(ctx), find = search.ToString(ctx);
            return find.Length == 0 ? text : text.Replace(find, replace.ToString(ctx), StringComparison.Ordinal);
        }

        /// <summary>sprintf with the one conversion the scripts use, %s (each argument as a string in turn), and %%.</summary>
        public static string sprintf(Context ctx, string format, params PhpValue[] args)
        {
            var sb = new StringBuilder();
            int next = 0;
            for (int i = 0; i < format.Length; i++)
            {
                char c = format[i];
                if (c != '%') { sb.Append(c); continue; }
                if (++i >= format.Length) throw new ArgumentException("Missing format specifier at end of string");
                if (format[i] == '%') { sb.Append('%'); continue; }
                if (format[i] != 's') throw new NotSupportedException($"sprintf(): only %s is taken here, \"{format[i]}\" given");
                if (next >= args.Length) throw new ArgumentException($"{next + 1} arguments are required, {args.Length} given");
                sb.Append(args[next++].ToString(ctx));
            }
            return sb.ToString();
        }

        /// <summary>number_format: rounded half away from zero to decimals places, thousands grouped by thousandsSep.</summary>
        public static string number_format(double number, int decimals, string decPoint, string thousandsSep)
        {
            decimals = Math.Max(0, decimals);
            var digits = PhpMath.RoundToText(number, decimals);
            bool negative = digits.StartsWith('-');
            if (negative) digits = digits.Substring(1);
            int dot = digits.IndexOf('.');
            var whole = dot < 0 ? digits : digits.Substring(0, dot);
            var sb = new StringBuilder();
            for (int i = 0; i < whole.Length; i++)
            {
                if (i > 0 && (whole.Length - i) % 3 == 0) sb.Append(thousandsSep);
                sb.Append(whole[i]);
            }
            if (decimals > 0) sb.Append(decPoint).Append(digits, dot + 1, decimals);
            // -0.00 prints as 0.00 (PHP 8).
            return negative && digits.Any(ch => ch >= '1' && ch <= '9') ? "-" + sb : sb.ToString();
        }
    }

    public static class PhpMath
    {
        public enum RoundMode { HalfUp = 1 }

        public static double floor(double value) => Math.Floor(value);

        /// <summary>round(): half away from zero, as PHP does after taking the value to 15 significant digits (so 1.005 gives 1.01).</summary>
        public static double round(double value, long precision, RoundMode mode) =>
            double.Parse(RoundToText(value, (int)Math.Clamp(precision, -308, 308)), CultureInfo.InvariantCulture);

        /// <summary>value rounded half away from zero to decimals places, as digits with a '.' (no exponent).</summary>
        internal static string RoundToText(double value, int decimals)
        {
            if (double.IsNaN(value) || double.IsInfinity(value)) return value.ToString(CultureInfo.InvariantCulture);
            if (Math.Abs(value) < 7.9e27 && decimals >= 0 && decimals <= 20)
                return Math.Round((decimal)value, decimals, MidpointRounding.AwayFromZero).ToString("F" + decimals, CultureInfo.InvariantCulture);
            double factor = Math.Pow(10, decimals);
            var rounded = Math.Round(value * factor, MidpointRounding.AwayFromZero) / factor;
            return rounded.ToString("F" + Math.Max(0, decimals), CultureInfo.InvariantCulture);
        }
    }

    public static class PhpPath
    {
        /// <summary>An open file.</summary>
        sealed class FileHandle : PhpResource
        {
            public FileHandle(FileStream stream) { Stream = stream; }

            public FileStream Stream { get; }

            protected override void FreeManaged() => Stream.Dispose();
        }

        /// <summary>fopen in mode "w", the one the scripts use (the file made empty, or new); a relative path is taken in
        /// dir, or in the context's working folder. A failure warns and gives null (PHP's false).</summary>
        public static PhpResource fopen(Context ctx, string dir, string path, string mode)
        {
            if (mode != "w") throw new NotSupportedException($"fopen(): only mode \"w\" is taken here, \"{mode}\" given");
            try
            {
                var full = Path.Combine(dir ?? ctx.WorkingDirectory, path);
                return new FileHandle(new FileStream(full, FileMode.Create, FileAccess.Write, FileShare.ReadWrite, 1));
            }
            catch (Exception e) when (e is IOException || e is UnauthorizedAccessException)
            {
                Console.Error.WriteLine($"Warning: fopen({path}): Failed to open stream: {e.Message}");
                return null;
            }
        }

        /// <summary>Writes the string's bytes (at most length of them when length is not negative); gives the count, or false.</summary>
        public static PhpValue fwrite(Context ctx, PhpResource handle, PhpString data, long length = -1)
        {
            if (!(handle is FileHandle file) || !file.IsValid) return PhpValue.False;
            var bytes = ctx.StringEncoding.GetBytes(data.ToString());
            int count = length >= 0 && length < bytes.Length ? (int)length : bytes.Length;
            file.Stream.Write(bytes, 0, count);
            return PhpValue.Create((long)count);
        }

        public static bool fclose(PhpResource handle)
        {
            if (!(handle is FileHandle file) || !file.IsValid) return false;
            file.Dispose();
            return true;
        }
    }

    public static class PhpSerialization
    {
        /// <summary>serialize() of what the scripts log, arrays of database rows: N; i:5; d:0.5; s:3:"abc"; a:1:{i:0;s:1:"x";}.</summary>
        public static PhpString serialize(Context ctx, RuntimeTypeHandle caller, PhpValue value)
        {
            var sb = new StringBuilder();
            Write(sb, value, ctx);
            return sb.ToString();
        }

        static void Write(StringBuilder sb, PhpValue value, Context ctx)
        {
            switch (value.TypeCode)
            {
                case PhpTypeCode.Null: sb.Append("N;"); break;
                case PhpTypeCode.Long: sb.Append("i:").Append(value.ToString()).Append(';'); break;
                case PhpTypeCode.Double: sb.Append("d:").Append(Core.Convert.FormatDouble(value.ToDouble(), 0)).Append(';'); break;
                case PhpTypeCode.String: WriteString(sb, value.ToString(), ctx); break;
                case PhpTypeCode.PhpArray:
                    var array = value.ArrayOrNull();
                    sb.Append("a:").Append(array.Count).Append(":{");
                    foreach (var entry in array)
                    {
                        Write(sb, entry.Key.ToPhpValue(), ctx);
                        Write(sb, entry.Value, ctx);
                    }
                    sb.Append('}');
                    break;
                default: throw new NotSupportedException($"serialize(): a {value.TypeCode} is not taken here");
            }
        }

        static void WriteString(StringBuilder sb, string s, Context ctx) =>
            sb.Append("s:").Append(ctx.StringEncoding.GetByteCount(s)).Append(":\"").Append(s).Append("\";");
    }

    public static class Variables
    {
        /// <summary>count(): the items of an array, 0 for null, 1 for anything else.</summary>
        public static long count(PhpValue value) => value.ArrayOrNull()?.Count ?? (value.IsNull ? 0 : 1);

        public static long intval(PhpValue value) => value.ToLong();
    }

    public static class Environment
    {
        public const string PHP_EOL = "\n";
    }
}

namespace Pchp.Library.Standard
{
    public static class Miscellaneous
    {
        public static string php_sapi_name(Context ctx) => ctx.ServerApi;
    }
}
