/*
 * Supplies metric data for a bold monospaced TrueType font, using the keys of a PHP font
 * definition script. The static constructor builds the font descriptor and the code-point map
 * once, into shared static fields. PopulateMetrics records the include with the context, then
 * writes every metric into the caller's locals array. For the two shared arrays it passes DeepCopy
 * results rather than the arrays themselves. PopulateMetricsValue only wraps that call's result as
 * a PhpValue.
 */
using System;
using Pchp.Core;
using Pchp.Library;

namespace j
{
    [Script("fpdf/font/consolab.php", 637723497671818783L)]
    public abstract class consolab_php
    {
        internal static PhpArray FontDescriptor;
        internal static PhpArray UnicodeMap;

        /// <summary>
        /// Runs before the type is first used, so both fields are filled before PopulateMetrics
        /// reads them.
        /// </summary>
        static consolab_php()
        {
            var descriptor = new PhpArray(8);
            descriptor.SetItemValue((IntStringKey)("Ascent"), (PhpValue)(743L));
            descriptor.SetItemValue((IntStringKey)("Descent"), (PhpValue)(-257L));
            descriptor.SetItemValue((IntStringKey)("CapHeight"), (PhpValue)(638L));
            descriptor.SetItemValue((IntStringKey)("Flags"), (PhpValue)(33L));
            descriptor.SetItemValue((IntStringKey)("FontBBox"), (PhpValue)("[-476 -296 700 969]"));
            descriptor.SetItemValue((IntStringKey)("ItalicAngle"), (PhpValue)(0L));
            descriptor.SetItemValue((IntStringKey)("StemV"), (PhpValue)(120L));
            descriptor.SetItemValue((IntStringKey)("MissingWidth"), (PhpValue)(550L));
            FontDescriptor = descriptor;

            // Each value is either a single code point for that byte or a pair of first code point
            // and run length. The gaps between keys bear this out: 134 maps to [8224, 2], so byte
            // 135 falls in the same run and the next key is 136.
            var unicodeMap = new PhpArray(25);
            // Bytes 0 to 127 map to the same code points, which is why the next key is 128.
            unicodeMap.SetItemValue((IntStringKey)(0L), (PhpValue)(new PhpArray() { 0L, 128L }));
            unicodeMap.SetItemValue((IntStringKey)(128L), (PhpValue)(8364L));
            unicodeMap.SetItemValue((IntStringKey)(130L), (PhpValue)(8218L));
            unicodeMap.SetItemValue((IntStringKey)(131L), (PhpValue)(402L));
            unicodeMap.SetItemValue((IntStringKey)(132L), (PhpValue)(8222L));
            unicodeMap.SetItemValue((IntStringKey)(133L), (PhpValue)(8230L));
            unicodeMap.SetItemValue((IntStringKey)(134L), (PhpValue)(new PhpArray() { 8224L, 2L }));
            unicodeMap.SetItemValue((IntStringKey)(136L), (PhpValue)(710L));
            unicodeMap.SetItemValue((IntStringKey)(137L), (PhpValue)(8240L));
            unicodeMap.SetItemValue((IntStringKey)(138L), (PhpValue)(352L));
            unicodeMap.SetItemValue((IntStringKey)(139L), (PhpValue)(8249L));
            unicodeMap.SetItemValue((IntStringKey)(140L), (PhpValue)(338L));
            unicodeMap.SetItemValue((IntStringKey)(142L), (PhpValue)(381L));
            unicodeMap.SetItemValue((IntStringKey)(145L), (PhpValue)(new PhpArray() { 8216L, 2L }));
            unicodeMap.SetItemValue((IntStringKey)(147L), (PhpValue)(new PhpArray() { 8220L, 2L }));
            unicodeMap.SetItemValue((IntStringKey)(149L), (PhpValue)(8226L));
            unicodeMap.SetItemValue((IntStringKey)(150L), (PhpValue)(new PhpArray() { 8211L, 2L }));
            unicodeMap.SetItemValue((IntStringKey)(152L), (PhpValue)(732L));
            unicodeMap.SetItemValue((IntStringKey)(153L), (PhpValue)(8482L));
            unicodeMap.SetItemValue((IntStringKey)(154L), (PhpValue)(353L));
            unicodeMap.SetItemValue((IntStringKey)(155L), (PhpValue)(8250L));
            unicodeMap.SetItemValue((IntStringKey)(156L), (PhpValue)(339L));
            unicodeMap.SetItemValue((IntStringKey)(158L), (PhpValue)(382L));
            unicodeMap.SetItemValue((IntStringKey)(159L), (PhpValue)(376L));
            // This run of 96 covers bytes 160 to 255 and closes the single-byte range.
            unicodeMap.SetItemValue((IntStringKey)(160L), (PhpValue)(new PhpArray() { 160L, 96L }));
            UnicodeMap = unicodeMap;
        }

        public static long PopulateMetrics(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle static_)
        {
            // Registers this script as included with the context before any locals are written.
            ctx.OnInclude<consolab_php>();
            locals.SetItemValue(CommonPhpArrayKeys.type, (PhpValue)("TrueType"));
            locals.SetItemValue(CommonPhpArrayKeys.name, (PhpValue)("Consolas-Bold"));
            // Hands out a DeepCopy instead of the shared field, which later calls read again.
            locals.SetItemValue((IntStringKey)("desc"), (PhpValue)FontDescriptor.DeepCopy());
            locals.SetItemValue((IntStringKey)("up"), (PhpValue)(-106L));
            locals.SetItemValue((IntStringKey)("ut"), (PhpValue)(95L));

            // Every character of the monospaced font has the same width;
            // digit characters become integer keys as in a PHP array literal.
            var widths = new PhpArray(256);
            for (int code = 0; code < 256; code++)
            {
                // Control codes 0 to 9 stay one-character string keys from chr, so they never
                // collide with the integer keys 0 to 9. For example, code 55 gives integer key 7,
                // while code 7 gives the string chr(7).
                IntStringKey key = code >= '0' && code <= '9'
                    ? new IntStringKey(code - '0')
                    : (IntStringKey)Strings.chr(code);
                // All 256 byte codes get the width that the descriptor also gives as MissingWidth.
                widths.SetItemValue(key, (PhpValue)(550L));
            }
            locals.SetItemValue((IntStringKey)("cw"), (PhpValue)widths);

            locals.SetItemValue((IntStringKey)("enc"), (PhpValue)("cp1252"));
            locals.SetItemValue((IntStringKey)("uv"), (PhpValue)UnicodeMap.DeepCopy());
            locals.SetItemValue((IntStringKey)("file"), (PhpValue)("consolab.z"));
            locals.SetItemValue((IntStringKey)("originalsize"), (PhpValue)(44788L));
            locals.SetItemValue((IntStringKey)("subsetted"), (PhpValue)(true));
            // Returns 1, the value a PHP include yields when the script has no return statement.
            return 1L;
        }

        /// <summary>
        /// Makes the same call, boxing the long result for callers that expect a PhpValue.
        /// </summary>
        public static PhpValue PopulateMetricsValue(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle static_)
            => (PhpValue)PopulateMetrics(ctx, locals, @this, static_);
    }
}
