/*
 * Fills a PHP variable table with the metrics of one TrueType font, so that the script that
 * includes it can read them as ordinary variables. FillFontMetrics first calls ctx.OnInclude for
 * this script's class. It then writes eleven entries into the caller's locals array: scalar
 * settings, a copy of the shared FontDescriptor, a 256-entry width table built inline, an encoding
 * name, a copy of the shared UnicodeMap, and the name and size of a font file. The two static
 * arrays are shared by every call, so the method hands out deep copies and never the arrays
 * themselves. It returns 1 as the include result, and FillFontMetricsValue only boxes that number
 * into a PhpValue.
 */
using System;
using Pchp.Core;
using Pchp.Library;

namespace j
{
#pragma warning disable 219, 162

/// <summary>Abstract container for class <c>___global_scope___class_free3of9_php</c>.</summary>
[Script("fpdf/font/free3of9.php", 637723138855077130L)]
public abstract class free3of9_php
{

public static long FillFontMetrics(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle @static)
{
// The include is reported to the context before any variable is set; the generic argument
// identifies the script by this class.
ctx.OnInclude<global::j.free3of9_php>();
// type and name are plain string values, so they are stored directly with no copy, unlike desc and
// uv.
locals.SetItemValue(new IntStringKey("type"),(PhpValue)("TrueType"));
locals.SetItemValue(new IntStringKey("name"),(PhpValue)("New"));
// DeepCopy leaves the static FontDescriptor untouched: if the includer edits desc, for example its
// MissingWidth, the next call still starts from 383. In that descriptor, Ascent and CapHeight
// equal the top of FontBBox (752) and Descent equals its bottom (0). The box's right edge of 357
// lies below the 383 advance that every byte gets in cw.
locals.SetItemValue(new IntStringKey("desc"),(PhpValue)(global::j.free3of9_php.FontDescriptor.DeepCopy()));
// Both of these entries are the integer 0 rather than arrays, so, like type and name, they need no
// copy.
locals.SetItemValue(new IntStringKey("up"),(PhpValue)(0L));
locals.SetItemValue(new IntStringKey("ut"),(PhpValue)(0L));
// yy_var_temp_0 is only a second reference to locals; the width table is stored through it once it
// is complete.
PhpArray yy_var_temp_0 =locals;
// Every width in this table is 383, the same as MissingWidth in FontDescriptor, so a byte found in
// the table and one that is absent measure the same. If widths are read as thousandths of the font
// size, ten characters at size 12 take 10 × 383 × 12 / 1000 = 45.96 units.
IntStringKey yyk0 = new IntStringKey("cw");
// The capacity of 256 matches the number of Add calls that follow, one per byte value: 32 control
// bytes, 95 printable characters from space to tilde, and 129 bytes from 127 to 255. All 256 keys
// are distinct, so each Add creates a new entry.
PhpArray yyval0 = new PhpArray(256);
// Bytes 0 to 31 have no printable literal, so their one-character keys come from Strings.chr.
// chr(0) is the single NUL character, which is not the same key as the integer 0 added later for
// the digit character.
yyval0.Add(new IntStringKey(Strings.chr(0L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(1L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(2L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(3L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(4L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(5L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(6L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(7L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(8L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(9L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(10L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(11L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(12L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(13L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(14L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(15L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(16L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(17L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(18L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(19L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(20L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(21L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(22L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(23L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(24L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(25L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(26L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(27L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(28L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(29L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(30L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(31L)), (PhpValue)(383L));
// From the space character up to the tilde, keys are written as literal one-character strings in
// byte order; quote and backslash are escaped only because of C# string syntax.
yyval0.Add(new IntStringKey(" "), (PhpValue)(383L));
yyval0.Add(new IntStringKey("!"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("\""), (PhpValue)(383L));
yyval0.Add(new IntStringKey("#"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("$"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("%"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("&"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("'"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("("), (PhpValue)(383L));
yyval0.Add(new IntStringKey(")"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("*"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("+"), (PhpValue)(383L));
yyval0.Add(new IntStringKey(","), (PhpValue)(383L));
yyval0.Add(new IntStringKey("-"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("."), (PhpValue)(383L));
yyval0.Add(new IntStringKey("/"), (PhpValue)(383L));
// The digits 0 to 9 appear as integer keys because PHP arrays store the one-character string keys
// "0" to "9" as integers. A width lookup with the character '7' is therefore normalised to the key
// 7L and finds this entry.
yyval0.Add(new IntStringKey(0L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(1L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(2L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(3L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(4L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(5L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(6L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(7L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(8L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(9L), (PhpValue)(383L));
yyval0.Add(new IntStringKey(":"), (PhpValue)(383L));
yyval0.Add(new IntStringKey(";"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("<"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("="), (PhpValue)(383L));
yyval0.Add(new IntStringKey(">"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("?"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("@"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("A"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("B"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("C"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("D"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("E"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("F"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("G"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("H"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("I"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("J"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("K"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("L"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("M"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("N"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("O"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("P"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("Q"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("R"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("S"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("T"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("U"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("V"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("W"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("X"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("Y"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("Z"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("["), (PhpValue)(383L));
yyval0.Add(new IntStringKey("\\"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("]"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("^"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("_"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("`"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("a"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("b"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("c"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("d"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("e"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("f"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("g"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("h"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("i"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("j"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("k"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("l"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("m"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("n"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("o"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("p"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("q"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("r"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("s"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("t"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("u"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("v"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("w"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("x"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("y"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("z"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("{"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("|"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("}"), (PhpValue)(383L));
yyval0.Add(new IntStringKey("~"), (PhpValue)(383L));
// Bytes 127 to 255 return to Strings.chr, so each key is the one-byte string whose code equals the
// argument; with enc set to cp1252 below, these are the upper half of that code page.
yyval0.Add(new IntStringKey(Strings.chr(127L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(128L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(129L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(130L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(131L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(132L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(133L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(134L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(135L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(136L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(137L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(138L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(139L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(140L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(141L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(142L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(143L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(144L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(145L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(146L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(147L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(148L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(149L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(150L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(151L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(152L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(153L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(154L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(155L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(156L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(157L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(158L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(159L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(160L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(161L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(162L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(163L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(164L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(165L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(166L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(167L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(168L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(169L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(170L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(171L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(172L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(173L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(174L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(175L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(176L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(177L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(178L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(179L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(180L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(181L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(182L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(183L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(184L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(185L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(186L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(187L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(188L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(189L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(190L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(191L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(192L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(193L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(194L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(195L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(196L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(197L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(198L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(199L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(200L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(201L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(202L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(203L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(204L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(205L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(206L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(207L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(208L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(209L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(210L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(211L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(212L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(213L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(214L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(215L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(216L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(217L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(218L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(219L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(220L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(221L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(222L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(223L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(224L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(225L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(226L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(227L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(228L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(229L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(230L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(231L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(232L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(233L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(234L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(235L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(236L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(237L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(238L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(239L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(240L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(241L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(242L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(243L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(244L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(245L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(246L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(247L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(248L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(249L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(250L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(251L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(252L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(253L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(254L)), (PhpValue)(383L));
yyval0.Add(new IntStringKey(Strings.chr(255L)), (PhpValue)(383L));
// The table is stored under cw only after all 256 entries exist, replacing any earlier cw in
// locals. Unlike desc and uv, it is a fresh array on every call, so it needs no copy.
yy_var_temp_0.SetItemValue(yyk0,(PhpValue)(yyval0));
// enc names the code page whose byte values are the keys of cw and uv, so it must stay consistent
// with both tables if either is changed.
locals.SetItemValue(new IntStringKey("enc"),(PhpValue)("cp1252"));
// As with desc, DeepCopy keeps the shared UnicodeMap unchanged if the includer edits uv, including
// the nested [start, count] arrays inside it.
locals.SetItemValue(new IntStringKey("uv"),(PhpValue)(global::j.free3of9_php.UnicodeMap.DeepCopy()));
// file and originalsize are stored as given; nothing here opens the file or checks that 4848
// matches its size.
locals.SetItemValue(new IntStringKey("file"),(PhpValue)("free3of9.z"));
locals.SetItemValue(new IntStringKey("originalsize"),(PhpValue)(4848L));
// subsetted is the boolean true, not the integer 1, so strict comparisons against true succeed.
locals.SetItemValue(new IntStringKey("subsetted"),(PhpValue)(true));
// Returning 1 matches what a PHP include yields for a script with no return statement of its own,
// so the caller sees the usual success value.
return ((long)(1L));
} // FillFontMetrics

// Static fields:
static internal PhpArray FontDescriptor = new PhpArray(8) {{new IntStringKey("Ascent"),752L},{new IntStringKey("Descent"),0L},{new IntStringKey("CapHeight"),752L},{new IntStringKey("Flags"),32L},{new IntStringKey("FontBBox"),"[0 0 357 752]"},{new IntStringKey("ItalicAngle"),0L},{new IntStringKey("StemV"),70L},{new IntStringKey("MissingWidth"),383L}};
/// <summary>
/// Maps byte codes to Unicode code points in two forms: a plain number maps a single byte, and a
/// two-element [start, count] array maps count consecutive bytes starting at start. The gaps
/// between keys bear this out: key 134 holds [8224, 2] and the next key is 136, so byte 135 maps to
/// 8225. Key 0 holds [0, 128], covering bytes 0 to 127, and key 160 holds [160, 96], covering 160
/// to 255. Bytes 129, 141, 143, 144 and 157 fall in no entry; the 25 entries match the capacity.
/// </summary>
static internal PhpArray UnicodeMap = new PhpArray(25) {{(IntStringKey)0L,new PhpArray(2) { { (PhpValue)0L }, { (PhpValue)128L } }},{(IntStringKey)128L,8364L},{(IntStringKey)130L,8218L},{(IntStringKey)131L,402L},{(IntStringKey)132L,8222L},{(IntStringKey)133L,8230L},{(IntStringKey)134L,new PhpArray(2) { { (PhpValue)8224L }, { (PhpValue)2L } }},{(IntStringKey)136L,710L},{(IntStringKey)137L,8240L},{(IntStringKey)138L,352L},{(IntStringKey)139L,8249L},{(IntStringKey)140L,338L},{(IntStringKey)142L,381L},{(IntStringKey)145L,new PhpArray(2) { { (PhpValue)8216L }, { (PhpValue)2L } }},{(IntStringKey)147L,new PhpArray(2) { { (PhpValue)8220L }, { (PhpValue)2L } }},{(IntStringKey)149L,8226L},{(IntStringKey)150L,new PhpArray(2) { { (PhpValue)8211L }, { (PhpValue)2L } }},{(IntStringKey)152L,732L},{(IntStringKey)153L,8482L},{(IntStringKey)154L,353L},{(IntStringKey)155L,8250L},{(IntStringKey)156L,339L},{(IntStringKey)158L,382L},{(IntStringKey)159L,376L},{(IntStringKey)160L,new PhpArray(2) { { (PhpValue)160L }, { (PhpValue)96L } }}};

#region Explicit ScriptBody

/// <summary><c>FillFontMetrics</c> wrapper.</summary>
public static PhpValue FillFontMetricsValue(Context ___ctx, PhpArray ___locals, object @this, RuntimeTypeHandle @static) {return (PhpValue)FillFontMetrics(___ctx, ___locals, @this, @static);}

#endregion

} // class free3of9_php

#pragma warning restore 219, 162
} // namespace
