/*
 * Builds a font definition for a PDF font include by writing named entries into the caller's
 * locals array, then returns 1. The static constructor builds two shared tables once: a font
 * descriptor and a byte-to-Unicode map. BuildFontDefinition then copies both into locals together
 * with fixed settings and a per-byte width table. Because the entries are written into the array
 * the caller passes in, they reach the includer as variables such as type, name, desc, cw, enc, uv
 * and file. BuildFontDefinitionValue wraps the same call for callers that need the result as a
 * PhpValue.
 */
#pragma warning disable 109

using System;
using Pchp.Core;

namespace j
{
	/// <summary>
	/// The attribute ties this class to the script path "fpdf/font/fre3of9x.php"; the long argument
	/// is passed through as given.
	/// </summary>
	[Script("fpdf/font/fre3of9x.php", 637723138486905792L)]
	public abstract class fre3of9x_php
	{
		/// <summary>
		/// Descriptor table built once by the static constructor; each call to BuildFontDefinition
		/// stores a DeepCopy of it under "desc" rather than this instance.
		/// </summary>
		internal static PhpArray FontDescriptor;
		/// <summary>
		/// Byte-to-Unicode table built once by the static constructor and handed out as a DeepCopy
		/// under "uv", so the includer gets its own array rather than this static one.
		/// </summary>
		internal static PhpArray UnicodeMap;
		/// <summary>
		/// Writes every definition entry straight into the caller-supplied locals array,
		/// overwriting any existing values under the same keys, and returns 1. Nothing is read back
		/// from locals, so the only order that matters is that the width table is complete before
		/// it is stored under "cw".
		/// </summary>
		public static long BuildFontDefinition(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle @static)
		{
			// Registers this script with the context as included before any entries are written.
			ctx.OnInclude<fre3of9x_php>();
			locals.SetItemValue(CommonPhpArrayKeys.type, (PhpValue)("TrueType"));
			locals.SetItemValue(CommonPhpArrayKeys.name, (PhpValue)("New"));
			// "up" and "ut" are both set to 0 here, next to the descriptor copy.
			locals.SetItemValue(new IntStringKey("desc"), (PhpValue)(FontDescriptor.DeepCopy()));
			locals.SetItemValue(new IntStringKey("up"), (PhpValue)(0L));
			locals.SetItemValue(new IntStringKey("ut"), (PhpValue)(0L));
			// This is the same array as locals under another name, not a copy, so writing to it at
			// the "cw" step changes the caller's locals.
			PhpArray definition = locals;
			IntStringKey widthsKey = new IntStringKey("cw");
			// 256 is only a capacity hint, but it matches the entry count: 32 control bytes, 95
			// printable characters from space to "~", and 129 bytes from 127 to 255 give 32 + 95 +
			// 129 = 256 keys. Each byte value appears once.
			PhpArray widths = new PhpArray(256);
			// Bytes 0 to 31 are keyed by their one-character strings from chr, and all get width
			// 383, the same value as MissingWidth in the descriptor.
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(0L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(1L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(2L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(3L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(4L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(5L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(6L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(7L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(8L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(9L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(10L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(11L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(12L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(13L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(14L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(15L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(16L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(17L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(18L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(19L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(20L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(21L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(22L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(23L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(24L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(25L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(26L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(27L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(28L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(29L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(30L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(31L))), (PhpValue)(383L));
			// Widths take only two values, 383 and 766, where 766 is exactly 2 × 383. Among the
			// punctuation from space to "/", only space, "*", "-" and "." get the narrow 383; the
			// rest get 766.
			widths.Add(new IntStringKey(" "), (PhpValue)(383L));
			widths.Add(new IntStringKey("!"), (PhpValue)(766L));
			widths.Add(new IntStringKey("\""), (PhpValue)(766L));
			widths.Add(new IntStringKey("#"), (PhpValue)(766L));
			widths.Add(new IntStringKey("$"), (PhpValue)(766L));
			widths.Add(new IntStringKey("%"), (PhpValue)(766L));
			widths.Add(new IntStringKey("&"), (PhpValue)(766L));
			widths.Add(new IntStringKey("'"), (PhpValue)(766L));
			widths.Add(new IntStringKey("("), (PhpValue)(766L));
			widths.Add(new IntStringKey(")"), (PhpValue)(766L));
			widths.Add(new IntStringKey("*"), (PhpValue)(383L));
			widths.Add(new IntStringKey("+"), (PhpValue)(766L));
			widths.Add(new IntStringKey(","), (PhpValue)(766L));
			widths.Add(new IntStringKey("-"), (PhpValue)(383L));
			widths.Add(new IntStringKey("."), (PhpValue)(383L));
			widths.Add(new IntStringKey("/"), (PhpValue)(766L));
			// The digit keys are integers 0 to 9 rather than the strings "0" to "9". PHP turns a
			// decimal numeric string key into an integer key, so a lookup by the character "0"
			// reaches this slot. All ten digits get 383.
			widths.Add(new IntStringKey(0L), (PhpValue)(383L));
			widths.Add(new IntStringKey(1L), (PhpValue)(383L));
			widths.Add(new IntStringKey(2L), (PhpValue)(383L));
			widths.Add(new IntStringKey(3L), (PhpValue)(383L));
			widths.Add(new IntStringKey(4L), (PhpValue)(383L));
			widths.Add(new IntStringKey(5L), (PhpValue)(383L));
			widths.Add(new IntStringKey(6L), (PhpValue)(383L));
			widths.Add(new IntStringKey(7L), (PhpValue)(383L));
			widths.Add(new IntStringKey(8L), (PhpValue)(383L));
			widths.Add(new IntStringKey(9L), (PhpValue)(383L));
			// ":" through "@" all get the wide 766.
			widths.Add(new IntStringKey(":"), (PhpValue)(766L));
			widths.Add(new IntStringKey(";"), (PhpValue)(766L));
			widths.Add(new IntStringKey("<"), (PhpValue)(766L));
			widths.Add(new IntStringKey("="), (PhpValue)(766L));
			widths.Add(new IntStringKey(">"), (PhpValue)(766L));
			widths.Add(new IntStringKey("?"), (PhpValue)(766L));
			widths.Add(new IntStringKey("@"), (PhpValue)(766L));
			// Uppercase "A" to "Z" all get the narrow 383, unlike the lowercase letters further
			// down.
			widths.Add(new IntStringKey("A"), (PhpValue)(383L));
			widths.Add(new IntStringKey("B"), (PhpValue)(383L));
			widths.Add(new IntStringKey("C"), (PhpValue)(383L));
			widths.Add(new IntStringKey("D"), (PhpValue)(383L));
			widths.Add(new IntStringKey("E"), (PhpValue)(383L));
			widths.Add(new IntStringKey("F"), (PhpValue)(383L));
			widths.Add(new IntStringKey("G"), (PhpValue)(383L));
			widths.Add(new IntStringKey("H"), (PhpValue)(383L));
			widths.Add(new IntStringKey("I"), (PhpValue)(383L));
			widths.Add(new IntStringKey("J"), (PhpValue)(383L));
			widths.Add(new IntStringKey("K"), (PhpValue)(383L));
			widths.Add(new IntStringKey("L"), (PhpValue)(383L));
			widths.Add(new IntStringKey("M"), (PhpValue)(383L));
			widths.Add(new IntStringKey("N"), (PhpValue)(383L));
			widths.Add(new IntStringKey("O"), (PhpValue)(383L));
			widths.Add(new IntStringKey("P"), (PhpValue)(383L));
			widths.Add(new IntStringKey("Q"), (PhpValue)(383L));
			widths.Add(new IntStringKey("R"), (PhpValue)(383L));
			widths.Add(new IntStringKey("S"), (PhpValue)(383L));
			widths.Add(new IntStringKey("T"), (PhpValue)(383L));
			widths.Add(new IntStringKey("U"), (PhpValue)(383L));
			widths.Add(new IntStringKey("V"), (PhpValue)(383L));
			widths.Add(new IntStringKey("W"), (PhpValue)(383L));
			widths.Add(new IntStringKey("X"), (PhpValue)(383L));
			widths.Add(new IntStringKey("Y"), (PhpValue)(383L));
			widths.Add(new IntStringKey("Z"), (PhpValue)(383L));
			// "[" through "`" get 766.
			widths.Add(new IntStringKey("["), (PhpValue)(766L));
			widths.Add(new IntStringKey("\\"), (PhpValue)(766L));
			widths.Add(new IntStringKey("]"), (PhpValue)(766L));
			widths.Add(new IntStringKey("^"), (PhpValue)(766L));
			widths.Add(new IntStringKey("_"), (PhpValue)(766L));
			widths.Add(new IntStringKey("`"), (PhpValue)(766L));
			// The predefined key objects used here and at i, q and x sit in alphabetical order
			// among the plain string keys, so they stand for the letters "a", "b", "c", "i", "q"
			// and "x". All lowercase letters and "{" to "~" get 766.
			widths.Add(CommonPhpArrayKeys.a, (PhpValue)(766L));
			widths.Add(CommonPhpArrayKeys.b, (PhpValue)(766L));
			widths.Add(CommonPhpArrayKeys.c, (PhpValue)(766L));
			widths.Add(new IntStringKey("d"), (PhpValue)(766L));
			widths.Add(new IntStringKey("e"), (PhpValue)(766L));
			widths.Add(new IntStringKey("f"), (PhpValue)(766L));
			widths.Add(new IntStringKey("g"), (PhpValue)(766L));
			widths.Add(new IntStringKey("h"), (PhpValue)(766L));
			widths.Add(CommonPhpArrayKeys.i, (PhpValue)(766L));
			widths.Add(new IntStringKey("j"), (PhpValue)(766L));
			widths.Add(new IntStringKey("k"), (PhpValue)(766L));
			widths.Add(new IntStringKey("l"), (PhpValue)(766L));
			widths.Add(new IntStringKey("m"), (PhpValue)(766L));
			widths.Add(new IntStringKey("n"), (PhpValue)(766L));
			widths.Add(new IntStringKey("o"), (PhpValue)(766L));
			widths.Add(new IntStringKey("p"), (PhpValue)(766L));
			widths.Add(CommonPhpArrayKeys.q, (PhpValue)(766L));
			widths.Add(new IntStringKey("r"), (PhpValue)(766L));
			widths.Add(new IntStringKey("s"), (PhpValue)(766L));
			widths.Add(new IntStringKey("t"), (PhpValue)(766L));
			widths.Add(new IntStringKey("u"), (PhpValue)(766L));
			widths.Add(new IntStringKey("v"), (PhpValue)(766L));
			widths.Add(new IntStringKey("w"), (PhpValue)(766L));
			widths.Add(CommonPhpArrayKeys.x, (PhpValue)(766L));
			widths.Add(new IntStringKey("y"), (PhpValue)(766L));
			widths.Add(new IntStringKey("z"), (PhpValue)(766L));
			widths.Add(new IntStringKey("{"), (PhpValue)(766L));
			widths.Add(new IntStringKey("|"), (PhpValue)(766L));
			widths.Add(new IntStringKey("}"), (PhpValue)(766L));
			widths.Add(new IntStringKey("~"), (PhpValue)(766L));
			// Bytes 127 to 255 are again keyed by chr strings and all get 383. This completes the
			// 256 entries before the table is stored.
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(127L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(128L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(129L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(130L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(131L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(132L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(133L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(134L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(135L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(136L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(137L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(138L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(139L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(140L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(141L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(142L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(143L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(144L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(145L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(146L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(147L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(148L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(149L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(150L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(151L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(152L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(153L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(154L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(155L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(156L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(157L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(158L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(159L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(160L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(161L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(162L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(163L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(164L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(165L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(166L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(167L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(168L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(169L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(170L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(171L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(172L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(173L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(174L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(175L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(176L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(177L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(178L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(179L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(180L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(181L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(182L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(183L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(184L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(185L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(186L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(187L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(188L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(189L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(190L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(191L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(192L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(193L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(194L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(195L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(196L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(197L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(198L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(199L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(200L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(201L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(202L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(203L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(204L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(205L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(206L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(207L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(208L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(209L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(210L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(211L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(212L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(213L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(214L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(215L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(216L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(217L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(218L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(219L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(220L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(221L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(222L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(223L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(224L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(225L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(226L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(227L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(228L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(229L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(230L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(231L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(232L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(233L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(234L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(235L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(236L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(237L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(238L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(239L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(240L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(241L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(242L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(243L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(244L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(245L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(246L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(247L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(248L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(249L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(250L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(251L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(252L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(253L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(254L))), (PhpValue)(383L));
			widths.Add((IntStringKey)(global::Pchp.Library.Strings.chr((long)(255L))), (PhpValue)(383L));
			// Stores the finished width table under "cw" in locals, through the alias.
			definition.SetItemValue(widthsKey, (PhpValue)widths);
			// The encoding name "cp1252" goes under "enc" together with a fresh copy of the static
			// Unicode map under "uv". The map's first range, codes 0 to 127, and its last range,
			// codes 160 to 255, keep the same numbers.
			locals.SetItemValue(new IntStringKey("enc"), (PhpValue)("cp1252"));
			locals.SetItemValue(new IntStringKey("uv"), (PhpValue)(UnicodeMap.DeepCopy()));
			// "file" names the font file for this definition, "originalsize" records 6652, and
			// "subsetted" is set to true.
			locals.SetItemValue(new IntStringKey("file"), (PhpValue)("fre3of9x.z"));
			locals.SetItemValue(new IntStringKey("originalsize"), (PhpValue)(6652L));
			locals.SetItemValue(new IntStringKey("subsetted"), (PhpValue)(true));
			// The script's return value. Callers that include this file receive 1, and the real
			// result is the entries written into locals.
			return (long)(1L);
		}

		/// <summary>
		/// Runs once, before the type's static fields are first used, so both FontDescriptor and
		/// UnicodeMap are filled before any call to BuildFontDefinition copies them.
		/// </summary>
		static fre3of9x_php()
		{
			// Holds exactly the eight entries added below, matching the capacity argument.
			PhpArray descriptor = new PhpArray(8);
			// Ascent and CapHeight are both 752 and Descent is 0. This matches the bounding box
			// string below, whose lower edge is 0 and upper edge is 752.
			descriptor.Add(new IntStringKey("Ascent"), (PhpValue)(752L));
			descriptor.Add(new IntStringKey("Descent"), (PhpValue)(0L));
			descriptor.Add(new IntStringKey("CapHeight"), (PhpValue)(752L));
			descriptor.Add(new IntStringKey("Flags"), (PhpValue)(32L));
			// FontBBox is stored as one bracketed string, not as a nested array, so it is used as
			// text.
			descriptor.Add(new IntStringKey("FontBBox"), (PhpValue)("[0 0 740 752]"));
			descriptor.Add(new IntStringKey("ItalicAngle"), (PhpValue)(0L));
			descriptor.Add(new IntStringKey("StemV"), (PhpValue)(70L));
			// MissingWidth 383 equals the narrow value used for most entries of the width table.
			descriptor.Add(new IntStringKey("MissingWidth"), (PhpValue)(383L));
			FontDescriptor = descriptor;
			// The capacity of 25 equals the number of keys added below. There are 19 single-value
			// entries and 6 two-element entries, each at a distinct key in ascending order from 0
			// to 160.
			PhpArray unicodeMap = new PhpArray(25);
			// Like the other map* locals below, this is the same array as unicodeMap, so adding
			// through it fills the shared map.
			PhpArray mapForControlRange = unicodeMap;
			// Key 0 gets a two-element array instead of a single number. The gaps in the keys that
			// follow fit a reading of such pairs as a first value and a run length, so [0, 128]
			// spans codes 0 to 127 and the next key is 128.
			IntStringKey controlRangeKey = (IntStringKey)(0L);
			PhpArray controlRange = new PhpArray(2);
			controlRange.Add((PhpValue)(0L));
			controlRange.Add((PhpValue)(128L));
			mapForControlRange.Add(controlRangeKey, (PhpValue)controlRange);
			// A plain integer value maps exactly one key to one value, so key 128 maps only to
			// 8364, and 129 has no entry.
			unicodeMap.Add((IntStringKey)(128L), (PhpValue)(8364L));
			unicodeMap.Add((IntStringKey)(130L), (PhpValue)(8218L));
			unicodeMap.Add((IntStringKey)(131L), (PhpValue)(402L));
			unicodeMap.Add((IntStringKey)(132L), (PhpValue)(8222L));
			unicodeMap.Add((IntStringKey)(133L), (PhpValue)(8230L));
			PhpArray mapForDaggers = unicodeMap;
			IntStringKey daggersKey = (IntStringKey)(134L);
			// Pair [8224, 2] at key 134 covers two codes, 134 and 135. The next single entry is at
			// 136, which fits that two-code span.
			PhpArray daggersRange = new PhpArray(2);
			daggersRange.Add((PhpValue)(8224L));
			daggersRange.Add((PhpValue)(2L));
			mapForDaggers.Add(daggersKey, (PhpValue)daggersRange);
			unicodeMap.Add((IntStringKey)(136L), (PhpValue)(710L));
			unicodeMap.Add((IntStringKey)(137L), (PhpValue)(8240L));
			unicodeMap.Add((IntStringKey)(138L), (PhpValue)(352L));
			unicodeMap.Add((IntStringKey)(139L), (PhpValue)(8249L));
			unicodeMap.Add((IntStringKey)(140L), (PhpValue)(338L));
			unicodeMap.Add((IntStringKey)(142L), (PhpValue)(381L));
			// Key 141 is skipped, and 145 starts another two-code pair, [8216, 2], covering 145
			// and 146.
			PhpArray mapForSingleQuotes = unicodeMap;
			IntStringKey singleQuotesKey = (IntStringKey)(145L);
			PhpArray singleQuotesRange = new PhpArray(2);
			singleQuotesRange.Add((PhpValue)(8216L));
			singleQuotesRange.Add((PhpValue)(2L));
			mapForSingleQuotes.Add(singleQuotesKey, (PhpValue)singleQuotesRange);
			PhpArray mapForDoubleQuotes = unicodeMap;
			// [8220, 2] at 147 covers 147 and 148, which is why the next single entry is at 149.
			IntStringKey doubleQuotesKey = (IntStringKey)(147L);
			PhpArray doubleQuotesRange = new PhpArray(2);
			doubleQuotesRange.Add((PhpValue)(8220L));
			doubleQuotesRange.Add((PhpValue)(2L));
			mapForDoubleQuotes.Add(doubleQuotesKey, (PhpValue)doubleQuotesRange);
			unicodeMap.Add((IntStringKey)(149L), (PhpValue)(8226L));
			PhpArray mapForDashes = unicodeMap;
			IntStringKey dashesKey = (IntStringKey)(150L);
			// [8211, 2] at 150 covers 150 and 151. The next key is 152.
			PhpArray dashesRange = new PhpArray(2);
			dashesRange.Add((PhpValue)(8211L));
			dashesRange.Add((PhpValue)(2L));
			mapForDashes.Add(dashesKey, (PhpValue)dashesRange);
			// Key 157 is skipped, so 156 is followed directly by 158.
			unicodeMap.Add((IntStringKey)(152L), (PhpValue)(732L));
			unicodeMap.Add((IntStringKey)(153L), (PhpValue)(8482L));
			unicodeMap.Add((IntStringKey)(154L), (PhpValue)(353L));
			unicodeMap.Add((IntStringKey)(155L), (PhpValue)(8250L));
			unicodeMap.Add((IntStringKey)(156L), (PhpValue)(339L));
			unicodeMap.Add((IntStringKey)(158L), (PhpValue)(382L));
			unicodeMap.Add((IntStringKey)(159L), (PhpValue)(376L));
			PhpArray mapForLatin1 = unicodeMap;
			IntStringKey latin1Key = (IntStringKey)(160L);
			// The final pair [160, 96] at key 160 covers codes 160 up to 160 + 96 − 1 = 255, so
			// the map ends at the last byte value.
			PhpArray latin1Range = new PhpArray(2);
			latin1Range.Add((PhpValue)(160L));
			latin1Range.Add((PhpValue)(96L));
			mapForLatin1.Add(latin1Key, (PhpValue)latin1Range);
			// The map is assigned to the static field only after all 25 entries are added, so
			// readers never see a half-filled map.
			UnicodeMap = unicodeMap;
		}

		/// <summary>
		/// Calls BuildFontDefinition with the same arguments and converts its long result, always
		/// 1, to a PhpValue. The locals side effects are identical.
		/// </summary>
		public static PhpValue BuildFontDefinitionValue(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle @static) => (PhpValue)BuildFontDefinition(ctx, locals, @this, @static);
	}
}
