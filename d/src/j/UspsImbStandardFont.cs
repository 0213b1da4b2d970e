/*
 * Supplies the metrics of a single-byte TrueType font in the variable layout of an FPDF font
 * definition. Running PopulateFontData writes these values into the caller's locals array, then
 * returns 1: type and name, a descriptor, underline values, a 256-entry width table, the cp1252
 * encoding name, a byte-to-Unicode map, and the compressed font file's name and size. The static
 * constructor builds the descriptor and the Unicode map once and keeps them in two static fields.
 * Each call stores DeepCopy results of those fields, while the width table is built fresh inside
 * every call. The static constructor runs before the first access to those fields, so callers need
 * no call order. PopulateFontDataValue only forwards to PopulateFontData and hands back its result
 * as a PhpValue.
 */
#pragma warning disable 109

using System;
using Pchp.Core;
using Pchp.Library;

namespace j {
    #region USPSIMBStandard_1

    /// <summary>
    /// The Script attribute ties this class to the script path fpdf/font/USPSIMBStandard (1).php
    /// and a long value. The class is abstract and has only static members, so it is used solely
    /// through its static methods and never as an instance.
    /// </summary>
    [Script("fpdf/font/USPSIMBStandard (1).php", 637723142793193185L)]
    public abstract class UspsImbStandardFont {
        /// <summary>
        /// Template for the desc variable, with eight entries, filled once by the static
        /// constructor. Its metrics use the units of the width table, where 1000 units equal the
        /// font size: Ascent 500 and Descent -500 together span exactly one font size.
        /// </summary>
        internal static PhpArray FontDescriptor;

        /// <summary>
        /// Template for the uv variable. Keys are cp1252 byte values. Each value is either one
        /// Unicode code point for that byte, or a two-item array of start code point and count that
        /// covers that byte and the ones after it. Example: key 150 holding [8211, 2] maps byte 150
        /// to 8211 and byte 151 to 8212. A byte with no key and inside no range gets no mapping.
        /// </summary>
        internal static PhpArray UnicodeMap;

