/*
 * Fills a caller-supplied PHP locals array with one font's settings and returns 1. Two shared
 * arrays, a descriptor and a code map, are built once in the static constructor, and each call
 * stores deep copies of them next to freshly built scalars and a width table. GetFontInfo is the
 * entry point that returns the result as a PhpValue. BuildFontInfo must receive a non-null context
 * and locals array, because it writes into that array and returns nothing else.
 */
using System;
using Pchp.Core;
using Pchp.Core.Dynamic;
using Pchp.Core.Utilities;
using Pchp.Library;
using @string = Pchp.Core.PhpString;
namespace j
{
#pragma warning disable 109
    /// <summary>
    /// Ties the class to the script path given as the first argument, so the runtime can find this
    /// script by that relative path.
    /// </summary>
    [Pchp.Core.ScriptAttribute("fpdf/font/consola.php", 637723497395919713L)]
    public abstract class consola_php
    {
        /// <summary>
        /// Shared by every call and every context. It is filled once by the static constructor, and
        /// only deep copies leave the class, so callers cannot change it.
        /// </summary>
        internal static Pchp.Core.PhpArray/*!*/FontDescriptor;
        /// <summary>
        /// Shared like FontDescriptor and guarded the same way. Values read at call time come from
        /// what the static constructor built.
        /// </summary>
        internal static Pchp.Core.PhpArray/*!*/UnicodeMap;
        /// <summary>
        /// Writes eleven keys into locals, replacing any existing values under those keys, and
        /// returns 1. The object and type-handle arguments are accepted but not read, so any value
        /// works for them.
        /// </summary>
        public static long BuildFontInfo(Pchp.Core.Context/*!*/context, Pchp.Core.PhpArray/*!*/ locals, object @this, System.RuntimeTypeHandle self)
        {
            // Records in the context that this script has been included, before any key is
            // assigned.
            context.OnInclude<consola_php>(); {
                locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.type, (Pchp.Core.PhpValue)("TrueType"));
                locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.name, (Pchp.Core.PhpValue)("Consolas"));
                // A deep copy is stored so that a caller who edits locals["desc"] leaves
                // FontDescriptor untouched. Without the copy, later calls would see those edits.
                locals.SetItemValue(new Pchp.Core.IntStringKey("desc"), (Pchp.Core.PhpValue)((Pchp.Core.PhpValue)FontDescriptor.DeepCopy()));
                locals.SetItemValue(new Pchp.Core.IntStringKey("up"), (Pchp.Core.PhpValue)(-130L));
                locals.SetItemValue(new Pchp.Core.IntStringKey("ut"), (Pchp.Core.PhpValue)(70L));
                // The width table has 256 entries, one for each byte value 0 to 255: 32 control
                // bytes, 95 printable characters and 129 bytes from 127 up. Every width is 550,
                // the same as MissingWidth in the descriptor. Control and high bytes use chr(n) as
                // the key, printable characters use literal one-character strings, and the digits
                // use integer keys 0 to 9. In PHP a key such as "5" is stored as the integer 5, so
                // looking up the character "5" finds entry 5. A new PhpArray is built on every
                // call, so callers get their own copy.
                locals.SetItemValue(new Pchp.Core.IntStringKey("cw"), (Pchp.Core.PhpValue)(new Pchp.Core.PhpArray(256) { { Pchp.Library.Strings.chr(0), 550L }, { Pchp.Library.Strings.chr(1), 550L }, { Pchp.Library.Strings.chr(2), 550L }, { Pchp.Library.Strings.chr(3), 550L }, { Pchp.Library.Strings.chr(4), 550L }, { Pchp.Library.Strings.chr(5), 550L }, { Pchp.Library.Strings.chr(6), 550L }, { Pchp.Library.Strings.chr(7), 550L }, { Pchp.Library.Strings.chr(8), 550L }, { Pchp.Library.Strings.chr(9), 550L }, { Pchp.Library.Strings.chr(10), 550L }, { Pchp.Library.Strings.chr(11), 550L }, { Pchp.Library.Strings.chr(12), 550L }, { Pchp.Library.Strings.chr(13), 550L }, { Pchp.Library.Strings.chr(14), 550L }, { Pchp.Library.Strings.chr(15), 550L }, { Pchp.Library.Strings.chr(16), 550L }, { Pchp.Library.Strings.chr(17), 550L }, { Pchp.Library.Strings.chr(18), 550L }, { Pchp.Library.Strings.chr(19), 550L }, { Pchp.Library.Strings.chr(20), 550L }, { Pchp.Library.Strings.chr(21), 550L }, { Pchp.Library.Strings.chr(22), 550L }, { Pchp.Library.Strings.chr(23), 550L }, { Pchp.Library.Strings.chr(24), 550L }, { Pchp.Library.Strings.chr(25), 550L }, { Pchp.Library.Strings.chr(26), 550L }, { Pchp.Library.Strings.chr(27), 550L }, { Pchp.Library.Strings.chr(28), 550L }, { Pchp.Library.Strings.chr(29), 550L }, { Pchp.Library.Strings.chr(30), 550L }, { Pchp.Library.Strings.chr(31), 550L }, { " ", 550L }, { "!", 550L }, { "\"", 550L }, { "#", 550L }, { "$", 550L }, { "%", 550L }, { "&", 550L }, { "\'", 550L }, { "(", 550L }, { ")", 550L }, { "*", 550L }, { "+", 550L }, { ",", 550L }, { "-", 550L }, { ".", 550L }, { "/", 550L }, { 0, 550L }, { 1, 550L }, { 2, 550L }, { 3, 550L }, { 4, 550L }, { 5, 550L }, { 6, 550L }, { 7, 550L }, { 8, 550L }, { 9, 550L }, { ":", 550L }, { ";", 550L }, { "<", 550L }, { "=", 550L }, { ">", 550L }, { "?", 550L }, { "@", 550L }, { "A", 550L }, { "B", 550L }, { "C", 550L }, { "D", 550L }, { "E", 550L }, { "F", 550L }, { "G", 550L }, { "H", 550L }, { "I", 550L }, { "J", 550L }, { "K", 550L }, { "L", 550L }, { "M", 550L }, { "N", 550L }, { "O", 550L }, { "P", 550L }, { "Q", 550L }, { "R", 550L }, { "S", 550L }, { "T", 550L }, { "U", 550L }, { "V", 550L }, { "W", 550L }, { "X", 550L }, { "Y", 550L }, { "Z", 550L }, { "[", 550L }, { "\\", 550L }, { "]", 550L }, { "^", 550L }, { "_", 550L }, { "`", 550L }, { "a", 550L }, { "b", 550L }, { "c", 550L }, { "d", 550L }, { "e", 550L }, { "f", 550L }, { "g", 550L }, { "h", 550L }, { "i", 550L }, { "j", 550L }, { "k", 550L }, { "l", 550L }, { "m", 550L }, { "n", 550L }, { "o", 550L }, { "p", 550L }, { "q", 550L }, { "r", 550L }, { "s", 550L }, { "t", 550L }, { "u", 550L }, { "v", 550L }, { "w", 550L }, { "x", 550L }, { "y", 550L }, { "z", 550L }, { "{", 550L }, { "|", 550L }, { "}", 550L }, { "~", 550L }, { Pchp.Library.Strings.chr(127), 550L }, { Pchp.Library.Strings.chr(128), 550L }, { Pchp.Library.Strings.chr(129), 550L }, { Pchp.Library.Strings.chr(130), 550L }, { Pchp.Library.Strings.chr(131), 550L }, { Pchp.Library.Strings.chr(132), 550L }, { Pchp.Library.Strings.chr(133), 550L }, { Pchp.Library.Strings.chr(134), 550L }, { Pchp.Library.Strings.chr(135), 550L }, { Pchp.Library.Strings.chr(136), 550L }, { Pchp.Library.Strings.chr(137), 550L }, { Pchp.Library.Strings.chr(138), 550L }, { Pchp.Library.Strings.chr(139), 550L }, { Pchp.Library.Strings.chr(140), 550L }, { Pchp.Library.Strings.chr(141), 550L }, { Pchp.Library.Strings.chr(142), 550L }, { Pchp.Library.Strings.chr(143), 550L }, { Pchp.Library.Strings.chr(144), 550L }, { Pchp.Library.Strings.chr(145), 550L }, { Pchp.Library.Strings.chr(146), 550L }, { Pchp.Library.Strings.chr(147), 550L }, { Pchp.Library.Strings.chr(148), 550L }, { Pchp.Library.Strings.chr(149), 550L }, { Pchp.Library.Strings.chr(150), 550L }, { Pchp.Library.Strings.chr(151), 550L }, { Pchp.Library.Strings.chr(152), 550L }, { Pchp.Library.Strings.chr(153), 550L }, { Pchp.Library.Strings.chr(154), 550L }, { Pchp.Library.Strings.chr(155), 550L }, { Pchp.Library.Strings.chr(156), 550L }, { Pchp.Library.Strings.chr(157), 550L }, { Pchp.Library.Strings.chr(158), 550L }, { Pchp.Library.Strings.chr(159), 550L }, { Pchp.Library.Strings.chr(160), 550L }, { Pchp.Library.Strings.chr(161), 550L }, { Pchp.Library.Strings.chr(162), 550L }, { Pchp.Library.Strings.chr(163), 550L }, { Pchp.Library.Strings.chr(164), 550L }, { Pchp.Library.Strings.chr(165), 550L }, { Pchp.Library.Strings.chr(166), 550L }, { Pchp.Library.Strings.chr(167), 550L }, { Pchp.Library.Strings.chr(168), 550L }, { Pchp.Library.Strings.chr(169), 550L }, { Pchp.Library.Strings.chr(170), 550L }, { Pchp.Library.Strings.chr(171), 550L }, { Pchp.Library.Strings.chr(172), 550L }, { Pchp.Library.Strings.chr(173), 550L }, { Pchp.Library.Strings.chr(174), 550L }, { Pchp.Library.Strings.chr(175), 550L }, { Pchp.Library.Strings.chr(176), 550L }, { Pchp.Library.Strings.chr(177), 550L }, { Pchp.Library.Strings.chr(178), 550L }, { Pchp.Library.Strings.chr(179), 550L }, { Pchp.Library.Strings.chr(180), 550L }, { Pchp.Library.Strings.chr(181), 550L }, { Pchp.Library.Strings.chr(182), 550L }, { Pchp.Library.Strings.chr(183), 550L }, { Pchp.Library.Strings.chr(184), 550L }, { Pchp.Library.Strings.chr(185), 550L }, { Pchp.Library.Strings.chr(186), 550L }, { Pchp.Library.Strings.chr(187), 550L }, { Pchp.Library.Strings.chr(188), 550L }, { Pchp.Library.Strings.chr(189), 550L }, { Pchp.Library.Strings.chr(190), 550L }, { Pchp.Library.Strings.chr(191), 550L }, { Pchp.Library.Strings.chr(192), 550L }, { Pchp.Library.Strings.chr(193), 550L }, { Pchp.Library.Strings.chr(194), 550L }, { Pchp.Library.Strings.chr(195), 550L }, { Pchp.Library.Strings.chr(196), 550L }, { Pchp.Library.Strings.chr(197), 550L }, { Pchp.Library.Strings.chr(198), 550L }, { Pchp.Library.Strings.chr(199), 550L }, { Pchp.Library.Strings.chr(200), 550L }, { Pchp.Library.Strings.chr(201), 550L }, { Pchp.Library.Strings.chr(202), 550L }, { Pchp.Library.Strings.chr(203), 550L }, { Pchp.Library.Strings.chr(204), 550L }, { Pchp.Library.Strings.chr(205), 550L }, { Pchp.Library.Strings.chr(206), 550L }, { Pchp.Library.Strings.chr(207), 550L }, { Pchp.Library.Strings.chr(208), 550L }, { Pchp.Library.Strings.chr(209), 550L }, { Pchp.Library.Strings.chr(210), 550L }, { Pchp.Library.Strings.chr(211), 550L }, { Pchp.Library.Strings.chr(212), 550L }, { Pchp.Library.Strings.chr(213), 550L }, { Pchp.Library.Strings.chr(214), 550L }, { Pchp.Library.Strings.chr(215), 550L }, { Pchp.Library.Strings.chr(216), 550L }, { Pchp.Library.Strings.chr(217), 550L }, { Pchp.Library.Strings.chr(218), 550L }, { Pchp.Library.Strings.chr(219), 550L }, { Pchp.Library.Strings.chr(220), 550L }, { Pchp.Library.Strings.chr(221), 550L }, { Pchp.Library.Strings.chr(222), 550L }, { Pchp.Library.Strings.chr(223), 550L }, { Pchp.Library.Strings.chr(224), 550L }, { Pchp.Library.Strings.chr(225), 550L }, { Pchp.Library.Strings.chr(226), 550L }, { Pchp.Library.Strings.chr(227), 550L }, { Pchp.Library.Strings.chr(228), 550L }, { Pchp.Library.Strings.chr(229), 550L }, { Pchp.Library.Strings.chr(230), 550L }, { Pchp.Library.Strings.chr(231), 550L }, { Pchp.Library.Strings.chr(232), 550L }, { Pchp.Library.Strings.chr(233), 550L }, { Pchp.Library.Strings.chr(234), 550L }, { Pchp.Library.Strings.chr(235), 550L }, { Pchp.Library.Strings.chr(236), 550L }, { Pchp.Library.Strings.chr(237), 550L }, { Pchp.Library.Strings.chr(238), 550L }, { Pchp.Library.Strings.chr(239), 550L }, { Pchp.Library.Strings.chr(240), 550L }, { Pchp.Library.Strings.chr(241), 550L }, { Pchp.Library.Strings.chr(242), 550L }, { Pchp.Library.Strings.chr(243), 550L }, { Pchp.Library.Strings.chr(244), 550L }, { Pchp.Library.Strings.chr(245), 550L }, { Pchp.Library.Strings.chr(246), 550L }, { Pchp.Library.Strings.chr(247), 550L }, { Pchp.Library.Strings.chr(248), 550L }, { Pchp.Library.Strings.chr(249), 550L }, { Pchp.Library.Strings.chr(250), 550L }, { Pchp.Library.Strings.chr(251), 550L }, { Pchp.Library.Strings.chr(252), 550L }, { Pchp.Library.Strings.chr(253), 550L }, { Pchp.Library.Strings.chr(254), 550L }, { Pchp.Library.Strings.chr(255), 550L }, }));
                locals.SetItemValue(new Pchp.Core.IntStringKey("enc"), (Pchp.Core.PhpValue)("cp1252"));
                // Deep-copied for the same reason as "desc": nested two-element arrays inside
                // UnicodeMap would otherwise be shared with the caller.
                locals.SetItemValue(new Pchp.Core.IntStringKey("uv"), (Pchp.Core.PhpValue)((Pchp.Core.PhpValue)UnicodeMap.DeepCopy()));
                // Only the file name is stored. Nothing here opens or checks that file.
                locals.SetItemValue(new Pchp.Core.IntStringKey("file"), (Pchp.Core.PhpValue)("consola.z"));
                locals.SetItemValue(new Pchp.Core.IntStringKey("originalsize"), (Pchp.Core.PhpValue)(51696L));
                locals.SetItemValue(new Pchp.Core.IntStringKey("subsetted"), (Pchp.Core.PhpValue)(true));
                // Returns 1, the value a PHP include yields when the script has no return
                // statement of its own. All the data reaches the caller through locals, not
                // through this value.
                return 1L;
            }
        }
        /// <summary>
        /// Runs once per process before first use, so both shared arrays already exist when
        /// BuildFontInfo copies them.
        /// </summary>
        static consola_php()
        {
            // Eight entries, matching the capacity given. FontBBox is stored as one bracketed
            // string rather than as an array of four numbers, so anything reading it gets text.
            FontDescriptor = new Pchp.Core.PhpArray(8) { { "Ascent", 743L }, { "Descent", -257L }, { "CapHeight", 638L }, { "Flags", 33L }, { "FontBBox", "[-432 -302 677 1011]" }, { "ItalicAngle", 0L }, { "StemV", 70L }, { "MissingWidth", 550L }, };
            // Twenty-five entries with integer keys in ascending order, matching the capacity
            // given. Each value is either a single integer or a two-element integer array. For
            // example, key 0 holds {0, 128} and key 128 holds 8364. Some keys in the 128 to 160
            // range are missing, such as 129, 141, 143 and 144, so a lookup on those keys finds no
            // entry.
            UnicodeMap = new Pchp.Core.PhpArray(25) { { 0L, new Pchp.Core.PhpArray(2) { 0L, 128L, } }, { 128L, 8364L }, { 130L, 8218L }, { 131L, 402L }, { 132L, 8222L }, { 133L, 8230L }, { 134L, new Pchp.Core.PhpArray(2) { 8224L, 2L, } }, { 136L, 710L }, { 137L, 8240L }, { 138L, 352L }, { 139L, 8249L }, { 140L, 338L }, { 142L, 381L }, { 145L, new Pchp.Core.PhpArray(2) { 8216L, 2L, } }, { 147L, new Pchp.Core.PhpArray(2) { 8220L, 2L, } }, { 149L, 8226L }, { 150L, new Pchp.Core.PhpArray(2) { 8211L, 2L, } }, { 152L, 732L }, { 153L, 8482L }, { 154L, 353L }, { 155L, 8250L }, { 156L, 339L }, { 158L, 382L }, { 159L, 376L }, { 160L, new Pchp.Core.PhpArray(2) { 160L, 96L, } }, };
        }
        /// <summary>
        /// Passes every argument unchanged to BuildFontInfo and wraps its long result, always 1, as
        /// a PhpValue. Calling it has the same side effects on locals as calling BuildFontInfo
        /// directly.
        /// </summary>
        public static Pchp.Core.PhpValue GetFontInfo(Pchp.Core.Context context, Pchp.Core.PhpArray locals, object @this, System.RuntimeTypeHandle self) => (Pchp.Core.PhpValue)BuildFontInfo(context, locals, @this, self);
    }
}
