/*
 * Supplies a font's metric data to a PHP script that includes it, by writing a fixed set of
 * variables into the caller's local-variable array. LoadFontInfo does the work of the include. It
 * registers the inclusion with the Context, then stores the font type and name, a copy of the
 * static descriptor, two integer metrics, a freshly built 256-entry width table keyed by
 * single-byte character, an encoding name, a copy of the static code map and some file details,
 * and returns 1. The static constructor builds the descriptor and the code map once into static
 * fields that every call reads but never writes. LoadFontInfoValue runs the same call and returns
 * its result as a PhpValue.
 */
using Pchp.Core;

namespace e
{
    /// <summary>
    /// Ties this class to the script path "fpdf/font/ARIALN.php"; the second argument is a fixed
    /// long passed through as is.
    /// </summary>
    [Script("fpdf/font/ARIALN.php", unchecked(637723200413779825L))]
    public abstract class ARIALN_php
    {
        /// <summary>
        /// Eight-entry template filled once by the static constructor; LoadFontInfo hands out a
        /// DeepCopy of it under "desc" instead of the field itself, so the caller's variable does
        /// not refer to this shared array.
        /// </summary>
        internal static PhpArray FontDescriptor;

        /// <summary>
        /// Byte-code map built once by the static constructor. Each entry is either a single value
        /// for one code or a two-element list. In each list the second element equals the gap to
        /// the next key: key 134 holds 2 and the next key is 136, and 160 holds 96 with 160 + 96 =
        /// 256. Callers get a DeepCopy under "uv".
        /// </summary>
        internal static PhpArray UnicodeMap;