        public static long PopulateFontData(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle scope) {
            // ctx is notified of the inclusion first, ahead of every write into locals.
            ctx.OnInclude<UspsImbStandardFont>();
            // type TrueType tells the reader which kind of font program and descriptor layout the
            // following entries describe.
            locals.SetItemValue(CommonPhpArrayKeys.type, "TrueType");
            // name is the font name as the reader uses it; it is separate from the file entry,
            // which names the font program file written further down.
            locals.SetItemValue(CommonPhpArrayKeys.name, "USPSIMBStandard");
            // desc receives the result of FontDescriptor.DeepCopy() rather than the static
            // template itself, so the shared static array is not placed directly among the
            // caller's variables.
            locals.SetItemValue(new IntStringKey("desc"), ((PhpValue)FontDescriptor.DeepCopy()));
            // In FPDF's layout, up and ut are the underline position and thickness in thousandths
            // of the font size. With both at 0, an underline gets no offset and no thickness.
            locals.SetItemValue(new IntStringKey("up"), 0L);
            // ut is written as 0 like up; change the two together if underlining with this font
            // has to become visible.
            locals.SetItemValue(new IntStringKey("ut"), 0L);
            // array is only an alias for locals. Through it the width table is stored under key
            // below, so cw ends up in the same locals array as every other entry.
            PhpArray array = locals;
            // key holds the cw name until the width table is complete and stored at the end of the
            // initializer.
            IntStringKey key = new IntStringKey("cw");
            // Width table with exactly one entry per byte, 256 in all. Codes 0 to 31 and 127 to
            // 255 are built with Strings.chr, and the printable range is written as literal
            // one-character strings. The digits appear as integer keys 0 to 9 because PHP arrays
            // turn the numeric strings "0" to "9" into integer keys, so a lookup with the string
            // "5" still finds key 5. Every width is 421 except A, D, F and T, which are 195.
            // Example: ADFT measures 4 × 195 = 780 units, 7.8 points at size 10, while BCEG
            // measures 4 × 421 = 1684 units.
            PhpArray hash = new PhpArray(256) {
                {
                    Strings.chr(0),
                    421L
                },
                {
                    Strings.chr(1),
                    421L
                },
                {
                    Strings.chr(2),
                    421L
                },
                {
                    Strings.chr(3),
                    421L
                },
                {
                    Strings.chr(4),
                    421L
                },
                {
                    Strings.chr(5),
                    421L
                },
                {
                    Strings.chr(6),
                    421L
                },
                {
                    Strings.chr(7),
                    421L
                },
                {
                    Strings.chr(8),
                    421L
                },
                {
                    Strings.chr(9),
                    421L
                },
                {
                    Strings.chr(10),
                    421L
                },
                {
                    Strings.chr(11),
                    421L
                },
                {
                    Strings.chr(12),
                    421L
                },
                {
                    Strings.chr(13),
                    421L
                },
                {
                    Strings.chr(14),
                    421L
                },
                {
                    Strings.chr(15),
                    421L
                },
                {
                    Strings.chr(16),
                    421L
                },
                {
                    Strings.chr(17),
                    421L
                },
                {
                    Strings.chr(18),
                    421L
                },
                {
                    Strings.chr(19),
                    421L
                },
                {
                    Strings.chr(20),
                    421L
                },
                {
                    Strings.chr(21),
                    421L
                },
                {
                    Strings.chr(22),
                    421L
                },
                {
                    Strings.chr(23),
                    421L
                },
                {
                    Strings.chr(24),
                    421L
                },
                {
                    Strings.chr(25),
                    421L
                },
                {
                    Strings.chr(26),
                    421L
                },
                {
                    Strings.chr(27),
                    421L
                },
                {
                    Strings.chr(28),
                    421L
                },
                {
                    Strings.chr(29),
                    421L
                },
                {
                    Strings.chr(30),
                    421L
                },
                {
                    Strings.chr(31),
                    421L
                },
                {
                    " ",
                    421L
                },
                {
                    "!",
                    421L
                },
                {
                    "\"",
                    421L
                },
                {
                    "#",
                    421L
                },
                {
                    "$",
                    421L
                },
                {
                    "%",
                    421L
                },
                {
                    "&",
                    421L
                },
                {
                    "'",
                    421L
                },
                {
                    "(",
                    421L
                },
                {
                    ")",
                    421L
                },
                {
                    "*",
                    421L
                },
                {
                    "+",
                    421L
                },
                {
                    ",",
                    421L
                },
                {
                    "-",
                    421L
                },
                {
                    ".",
                    421L
                },
                {
                    "/",
                    421L
                },
                {
                    0L,
                    421L
                },
                {
                    1L,
                    421L
                },
                {
                    2L,
                    421L
                },
                {
                    3L,
                    421L
                },
                {
                    4L,
                    421L
                },
                {
                    5L,
                    421L
                },
                {
                    6L,
                    421L
                },
                {
                    7L,
                    421L
                },
                {
                    8L,
                    421L
                },
                {
                    9L,
                    421L
                },
                {
                    ":",
                    421L
                },
                {
                    ";",
                    421L
                },
                {
                    "<",
                    421L
                },
                {
                    "=",
                    421L
                },
                {
                    ">",
                    421L
                },
                {
                    "?",
                    421L
                },
                {
                    "@",
                    421L
                },
                {
                    "A",
                    195L
                },
                {
                    "B",
                    421L
                },
                {
                    "C",
                    421L
                },
                {
                    "D",
                    195L
                },
                {
                    "E",
                    421L
                },
                {
                    "F",
                    195L
                },
                {
                    "G",
                    421L
                },
                {
                    "H",
                    421L
                },
                {
                    "I",
                    421L
                },
                {
                    "J",
                    421L
                },
                {
                    "K",
                    421L
                },
                {
                    "L",
                    421L
                },
                {
                    "M",
                    421L
                },
                {
                    "N",
                    421L
                },
                {
                    "O",
                    421L
                },
                {
                    "P",
                    421L
                },
                {
                    "Q",
                    421L
                },
                {
                    "R",
                    421L
                },
                {
                    "S",
                    421L
                },
                {
                    "T",
                    195L
                },
                {
                    "U",
                    421L
                },
                {
                    "V",
                    421L
                },
                {
                    "W",
                    421L
                },
                {
                    "X",
                    421L
                },
                {
                    "Y",
                    421L
                },
                {
                    "Z",
                    421L
                },
                {
                    "[",
                    421L
                },
                {
                    "\\",
                    421L
                },
                {
                    "]",
                    421L
                },
                {
                    "^",
                    421L
                },
                {
                    "_",
                    421L
                },
                {
                    "`",
                    421L
                },
                {
                    CommonPhpArrayKeys.a,
                    421L
                },
                {
                    CommonPhpArrayKeys.b,
                    421L
                },
                {
                    CommonPhpArrayKeys.c,
                    421L
                },
                {
                    "d",
                    421L
                },
                {
                    "e",
                    421L
                },
                {
                    "f",
                    421L
                },
                {
                    "g",
                    421L
                },
                {
                    "h",
                    421L
                },
                {
                    CommonPhpArrayKeys.i,
                    421L
                },
                {
                    "j",
                    421L
                },
                {
                    "k",
                    421L
                },
                {
                    "l",
                    421L
                },
                {
                    "m",
                    421L
                },
                {
                    "n",
                    421L
                },
                {
                    "o",
                    421L
                },
                {
                    "p",
                    421L
                },
                {
                    CommonPhpArrayKeys.q,
                    421L
                },
                {
                    "r",
                    421L
                },
                {
                    "s",
                    421L
                },
                {
                    "t",
                    421L
                },
                {
                    "u",
                    421L
                },
                {
                    "v",
                    421L
                },
                {
                    "w",
                    421L
                },
                {
                    CommonPhpArrayKeys.x,
                    421L
                },
                {
                    "y",
                    421L
                },
                {
                    "z",
                    421L
                },
                {
                    "{",
                    421L
                },
                {
                    "|",
                    421L
                },
                {
                    "}",
                    421L
                },
                {
                    "~",
                    421L
                },
                {
                    Strings.chr(127),
                    421L
                },
                {
                    Strings.chr(128),
                    421L
                },
                {
                    Strings.chr(129),
                    421L
                },
                {
                    Strings.chr(130),
                    421L
                },
                {
                    Strings.chr(131),
                    421L
                },
                {
                    Strings.chr(132),
                    421L
                },
                {
                    Strings.chr(133),
                    421L
                },
                {
                    Strings.chr(134),
                    421L
                },
                {
                    Strings.chr(135),
                    421L
                },
                {
                    Strings.chr(136),
                    421L
                },
                {
                    Strings.chr(137),
                    421L
                },
                {
                    Strings.chr(138),
                    421L
                },
                {
                    Strings.chr(139),
                    421L
                },
                {
                    Strings.chr(140),
                    421L
                },
                {
                    Strings.chr(141),
                    421L
                },
                {
                    Strings.chr(142),
                    421L
                },
                {
                    Strings.chr(143),
                    421L
                },
                {
                    Strings.chr(144),
                    421L
                },
                {
                    Strings.chr(145),
                    421L
                },
                {
                    Strings.chr(146),
                    421L
                },
                {
                    Strings.chr(147),
                    421L
                },
                {
                    Strings.chr(148),
                    421L
                },
                {
                    Strings.chr(149),
                    421L
                },
                {
                    Strings.chr(150),
                    421L
                },
                {
                    Strings.chr(151),
                    421L
                },
                {
                    Strings.chr(152),
                    421L
                },
                {
                    Strings.chr(153),
                    421L
                },
                {
                    Strings.chr(154),
                    421L
                },
                {
                    Strings.chr(155),
                    421L
                },
                {
                    Strings.chr(156),
                    421L
                },
                {
                    Strings.chr(157),
                    421L
                },
                {
                    Strings.chr(158),
                    421L
                },
                {
                    Strings.chr(159),
                    421L
                },
                {
                    Strings.chr(160),
                    421L
                },
                {
                    Strings.chr(161),
                    421L
                },
                {
                    Strings.chr(162),
                    421L
                },
                {
                    Strings.chr(163),
                    421L
                },
                {
                    Strings.chr(164),
                    421L
                },
                {
                    Strings.chr(165),
                    421L
                },
                {
                    Strings.chr(166),
                    421L
                },
                {
                    Strings.chr(167),
                    421L
                },
                {
                    Strings.chr(168),
                    421L
                },
                {
                    Strings.chr(169),
                    421L
                },
                {
                    Strings.chr(170),
                    421L
                },
                {
                    Strings.chr(171),
                    421L
                },
                {
                    Strings.chr(172),
                    421L
                },
                {
                    Strings.chr(173),
                    421L
                },
                {
                    Strings.chr(174),
                    421L
                },
                {
                    Strings.chr(175),
                    421L
                },
                {
                    Strings.chr(176),
                    421L
                },
                {
                    Strings.chr(177),
                    421L
                },
                {
                    Strings.chr(178),
                    421L
                },
                {
                    Strings.chr(179),
                    421L
                },
                {
                    Strings.chr(180),
                    421L
                },
                {
                    Strings.chr(181),
                    421L
                },
                {
                    Strings.chr(182),
                    421L
                },
                {
                    Strings.chr(183),
                    421L
                },
                {
                    Strings.chr(184),
                    421L
                },
                {
                    Strings.chr(185),
                    421L
                },
                {
                    Strings.chr(186),
                    421L
                },
                {
                    Strings.chr(187),
                    421L
                },
                {
                    Strings.chr(188),
                    421L
                },
                {
                    Strings.chr(189),
                    421L
                },
                {
                    Strings.chr(190),
                    421L
                },
                {
                    Strings.chr(191),
                    421L
                },
                {
                    Strings.chr(192),
                    421L
                },
                {
                    Strings.chr(193),
                    421L
                },
                {
                    Strings.chr(194),
                    421L
                },
                {
                    Strings.chr(195),
                    421L
                },
                {
                    Strings.chr(196),
                    421L
                },
                {
                    Strings.chr(197),
                    421L
                },
                {
                    Strings.chr(198),
                    421L
                },
                {
                    Strings.chr(199),
                    421L
                },
                {
                    Strings.chr(200),
                    421L
                },
                {
                    Strings.chr(201),
                    421L
                },
                {
                    Strings.chr(202),
                    421L
                },
                {
                    Strings.chr(203),
                    421L
                },
                {
                    Strings.chr(204),
                    421L
                },
                {
                    Strings.chr(205),
                    421L
                },
                {
                    Strings.chr(206),
                    421L
                },
                {
                    Strings.chr(207),
                    421L
                },
                {
                    Strings.chr(208),
                    421L
                },
                {
                    Strings.chr(209),
                    421L
                },
                {
                    Strings.chr(210),
                    421L
                },
                {
                    Strings.chr(211),
                    421L
                },
                {
                    Strings.chr(212),
                    421L
                },
                {
                    Strings.chr(213),
                    421L
                },
                {
                    Strings.chr(214),
                    421L
                },
                {
                    Strings.chr(215),
                    421L
                },
                {
                    Strings.chr(216),
                    421L
                },
                {
                    Strings.chr(217),
                    421L
                },
                {
                    Strings.chr(218),
                    421L
                },
                {
                    Strings.chr(219),
                    421L
                },
                {
                    Strings.chr(220),
                    421L
                },
                {
                    Strings.chr(221),
                    421L
                },
                {
                    Strings.chr(222),
                    421L
                },
                {
                    Strings.chr(223),
                    421L
                },
                {
                    Strings.chr(224),
                    421L
                },
                {
                    Strings.chr(225),
                    421L
                },
                {
                    Strings.chr(226),
                    421L
                },
                {
                    Strings.chr(227),
                    421L
                },
                {
                    Strings.chr(228),
                    421L
                },
                {
                    Strings.chr(229),
                    421L
                },
                {
                    Strings.chr(230),
                    421L
                },
                {
                    Strings.chr(231),
                    421L
                },
                {
                    Strings.chr(232),
                    421L
                },
                {
                    Strings.chr(233),
                    421L
                },
                {
                    Strings.chr(234),
                    421L
                },
                {
                    Strings.chr(235),
                    421L
                },
                {
                    Strings.chr(236),
                    421L
                },
                {
                    Strings.chr(237),
                    421L
                },
                {
                    Strings.chr(238),
                    421L
                },
                {
                    Strings.chr(239),
                    421L
                },
                {
                    Strings.chr(240),
                    421L
                },
                {
                    Strings.chr(241),
                    421L
                },
                {
                    Strings.chr(242),
                    421L
                },
                {
                    Strings.chr(243),
                    421L
                },
                {
                    Strings.chr(244),
                    421L
                },
                {
                    Strings.chr(245),
                    421L
                },
                {
                    Strings.chr(246),
                    421L
                },
                {
                    Strings.chr(247),
                    421L
                },
                {
                    Strings.chr(248),
                    421L
                },
                {
                    Strings.chr(249),
                    421L
                },
                {
                    Strings.chr(250),
                    421L
                },
                {
                    Strings.chr(251),
                    421L
                },
                {
                    Strings.chr(252),
                    421L
                },
                {
                    Strings.chr(253),
                    421L
                },
                {
                    Strings.chr(254),
                    421L
                },
                {
                    Strings.chr(255),
                    421L
                }
            };
            // The finished table is stored as cw through the alias. It is a new PhpArray on every
            // call, so nothing is shared with earlier calls through cw.
            array.SetItemValue(key, ((PhpValue)hash));
            // enc names cp1252 as the byte encoding that the single-byte keys of cw and uv follow.
            // The Unicode map below matches that code page byte for byte.
            locals.SetItemValue(new IntStringKey("enc"), "cp1252");
            // uv gets the result of UnicodeMap.DeepCopy(), the same way desc gets one of
            // FontDescriptor.
            locals.SetItemValue(new IntStringKey("uv"), ((PhpValue)UnicodeMap.DeepCopy()));
            // file names the font program the reader embeds. In FPDF's layout, the .z suffix marks
            // its data as already compressed, and originalsize on the next line gives its length
            // before compression.
            locals.SetItemValue(new IntStringKey("file"), "USPSIMBStandard.z");
            // 1092 is the uncompressed length of the font program in bytes. If USPSIMBStandard.z
            // is replaced, this value has to change with it, because the two must agree.
            locals.SetItemValue(new IntStringKey("originalsize"), 1092L);
            // subsetted true marks the embedded font program as a subset of the font's glyphs
            // rather than the full font.
            locals.SetItemValue(new IntStringKey("subsetted"), true);
            // Returns 1 on every call, the value a PHP include yields for a script that has no
            // return statement. No path here returns anything else.
            return 1L;
        }

