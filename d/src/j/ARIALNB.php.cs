/*
 * Defines the metrics of the ArialNarrow-Bold TrueType font for the PHP script
 * fpdf/font/ARIALNB.php by writing fixed values into the including scope's variable table. The
 * static constructor builds two shared arrays once: a descriptor keyed by PDF font-descriptor
 * names, and a map from cp1252 byte codes to Unicode code points. BuildFontDefinition stores those
 * two arrays, after passing each through DeepCopy, together with a new 256-entry width table and
 * several scalar settings. RunAsValue calls BuildFontDefinition and returns its integer result as
 * a PhpValue. Nothing is read back or changed between calls, so every run writes the same keys
 * with the same values.
 */
using Pchp.Core;
using Pchp.Core.Reflection;
namespace j{
/// <summary>ARIALNB.php</summary>
[Pchp.Core.ScriptAttribute("fpdf/font/ARIALNB.php", 637723203836290261L)]
public abstract class ARIALNB_php
{
/// <summary>
/// Eight-entry descriptor set once by the static constructor and only read afterwards.
/// BuildFontDefinition never stores this instance directly; it stores only the result of DeepCopy
/// on it.
/// </summary>
internal static PhpArray FontDescriptor;
/// <summary>
/// Sparse map from cp1252 byte codes to Unicode. A key holds either a single code point or a
/// two-element array of a start code point and a count that covers consecutive codes. It is set
/// once by the static constructor.
/// </summary>
internal static PhpArray CodepageToUnicode;
public static long @BuildFontDefinition(Context @ctx, PhpArray @locals, object @this, System.RuntimeTypeHandle @static)
{
// Called before any variable is written, so the context is told of this include even if a later
// step throws.
ctx.OnInclude< ARIALNB_php >();
@locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.type, "TrueType");
@locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.name, "ArialNarrow-Bold");
// desc gets the result of DeepCopy on the shared descriptor instead of the static array itself,
// which keeps the field that all calls share out of the script's variables.
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"desc")), @FontDescriptor.DeepCopy());
// up and ut are literal integers. Nothing here derives them from the descriptor or the widths.
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"up")), -106L);
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"ut")), 73L);
// The capacity of 256 equals the entries added below: 32 control codes (0-31), 95 printable codes
// (32-126) and 129 upper codes (127-255) give 32 + 95 + 129 = 256, one width per byte value.
PhpArray widths = new PhpArray(256);
// Codes 0-31 are keyed by chr(n), the one-byte string for that code, because they have no
// printable literal. Each gets 228, the same value as the descriptor's MissingWidth.
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(0), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(1), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(2), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(3), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(4), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(5), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(6), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(7), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(8), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(9), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(10), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(11), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(12), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(13), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(14), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(15), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(16), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(17), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(18), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(19), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(20), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(21), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(22), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(23), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(24), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(25), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(26), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(27), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(28), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(29), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(30), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(31), 228L);
// From the space (code 32) through '~' (code 126), keys are written as one-character literals.
// They are still added in byte order, so the table stays ordered by code.
widths.Add(new Pchp.Core.IntStringKey(@" "), 228L);
widths.Add(new Pchp.Core.IntStringKey(@"!"), 273L);
// In a verbatim C# string a doubled quote stands for one quote character, so this key is the
// single character ".
widths.Add(new Pchp.Core.IntStringKey(@""""), 389L);
widths.Add(new Pchp.Core.IntStringKey(@"#"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"$"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"%"), 729L);
widths.Add(new Pchp.Core.IntStringKey(@"&"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"'"), 195L);
widths.Add(new Pchp.Core.IntStringKey(@"("), 273L);
widths.Add(new Pchp.Core.IntStringKey(@")"), 273L);
widths.Add(new Pchp.Core.IntStringKey(@"*"), 319L);
widths.Add(new Pchp.Core.IntStringKey(@"+"), 479L);
widths.Add(new Pchp.Core.IntStringKey(@","), 228L);
widths.Add(new Pchp.Core.IntStringKey(@"-"), 273L);
widths.Add(new Pchp.Core.IntStringKey(@"."), 228L);
widths.Add(new Pchp.Core.IntStringKey(@"/"), 228L);
// PHP treats numeric string keys such as "0".."9" as integers. These integer keys are therefore
// the entries a lookup by the digit characters reaches. Every digit has width 456.
widths.Add(new Pchp.Core.IntStringKey(0L), 456L);
widths.Add(new Pchp.Core.IntStringKey(1L), 456L);
widths.Add(new Pchp.Core.IntStringKey(2L), 456L);
widths.Add(new Pchp.Core.IntStringKey(3L), 456L);
widths.Add(new Pchp.Core.IntStringKey(4L), 456L);
widths.Add(new Pchp.Core.IntStringKey(5L), 456L);
widths.Add(new Pchp.Core.IntStringKey(6L), 456L);
widths.Add(new Pchp.Core.IntStringKey(7L), 456L);
widths.Add(new Pchp.Core.IntStringKey(8L), 456L);
widths.Add(new Pchp.Core.IntStringKey(9L), 456L);
widths.Add(new Pchp.Core.IntStringKey(@":"), 273L);
widths.Add(new Pchp.Core.IntStringKey(@";"), 273L);
widths.Add(new Pchp.Core.IntStringKey(@"<"), 479L);
widths.Add(new Pchp.Core.IntStringKey(@"="), 479L);
widths.Add(new Pchp.Core.IntStringKey(@">"), 479L);
widths.Add(new Pchp.Core.IntStringKey(@"?"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"@"), 800L);
// String widths are sums of these entries. For example, "Hi" gives 592 for H plus 228 for i, which
// is 820.
widths.Add(new Pchp.Core.IntStringKey(@"A"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"B"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"C"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"D"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"E"), 547L);
widths.Add(new Pchp.Core.IntStringKey(@"F"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"G"), 638L);
widths.Add(new Pchp.Core.IntStringKey(@"H"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"I"), 228L);
widths.Add(new Pchp.Core.IntStringKey(@"J"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"K"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"L"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"M"), 683L);
widths.Add(new Pchp.Core.IntStringKey(@"N"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"O"), 638L);
widths.Add(new Pchp.Core.IntStringKey(@"P"), 547L);
widths.Add(new Pchp.Core.IntStringKey(@"Q"), 638L);
widths.Add(new Pchp.Core.IntStringKey(@"R"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"S"), 547L);
widths.Add(new Pchp.Core.IntStringKey(@"T"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"U"), 592L);
widths.Add(new Pchp.Core.IntStringKey(@"V"), 547L);
widths.Add(new Pchp.Core.IntStringKey(@"W"), 774L);
widths.Add(new Pchp.Core.IntStringKey(@"X"), 547L);
widths.Add(new Pchp.Core.IntStringKey(@"Y"), 547L);
widths.Add(new Pchp.Core.IntStringKey(@"Z"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"["), 273L);
// A verbatim string, so this key is one backslash character.
widths.Add(new Pchp.Core.IntStringKey(@"\"), 228L);
widths.Add(new Pchp.Core.IntStringKey(@"]"), 273L);
widths.Add(new Pchp.Core.IntStringKey(@"^"), 479L);
widths.Add(new Pchp.Core.IntStringKey(@"_"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"`"), 273L);
widths.Add(Pchp.Core.CommonPhpArrayKeys.a, 456L);
widths.Add(Pchp.Core.CommonPhpArrayKeys.b, 501L);
widths.Add(Pchp.Core.CommonPhpArrayKeys.c, 456L);
widths.Add(new Pchp.Core.IntStringKey(@"d"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"e"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"f"), 273L);
widths.Add(new Pchp.Core.IntStringKey(@"g"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"h"), 501L);
widths.Add(Pchp.Core.CommonPhpArrayKeys.i, 228L);
widths.Add(new Pchp.Core.IntStringKey(@"j"), 228L);
widths.Add(new Pchp.Core.IntStringKey(@"k"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"l"), 228L);
widths.Add(new Pchp.Core.IntStringKey(@"m"), 729L);
widths.Add(new Pchp.Core.IntStringKey(@"n"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"o"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"p"), 501L);
widths.Add(Pchp.Core.CommonPhpArrayKeys.q, 501L);
widths.Add(new Pchp.Core.IntStringKey(@"r"), 319L);
widths.Add(new Pchp.Core.IntStringKey(@"s"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"t"), 273L);
widths.Add(new Pchp.Core.IntStringKey(@"u"), 501L);
widths.Add(new Pchp.Core.IntStringKey(@"v"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"w"), 638L);
widths.Add(Pchp.Core.CommonPhpArrayKeys.x, 456L);
widths.Add(new Pchp.Core.IntStringKey(@"y"), 456L);
widths.Add(new Pchp.Core.IntStringKey(@"z"), 410L);
widths.Add(new Pchp.Core.IntStringKey(@"{"), 319L);
widths.Add(new Pchp.Core.IntStringKey(@"|"), 230L);
widths.Add(new Pchp.Core.IntStringKey(@"}"), 319L);
widths.Add(new Pchp.Core.IntStringKey(@"~"), 479L);
// From 127 up, keys go back to chr(n). Code 127 and the cp1252 codes with no character (129, 141,
// 143, 144 and 157) get 228, like the control codes.
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(127), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(128), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(129), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(130), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(131), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(132), 410L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(133), 820L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(134), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(135), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(136), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(137), 820L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(138), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(139), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(140), 820L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(141), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(142), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(143), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(144), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(145), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(146), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(147), 410L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(148), 410L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(149), 287L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(150), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(151), 820L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(152), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(153), 820L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(154), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(155), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(156), 774L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(157), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(158), 410L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(159), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(160), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(161), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(162), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(163), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(164), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(165), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(166), 230L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(167), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(168), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(169), 604L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(170), 303L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(171), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(172), 479L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(173), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(174), 604L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(175), 500L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(176), 400L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(177), 549L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(178), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(179), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(180), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(181), 576L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(182), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(183), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(184), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(185), 273L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(186), 299L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(187), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(188), 684L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(189), 684L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(190), 684L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(191), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(192), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(193), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(194), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(195), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(196), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(197), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(198), 820L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(199), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(200), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(201), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(202), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(203), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(204), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(205), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(206), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(207), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(208), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(209), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(210), 638L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(211), 638L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(212), 638L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(213), 638L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(214), 638L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(215), 479L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(216), 638L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(217), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(218), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(219), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(220), 592L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(221), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(222), 547L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(223), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(224), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(225), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(226), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(227), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(228), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(229), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(230), 729L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(231), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(232), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(233), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(234), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(235), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(236), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(237), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(238), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(239), 228L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(240), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(241), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(242), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(243), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(244), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(245), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(246), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(247), 549L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(248), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(249), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(250), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(251), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(252), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(253), 456L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(254), 501L);
widths.Add((Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(255), 456L);
// cw is stored only after all 256 entries are in place. The array is created anew on every call,
// so separate runs never share it.
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"cw")), widths);
// enc names the code page that the byte keys of cw and the keys of uv follow.
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"enc")), "cp1252");
// uv gets the result of DeepCopy on the shared map, in the same way desc does.
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"uv")), @CodepageToUnicode.DeepCopy());
// file is only a name. This script neither opens it nor checks that originalsize matches it.
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"file")), "ARIALNB.z");
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"originalsize")), 53088L);
@locals.SetItemValue((new Pchp.Core.IntStringKey(@"subsetted")), true);
// A fixed 1, whatever was written. No path here returns anything else.
return 1L;
}
/// <summary>Initializes <see cref="ARIALNB_php"/> fields.</summary>
static ARIALNB_php()
{
// A static constructor runs once, before the type is first used, so both shared arrays exist
// before BuildFontDefinition reads them.
PhpArray tmp1;
// The capacity of 8 matches the eight keys added.
tmp1 = new PhpArray(8);
tmp1.Add((new Pchp.Core.IntStringKey(@"Ascent")), 728L);
tmp1.Add((new Pchp.Core.IntStringKey(@"Descent")), -210L);
tmp1.Add((new Pchp.Core.IntStringKey(@"CapHeight")), 728L);
// In PDF font flags, 32 is bit 6, Nonsymbolic, and it is the only bit set here.
tmp1.Add((new Pchp.Core.IntStringKey(@"Flags")), 32L);
// Kept as a string already in PDF array syntax: lower-left x and y, then upper-right x and y.
tmp1.Add((new Pchp.Core.IntStringKey(@"FontBBox")), "[-137 -307 1000 1109]");
tmp1.Add((new Pchp.Core.IntStringKey(@"ItalicAngle")), 0L);
tmp1.Add((new Pchp.Core.IntStringKey(@"StemV")), 120L);
// 228 is the width the table above gives the control codes and undefined codes, so characters
// without a width and those entries agree.
tmp1.Add((new Pchp.Core.IntStringKey(@"MissingWidth")), 228L);
FontDescriptor = tmp1;
PhpArray tmp2;
// The capacity of 25 equals the number of keys added below.
tmp2 = new PhpArray(25);
// 0 maps to [0, 128], a start of 0 and a count of 128, so codes 0-127 map to the same code points.
tmp2.Add(new Pchp.Core.IntStringKey(0L), new PhpArray(2){0L,128L});
// cp1252 byte 128 is the euro sign, U+20AC, which is 8364 in decimal.
tmp2.Add(new Pchp.Core.IntStringKey(128L), 8364L);
tmp2.Add(new Pchp.Core.IntStringKey(130L), 8218L);
tmp2.Add(new Pchp.Core.IntStringKey(131L), 402L);
tmp2.Add(new Pchp.Core.IntStringKey(132L), 8222L);
tmp2.Add(new Pchp.Core.IntStringKey(133L), 8230L);
// The pair [8224, 2] covers two codes: 134 maps to 8224 and 135 maps to 8225. That is why 135 has
// no key of its own.
tmp2.Add(new Pchp.Core.IntStringKey(134L), new PhpArray(2){8224L,2L});
tmp2.Add(new Pchp.Core.IntStringKey(136L), 710L);
tmp2.Add(new Pchp.Core.IntStringKey(137L), 8240L);
tmp2.Add(new Pchp.Core.IntStringKey(138L), 352L);
tmp2.Add(new Pchp.Core.IntStringKey(139L), 8249L);
tmp2.Add(new Pchp.Core.IntStringKey(140L), 338L);
// Byte 141 has no character in cp1252, so no key lies between 140 and 142. The same holds for 129,
// 143, 144 and 157.
tmp2.Add(new Pchp.Core.IntStringKey(142L), 381L);
// [8216, 2] maps 145 to 8216 and 146 to 8217. Likewise 147 and 148 are covered by the next pair,
// and 150 and 151 by the pair after that.
tmp2.Add(new Pchp.Core.IntStringKey(145L), new PhpArray(2){8216L,2L});
tmp2.Add(new Pchp.Core.IntStringKey(147L), new PhpArray(2){8220L,2L});
tmp2.Add(new Pchp.Core.IntStringKey(149L), 8226L);
tmp2.Add(new Pchp.Core.IntStringKey(150L), new PhpArray(2){8211L,2L});
tmp2.Add(new Pchp.Core.IntStringKey(152L), 732L);
tmp2.Add(new Pchp.Core.IntStringKey(153L), 8482L);
tmp2.Add(new Pchp.Core.IntStringKey(154L), 353L);
tmp2.Add(new Pchp.Core.IntStringKey(155L), 8250L);
tmp2.Add(new Pchp.Core.IntStringKey(156L), 339L);
tmp2.Add(new Pchp.Core.IntStringKey(158L), 382L);
tmp2.Add(new Pchp.Core.IntStringKey(159L), 376L);
// [160, 96] maps codes 160 through 160 + 96 - 1 = 255 to themselves, which closes the map at the
// top byte value.
tmp2.Add(new Pchp.Core.IntStringKey(160L), new PhpArray(2){160L,96L});
CodepageToUnicode = tmp2;
}
/// <summary>
/// Passes all four arguments unchanged to BuildFontDefinition and converts its long result of 1
/// into a PhpValue.
/// </summary>
public static PhpValue @RunAsValue(Context @ctx, PhpArray @locals, object @this, System.RuntimeTypeHandle @static)
{
return (PhpValue)@BuildFontDefinition(@ctx, @locals, @this, @static);
}
}}