        public static long LoadFontInfo(Context ctx, PhpArray locals, object @this, System.RuntimeTypeHandle self)
        {
            // Registers the inclusion with ctx first, before any variable is written into locals.
            ctx.OnInclude<ARIALN_php>();
            // Plain string values. Writing them again on a later include simply overwrites the
            // earlier variables with the same content.
            locals.SetItemValue(CommonPhpArrayKeys.type, (PhpValue)"TrueType");
            locals.SetItemValue(CommonPhpArrayKeys.name, (PhpValue)"ArialNarrow");
            // Copied on every call, so each include gets its own descriptor array built from the
            // static template.
            locals.SetItemValue(new IntStringKey("desc"), (PhpValue)FontDescriptor.DeepCopy());
            // Stored as a negative long; "up" and "ut" are fixed integers that nothing in this
            // code scales or checks.
            locals.SetItemValue(new IntStringKey("up"), (PhpValue)(-106L));
            locals.SetItemValue(new IntStringKey("ut"), (PhpValue)73L);
            // target and widthsKey hold the destination while the table is built; locals gets no
            // "cw" entry until the finished table is stored after the last width is added.
            var target = locals;
            var widthsKey = new IntStringKey("cw");
            // The capacity of 256 matches the exact entry count: 32 control codes via chr, 95
            // printable characters from space to tilde, then 129 codes from 127 to 255 via chr,
            // and 32 + 95 + 129 = 256. The table is built fresh on each call, so unlike desc and
            // uv it needs no copy.
            var widths = new PhpArray(256);
            // chr(n) returns a one-character string for byte n, which is then cast to a key. For
            // example chr(9) gives a key that is the tab character itself, not the integer 9. The
            // value 228 used for codes 0 to 31 equals MissingWidth in the descriptor.
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(0), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(1), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(2), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(3), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(4), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(5), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(6), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(7), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(8), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(9), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(10), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(11), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(12), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(13), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(14), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(15), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(16), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(17), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(18), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(19), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(20), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(21), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(22), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(23), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(24), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(25), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(26), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(27), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(28), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(29), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(30), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(31), (PhpValue)228L);
            // From here the printable characters are written as literal one-character strings in
            // code order. Combined with the chr runs before and after, the table iterates in byte
            // order from 0 to 255.
            widths.Add(new IntStringKey(" "), (PhpValue)228L);
            widths.Add(new IntStringKey("!"), (PhpValue)228L);
            // The escaped double quote, and the escaped single quote further down, are each a
            // single-character key, the same as any other printable character.
            widths.Add(new IntStringKey("\""), (PhpValue)291L);
            widths.Add(new IntStringKey("#"), (PhpValue)456L);
            widths.Add(new IntStringKey("$"), (PhpValue)456L);
            widths.Add(new IntStringKey("%"), (PhpValue)729L);
            widths.Add(new IntStringKey("&"), (PhpValue)547L);
            widths.Add(new IntStringKey("\'"), (PhpValue)157L);
            widths.Add(new IntStringKey("("), (PhpValue)273L);
            widths.Add(new IntStringKey(")"), (PhpValue)273L);
            widths.Add(new IntStringKey("*"), (PhpValue)319L);
            widths.Add(new IntStringKey("+"), (PhpValue)479L);
            widths.Add(new IntStringKey(","), (PhpValue)228L);
            widths.Add(new IntStringKey("-"), (PhpValue)273L);
            widths.Add(new IntStringKey("."), (PhpValue)228L);
            widths.Add(new IntStringKey("/"), (PhpValue)228L);
            // The digits use integer keys 0 to 9 because a PHP array turns a decimal string key
            // such as "5" into the integer 5. A lookup with the digit character therefore lands on
            // these entries, and a string key "5" added beside the integer 5 would collide with
            // it.
            widths.Add(new IntStringKey(0L), (PhpValue)456L);
            widths.Add(new IntStringKey(1L), (PhpValue)456L);
            widths.Add(new IntStringKey(2L), (PhpValue)456L);
            widths.Add(new IntStringKey(3L), (PhpValue)456L);
            widths.Add(new IntStringKey(4L), (PhpValue)456L);
            widths.Add(new IntStringKey(5L), (PhpValue)456L);
            widths.Add(new IntStringKey(6L), (PhpValue)456L);
            widths.Add(new IntStringKey(7L), (PhpValue)456L);
            widths.Add(new IntStringKey(8L), (PhpValue)456L);
            widths.Add(new IntStringKey(9L), (PhpValue)456L);
            widths.Add(new IntStringKey(":"), (PhpValue)228L);
            widths.Add(new IntStringKey(";"), (PhpValue)228L);
            widths.Add(new IntStringKey("<"), (PhpValue)479L);
            widths.Add(new IntStringKey("="), (PhpValue)479L);
            widths.Add(new IntStringKey(">"), (PhpValue)479L);
            widths.Add(new IntStringKey("?"), (PhpValue)456L);
            widths.Add(new IntStringKey("@"), (PhpValue)832L);
            widths.Add(new IntStringKey("A"), (PhpValue)547L);
            widths.Add(new IntStringKey("B"), (PhpValue)547L);
            widths.Add(new IntStringKey("C"), (PhpValue)592L);
            widths.Add(new IntStringKey("D"), (PhpValue)592L);
            widths.Add(new IntStringKey("E"), (PhpValue)547L);
            widths.Add(new IntStringKey("F"), (PhpValue)501L);
            widths.Add(new IntStringKey("G"), (PhpValue)638L);
            widths.Add(new IntStringKey("H"), (PhpValue)592L);
            widths.Add(new IntStringKey("I"), (PhpValue)228L);
            widths.Add(new IntStringKey("J"), (PhpValue)410L);
            widths.Add(new IntStringKey("K"), (PhpValue)547L);
            widths.Add(new IntStringKey("L"), (PhpValue)456L);
            widths.Add(new IntStringKey("M"), (PhpValue)683L);
            widths.Add(new IntStringKey("N"), (PhpValue)592L);
            widths.Add(new IntStringKey("O"), (PhpValue)638L);
            widths.Add(new IntStringKey("P"), (PhpValue)547L);
            widths.Add(new IntStringKey("Q"), (PhpValue)638L);
            widths.Add(new IntStringKey("R"), (PhpValue)592L);
            widths.Add(new IntStringKey("S"), (PhpValue)547L);
            widths.Add(new IntStringKey("T"), (PhpValue)501L);
            widths.Add(new IntStringKey("U"), (PhpValue)592L);
            widths.Add(new IntStringKey("V"), (PhpValue)547L);
            widths.Add(new IntStringKey("W"), (PhpValue)774L);
            widths.Add(new IntStringKey("X"), (PhpValue)547L);
            widths.Add(new IntStringKey("Y"), (PhpValue)547L);
            widths.Add(new IntStringKey("Z"), (PhpValue)501L);
            widths.Add(new IntStringKey("["), (PhpValue)228L);
            // "\\" is a one-character key holding a single backslash.
            widths.Add(new IntStringKey("\\"), (PhpValue)228L);
            widths.Add(new IntStringKey("]"), (PhpValue)228L);
            widths.Add(new IntStringKey("^"), (PhpValue)385L);
            widths.Add(new IntStringKey("_"), (PhpValue)456L);
            widths.Add(new IntStringKey("`"), (PhpValue)273L);
            widths.Add(CommonPhpArrayKeys.a, (PhpValue)456L);
            widths.Add(CommonPhpArrayKeys.b, (PhpValue)456L);
            widths.Add(CommonPhpArrayKeys.c, (PhpValue)410L);
            widths.Add(new IntStringKey("d"), (PhpValue)456L);
            widths.Add(new IntStringKey("e"), (PhpValue)456L);
            widths.Add(new IntStringKey("f"), (PhpValue)228L);
            widths.Add(new IntStringKey("g"), (PhpValue)456L);
            widths.Add(new IntStringKey("h"), (PhpValue)456L);
            widths.Add(CommonPhpArrayKeys.i, (PhpValue)182L);
            widths.Add(new IntStringKey("j"), (PhpValue)182L);
            widths.Add(new IntStringKey("k"), (PhpValue)410L);
            widths.Add(new IntStringKey("l"), (PhpValue)182L);
            widths.Add(new IntStringKey("m"), (PhpValue)683L);
            widths.Add(new IntStringKey("n"), (PhpValue)456L);
            widths.Add(new IntStringKey("o"), (PhpValue)456L);
            widths.Add(new IntStringKey("p"), (PhpValue)456L);
            widths.Add(CommonPhpArrayKeys.q, (PhpValue)456L);
            widths.Add(new IntStringKey("r"), (PhpValue)273L);
            widths.Add(new IntStringKey("s"), (PhpValue)410L);
            widths.Add(new IntStringKey("t"), (PhpValue)228L);
            widths.Add(new IntStringKey("u"), (PhpValue)456L);
            widths.Add(new IntStringKey("v"), (PhpValue)410L);
            widths.Add(new IntStringKey("w"), (PhpValue)592L);
            widths.Add(CommonPhpArrayKeys.x, (PhpValue)410L);
            widths.Add(new IntStringKey("y"), (PhpValue)410L);
            widths.Add(new IntStringKey("z"), (PhpValue)410L);
            widths.Add(new IntStringKey("{"), (PhpValue)274L);
            widths.Add(new IntStringKey("|"), (PhpValue)213L);
            widths.Add(new IntStringKey("}"), (PhpValue)274L);
            widths.Add(new IntStringKey("~"), (PhpValue)479L);
            // Codes 127 and above again go through chr, because they lie outside the printable
            // run. The same codes 128 to 255 are what the map under "uv" covers, but codes 129,
            // 141, 143, 144 and 157 have widths of 228 here while having no entry in that map.
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(127), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(128), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(129), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(130), (PhpValue)182L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(131), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(132), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(133), (PhpValue)820L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(134), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(135), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(136), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(137), (PhpValue)820L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(138), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(139), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(140), (PhpValue)820L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(141), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(142), (PhpValue)501L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(143), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(144), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(145), (PhpValue)182L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(146), (PhpValue)182L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(147), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(148), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(149), (PhpValue)287L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(150), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(151), (PhpValue)820L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(152), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(153), (PhpValue)820L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(154), (PhpValue)410L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(155), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(156), (PhpValue)774L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(157), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(158), (PhpValue)410L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(159), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(160), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(161), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(162), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(163), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(164), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(165), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(166), (PhpValue)213L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(167), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(168), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(169), (PhpValue)604L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(170), (PhpValue)303L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(171), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(172), (PhpValue)479L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(173), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(174), (PhpValue)604L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(175), (PhpValue)500L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(176), (PhpValue)400L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(177), (PhpValue)549L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(178), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(179), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(180), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(181), (PhpValue)576L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(182), (PhpValue)440L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(183), (PhpValue)272L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(184), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(185), (PhpValue)273L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(186), (PhpValue)299L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(187), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(188), (PhpValue)684L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(189), (PhpValue)684L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(190), (PhpValue)684L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(191), (PhpValue)501L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(192), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(193), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(194), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(195), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(196), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(197), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(198), (PhpValue)820L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(199), (PhpValue)592L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(200), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(201), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(202), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(203), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(204), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(205), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(206), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(207), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(208), (PhpValue)592L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(209), (PhpValue)592L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(210), (PhpValue)638L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(211), (PhpValue)638L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(212), (PhpValue)638L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(213), (PhpValue)638L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(214), (PhpValue)638L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(215), (PhpValue)479L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(216), (PhpValue)638L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(217), (PhpValue)592L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(218), (PhpValue)592L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(219), (PhpValue)592L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(220), (PhpValue)592L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(221), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(222), (PhpValue)547L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(223), (PhpValue)501L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(224), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(225), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(226), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(227), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(228), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(229), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(230), (PhpValue)729L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(231), (PhpValue)410L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(232), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(233), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(234), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(235), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(236), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(237), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(238), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(239), (PhpValue)228L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(240), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(241), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(242), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(243), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(244), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(245), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(246), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(247), (PhpValue)549L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(248), (PhpValue)501L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(249), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(250), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(251), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(252), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(253), (PhpValue)410L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(254), (PhpValue)456L);
            widths.Add((IntStringKey)Pchp.Library.Strings.chr(255), (PhpValue)410L);
            // Stores the finished table, so "cw" comes after "up" and "ut" and before "enc" when
            // the caller's array had none of these names yet.
            target.SetItemValue(widthsKey, (PhpValue)widths);
            // The encoding name is a plain string; nothing here ties it to the width keys or the
            // map beyond storing all three in the same locals.
            locals.SetItemValue(new IntStringKey("enc"), (PhpValue)"cp1252");
            // Copied on each call for the same reason as the descriptor: the included script's
            // "uv" variable is never the shared static UnicodeMap instance.
            locals.SetItemValue(new IntStringKey("uv"), (PhpValue)UnicodeMap.DeepCopy());
            // "file" is only a name stored as a string; this code does not open it or check that
            // it exists. originalsize and subsetted that follow are fixed values too.
            locals.SetItemValue(new IntStringKey("file"), (PhpValue)"ARIALN.z");
            locals.SetItemValue(new IntStringKey("originalsize"), (PhpValue)52708L);
            locals.SetItemValue(new IntStringKey("subsetted"), (PhpValue)true);
            // Returns 1, the value PHP's include gives for a script that ends without a return
            // statement; LoadFontInfoValue passes it on as a PhpValue.
            return 1L;
        }

        /// <summary>
        /// Runs once, before the first access to either static field or the first call to
        /// LoadFontInfo, so both templates are complete before any include reads them. Being
        /// static, they are shared by every Context in the process.
        /// </summary>
        static ARIALN_php()
        {
            // The capacity of 8 matches the eight keys added below.
            var descriptor = new PhpArray(8);
            descriptor.Add(new IntStringKey("Ascent"), (PhpValue)728L);
            descriptor.Add(new IntStringKey("Descent"), (PhpValue)(-210L));
            descriptor.Add(new IntStringKey("CapHeight"), (PhpValue)728L);
            // Flags, ItalicAngle and StemV are stored as plain longs, with no bit masks or unit
            // conversion applied here.
            descriptor.Add(new IntStringKey("Flags"), (PhpValue)32L);
            // FontBBox is kept as one bracketed string of four space-separated integers, not as a
            // PHP array. Any reader must parse the text, and negative numbers appear in it.
            descriptor.Add(new IntStringKey("FontBBox"), (PhpValue)"[-182 -307 1000 1086]");
            descriptor.Add(new IntStringKey("ItalicAngle"), (PhpValue)0L);
            descriptor.Add(new IntStringKey("StemV"), (PhpValue)70L);
            // The value 228 matches the width given to every control code, to space and to the
            // unmapped codes 129, 141, 143, 144 and 157 in the width table.
            descriptor.Add(new IntStringKey("MissingWidth"), (PhpValue)228L);
            FontDescriptor = descriptor;
            // The capacity of 25 is exactly the number of keys added: 0, then 128 through 160 with
            // gaps wherever a two-element list spans more than one code.
            var map = new PhpArray(25);
            var target0 = map;
            // Key 0 holds the list [0, 128], built with keyless Add calls so its indices are 0 and
            // 1; 0 + 128 = 128, which is the next key added.
            var key0 = (IntStringKey)0L;
            var range0 = new PhpArray(2);
            range0.Add((PhpValue)0L);
            range0.Add((PhpValue)128L);
            target0.Add(key0, (PhpValue)range0);
            // The single-value form: key 128 holds one long rather than a list, and 129 is skipped
            // before the next key, 130.
            map.Add((IntStringKey)128L, (PhpValue)8364L);
            map.Add((IntStringKey)130L, (PhpValue)8218L);
            map.Add((IntStringKey)131L, (PhpValue)402L);
            map.Add((IntStringKey)132L, (PhpValue)8222L);
            map.Add((IntStringKey)133L, (PhpValue)8230L);
            // The list [8224, 2] at key 134 spans two codes, which is why the next key is 136 and
            // no key 135 exists.
            var target134 = map;
            var key134 = (IntStringKey)134L;
            var range134 = new PhpArray(2);
            range134.Add((PhpValue)8224L);
            range134.Add((PhpValue)2L);
            target134.Add(key134, (PhpValue)range134);
            // Resumes at 136, right after the two codes covered by the list at 134; keys 136 to
            // 140 are single values.
            map.Add((IntStringKey)136L, (PhpValue)710L);
            map.Add((IntStringKey)137L, (PhpValue)8240L);
            map.Add((IntStringKey)138L, (PhpValue)352L);
            map.Add((IntStringKey)139L, (PhpValue)8249L);
            map.Add((IntStringKey)140L, (PhpValue)338L);
            // Key 141 is skipped between 140 and 142, and 143 and 144 are skipped before the list
            // at 145.
            map.Add((IntStringKey)142L, (PhpValue)381L);
            var target145 = map;
            var key145 = (IntStringKey)145L;
            var range145 = new PhpArray(2);
            range145.Add((PhpValue)8216L);
            range145.Add((PhpValue)2L);
            // The lists at 145, 147 and 150 each hold 2, matching the next keys 147, 149 and 152.
            target145.Add(key145, (PhpValue)range145);
            var target147 = map;
            var key147 = (IntStringKey)147L;
            var range147 = new PhpArray(2);
            range147.Add((PhpValue)8220L);
            range147.Add((PhpValue)2L);
            target147.Add(key147, (PhpValue)range147);
            map.Add((IntStringKey)149L, (PhpValue)8226L);
            var target150 = map;
            var key150 = (IntStringKey)150L;
            var range150 = new PhpArray(2);
            range150.Add((PhpValue)8211L);
            range150.Add((PhpValue)2L);
            target150.Add(key150, (PhpValue)range150);
            // Keys 152 to 156 are single values; 157 is skipped before 158 and 159.
            map.Add((IntStringKey)152L, (PhpValue)732L);
            map.Add((IntStringKey)153L, (PhpValue)8482L);
            map.Add((IntStringKey)154L, (PhpValue)353L);
            map.Add((IntStringKey)155L, (PhpValue)8250L);
            map.Add((IntStringKey)156L, (PhpValue)339L);
            map.Add((IntStringKey)158L, (PhpValue)382L);
            map.Add((IntStringKey)159L, (PhpValue)376L);
            // The last list: 160 + 96 = 256, so it reaches the end of the single-byte range, and
            // its first value is also 160.
            var target160 = map;
            var key160 = (IntStringKey)160L;
            var range160 = new PhpArray(2);
            range160.Add((PhpValue)160L);
            range160.Add((PhpValue)96L);
            target160.Add(key160, (PhpValue)range160);
            // The field is assigned only after all 25 entries are added, so LoadFontInfo always
            // copies the complete map.
            UnicodeMap = map;
        }

        /// <summary>
        /// Same call and side effects as LoadFontInfo; only the return type differs, with the long
        /// 1 wrapped as a PhpValue for callers that expect one.
        /// </summary>
        public static PhpValue LoadFontInfoValue(Context ctx, PhpArray locals, object @this, System.RuntimeTypeHandle self) => (PhpValue)LoadFontInfo(ctx, locals, @this, self);
    }
}