        /// <summary>
        /// Runs once, before either static field is first used. It builds the descriptor template
        /// and then the Unicode map, and assigns each field only after its array is fully built, so
        /// neither field is ever observed half filled.
        /// </summary>
        static UspsImbStandardFont() {
            // FontBBox is kept as ready-made PDF array text, "[45 -331 136 331]" as left, bottom,
            // right and top, not as numbers, so it must stay valid PDF syntax if edited. Flags 32
            // is 2^5, bit 6 of the PDF font flags. MissingWidth 421 equals the width of all cw
            // entries except the four at 195.
            PhpArray hash = new PhpArray(8) {
                {
                    "Ascent",
                    500L
                },
                {
                    "Descent",
                    -500L
                },
                {
                    "CapHeight",
                    500L
                },
                {
                    "Flags",
                    32L
                },
                {
                    "FontBBox",
                    "[45 -331 136 331]"
                },
                {
                    "ItalicAngle",
                    0L
                },
                {
                    "StemV",
                    70L
                },
                {
                    "MissingWidth",
                    421L
                }
            };
            // FontDescriptor is assigned only now, once all eight entries are in place.
            FontDescriptor = hash;
            // hash2 becomes UnicodeMap, and its capacity of 25 equals the number of keys added
            // below. The first entry maps byte 0 to the range [0, 128], covering bytes 0 to 127 as
            // code points 0 to 127, so the whole lower half of the byte range needs only one
            // entry.
            PhpArray hash2 = new PhpArray(25) {
                {
                    0L,
                    new PhpArray(2) {
                        {
                            0L
                        },
                        {
                            128L
                        }
                    }
                }
            };
            // Bytes 128 to 159 are where cp1252 differs from ISO 8859-1, so most of them are
            // listed one by one with their own code point; byte 128, for instance, maps to 8364.
            hash2.Add(128L, 8364L);
            // Key 129 is left out. It is one of the five cp1252 bytes with no assigned character
            // (129, 141, 143, 144, 157), and none of those bytes gets a uv entry.
            hash2.Add(130L, 8218L);
            hash2.Add(131L, 402L);
            hash2.Add(132L, 8222L);
            hash2.Add(133L, 8230L);
            // hash5 is an alias of hash2, used to add the range entry for key2; the later hash7,
            // hash9, hash11 and hash13 aliases work the same way.
            PhpArray hash5 = hash2;
            IntStringKey key2 = 134L;
            // The pair [8224, 2] is a range, not a single code point: bytes 134 and 135 map to
            // 8224 and 8225, which is why no key 135 is added.
            PhpArray hash6 = new PhpArray(2);
            hash6.Add(8224L);
            hash6.Add(2L);
            hash5.Add(key2, hash6);
            // Key 136 follows directly after the two-byte range that began at 134.
            hash2.Add(136L, 710L);
            hash2.Add(137L, 8240L);
            hash2.Add(138L, 352L);
            hash2.Add(139L, 8249L);
            hash2.Add(140L, 338L);
            // Key 141 is skipped between 140 and 142, and 143 and 144 are skipped after 142, for
            // the unassigned bytes listed above.
            hash2.Add(142L, 381L);
            PhpArray hash7 = hash2;
            IntStringKey key3 = 145L;
            // Range [8216, 2] at key 145 covers bytes 145 and 146 as 8216 and 8217.
            PhpArray hash8 = new PhpArray(2);
            hash8.Add(8216L);
            hash8.Add(2L);
            hash7.Add(key3, hash8);
            PhpArray hash9 = hash2;
            IntStringKey key4 = 147L;
            // Range [8220, 2] at key 147 covers bytes 147 and 148, so the next single key is 149.
            PhpArray hash10 = new PhpArray(2);
            hash10.Add(8220L);
            hash10.Add(2L);
            hash9.Add(key4, hash10);
            hash2.Add(149L, 8226L);
            PhpArray hash11 = hash2;
            IntStringKey key5 = 150L;
            // Range [8211, 2] at key 150 covers bytes 150 and 151, so the next key is 152.
            PhpArray hash12 = new PhpArray(2);
            hash12.Add(8211L);
            hash12.Add(2L);
            hash11.Add(key5, hash12);
            hash2.Add(152L, 732L);
            hash2.Add(153L, 8482L);
            hash2.Add(154L, 353L);
            hash2.Add(155L, 8250L);
            hash2.Add(156L, 339L);
            // Key 157 is skipped between 156 and 158, the last unassigned byte of the five.
            hash2.Add(158L, 382L);
            hash2.Add(159L, 376L);
            PhpArray hash13 = hash2;
            IntStringKey key6 = 160L;
            // The last range starts at byte 160 with count 96. Since 160 + 96 = 256, bytes 160 to
            // 255 map to the same code points and the range ends exactly at the top of the byte
            // range.
            PhpArray hash14 = new PhpArray(2);
            hash14.Add(160L);
            hash14.Add(96L);
            hash13.Add(key6, hash14);
            // UnicodeMap is set only after all 25 keys have been added.
            UnicodeMap = hash2;
        }

        /// <summary>
        /// Makes the same call as PopulateFontData with the same arguments and adds no behaviour of
        /// its own; its long result of 1 is handed back as a PhpValue for callers that take that
        /// type.
        /// </summary>
        public static PhpValue PopulateFontDataValue(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle scope) {
            return PopulateFontData(ctx, locals, @this, scope);
        }
    }

    #endregion
}
