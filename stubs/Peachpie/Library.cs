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

        /// <summary>PHP 8 substr: negative start counts from the end, negative length leaves that many off the end; past the end gives "".</summary>
        public static PhpString substr(PhpString str, long start, long length = long.MaxValue)
        {
            var s = str.ToString();
            long len = s.Length;
            if (start > len) return "";
            if (start < 0) start = Math.Max(0, len + start);
            if (length < 0) length = Math.Max(0, len - start + length);
            length = Math.Min(length, len - start);
            return s.Substring((int)start, (int)length);
        }

        /// <summary>Replaces every search string (or each item of a search array, by the replace item at the same place,
        /// or "") in the subject, or in every item of a subject array.</summary>
        public static PhpValue str_replace(Context ctx, PhpValue search, PhpValue replace, PhpValue subject)
        {
            var subjects = subject.ArrayOrNull();
            if (subjects == null) return ReplaceIn(subject.ToString(ctx), search, replace, ctx);
            var result = new PhpArray(subjects.Count);
            foreach (var entry in subjects)
                result.SetItemValue(entry.Key, entry.Value.IsArray ? entry.Value.DeepCopy() : ReplaceIn(entry.Value.ToString(ctx), search, replace, ctx));
            return result;
        }

        static string ReplaceIn(string subject, PhpValue search, PhpValue replace, Context ctx)
        {
            var searches = search.ArrayOrNull();
            if (searches == null) return ReplaceOne(subject, search.ToString(ctx), replace.ToString(ctx));
            var replaces = replace.ArrayOrNull()?.Select(e => e.Value.ToString(ctx)).ToList();
            int i = 0;
            foreach (var entry in searches)
            {
                var with = replaces == null ? replace.ToString(ctx) : i < replaces.Count ? replaces[i] : "";
                subject = ReplaceOne(subject, entry.Value.ToString(ctx), with);
                i++;
            }
            return subject;
        }

        static string ReplaceOne(string subject, string search, string with) => search.Length == 0 ? subject : subject.Replace(search, with, StringComparison.Ordinal);

        /// <summary>
        /// sprintf: %[argnum$][flags][width][.precision]specifier with the flags - + 0 space 'c and the specifiers
        /// s d u f F e E x X o b c and %%.
        /// </summary>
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
                int argnum = -1, start = i;
                while (i < format.Length && char.IsAsciiDigit(format[i])) i++;
                if (i < format.Length && format[i] == '$' && i > start) { argnum = int.Parse(format.AsSpan(start, i - start), CultureInfo.InvariantCulture) - 1; i++; }
                else i = start;
                bool left = false, plus = false;
                char pad = ' ';
                for (; i < format.Length; i++)
                {
                    if (format[i] == '-') left = true;
                    else if (format[i] == '+') plus = true;
                    else if (format[i] == '0') pad = '0';
                    else if (format[i] == ' ') pad = ' ';
                    else if (format[i] == '\'' && i + 1 < format.Length) pad = format[++i];
                    else break;
                }
                int width = 0, precision = -1;
                while (i < format.Length && char.IsAsciiDigit(format[i])) width = width * 10 + (format[i++] - '0');
                if (i < format.Length && format[i] == '.')
                {
                    precision = 0;
                    while (++i < format.Length && char.IsAsciiDigit(format[i])) precision = precision * 10 + (format[i] - '0');
                }
                if (i >= format.Length) throw new ArgumentException("Missing format specifier at end of string");
                int index = argnum >= 0 ? argnum : next++;
                if (index >= args.Length) throw new ArgumentException($"{index + 1} arguments are required, {args.Length} given");
                var arg = args[index];
                string text;
                switch (format[i])
                {
                    case 's': text = arg.ToString(ctx); if (precision >= 0 && precision < text.Length) text = text.Substring(0, precision); break;
                    case 'd': long d = arg.ToLong(); text = (plus && d >= 0 ? "+" : "") + d.ToString(CultureInfo.InvariantCulture); break;
                    case 'u': text = unchecked((ulong)arg.ToLong()).ToString(CultureInfo.InvariantCulture); break;
                    case 'f': case 'F': double f = arg.ToDouble(); text = (plus && f >= 0 ? "+" : "") + f.ToString("F" + (precision < 0 ? 6 : precision), CultureInfo.InvariantCulture); break;
                    case 'e': case 'E': text = FormatExponent(arg.ToDouble(), precision < 0 ? 6 : precision, format[i], plus); break;
                    case 'x': text = arg.ToLong().ToString("x", CultureInfo.InvariantCulture); break;
                    case 'X': text = arg.ToLong().ToString("X", CultureInfo.InvariantCulture); break;
                    case 'o': text = System.Convert.ToString(arg.ToLong(), 8); break;
                    case 'b': text = System.Convert.ToString(arg.ToLong(), 2); break;
                    case 'c': sb.Append(chr(arg.ToLong())); continue;
                    default: throw new ArgumentException($"Unknown format specifier \"{format[i]}\"");
                }
                if (text.Length < width)
                {
                    if (left) text = text.PadRight(width, pad == '0' ? ' ' : pad);
                    else if (pad == '0' && text.Length > 0 && (text[0] == '-' || text[0] == '+')) text = text[0] + text.Substring(1).PadLeft(width - 1, '0');
                    else text = text.PadLeft(width, pad);
                }
                sb.Append(text);
            }
            return sb.ToString();
        }

        /// <summary>PHP's %e: "1.5e+3" (the exponent without leading zeros).</summary>
        static string FormatExponent(double value, int precision, char e, bool plus)
        {
            var s = value.ToString((e == 'e' ? "e" : "E") + precision, CultureInfo.InvariantCulture);
            int at = s.IndexOf(e);
            int exponent = int.Parse(s.Substring(at + 1), CultureInfo.InvariantCulture);
            return (plus && value >= 0 ? "+" : "") + s.Substring(0, at) + e + (exponent < 0 ? "-" : "+") + Math.Abs(exponent).ToString(CultureInfo.InvariantCulture);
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

        /// <summary>fopen with the modes r, w, a, x, c (each with +; b and t ignored); a relative path is taken in dir,
        /// or in the context's working folder. A failure warns and gives null (PHP's false).</summary>
        public static PhpResource fopen(Context ctx, string dir, string path, string mode)
        {
            var m = (mode ?? "").Replace("b", "").Replace("t", "");
            bool plus = m.Contains('+');
            FileMode fileMode;
            switch (m.TrimEnd('+'))
            {
                case "r": fileMode = FileMode.Open; break;
                case "w": fileMode = FileMode.Create; break;
                case "a": fileMode = FileMode.Append; break;
                case "x": fileMode = FileMode.CreateNew; break;
                case "c": fileMode = FileMode.OpenOrCreate; break;
                default: throw new ArgumentException($"fopen(): Argument #2 ($mode) must be a valid mode, \"{mode}\" given");
            }
            var access = fileMode == FileMode.Open ? (plus ? FileAccess.ReadWrite : FileAccess.Read)
                : fileMode == FileMode.Append ? FileAccess.Write : plus ? FileAccess.ReadWrite : FileAccess.Write;
            try
            {
                var full = Path.Combine(dir ?? ctx.WorkingDirectory, path);
                return new FileHandle(new FileStream(full, fileMode, access, FileShare.ReadWrite, 1));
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
        /// <summary>serialize(): N; b:1; i:5; d:0.5; s:3:"abc"; a:1:{i:0;s:1:"x";} and O:...:{...} with public fields and properties.</summary>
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
                case PhpTypeCode.Boolean: sb.Append("b:").Append(value.ToBoolean() ? '1' : '0').Append(';'); break;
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
                default:
                    var obj = value.Object;
                    var members = obj.GetType().GetFields().Select(f => (f.Name, f.GetValue(obj)))
                        .Concat(obj.GetType().GetProperties().Where(p => p.CanRead && p.GetIndexParameters().Length == 0).Select(p => (p.Name, p.GetValue(obj)))).ToList();
                    sb.Append("O:").Append(ctx.StringEncoding.GetByteCount(obj.GetType().Name)).Append(":\"").Append(obj.GetType().Name).Append("\":").Append(members.Count).Append(":{");
                    foreach (var (name, member) in members)
                    {
                        WriteString(sb, name, ctx);
                        Write(sb, PhpValue.FromClr(member), ctx);
                    }
                    sb.Append('}');
                    break;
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
