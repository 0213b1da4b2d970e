/*
 * Defines a TrueType font description for a PHP PDF library by writing variables into the
 * including script's local scope. The static constructor builds the descriptor and Unicode map
 * once. FillFontDefinition, reached through Include, adds them to the scope together with a
 * freshly built 256-entry width table, the encoding name, the font file name and its size.
 */
using Pchp.Core;
using System;
namespace j{
#pragma warning disable 1591, 0109

[ScriptAttribute("fpdf/font/USPSIMBStandard.php", 637723134397537819L)]
public abstract class USPSIMBStandard_php
{
internal static Pchp.Core.PhpArray FontDescriptor;
internal static Pchp.Core.PhpArray UnicodeMap;
static USPSIMBStandard_php()
{
FontDescriptor=new Pchp.Core.PhpArray(8){{new Pchp.Core.IntStringKey("Ascent"),500L},{new Pchp.Core.IntStringKey("Descent"),-500L},{new Pchp.Core.IntStringKey("CapHeight"),500L},{new Pchp.Core.IntStringKey("Flags"),32L},{new Pchp.Core.IntStringKey("FontBBox"),"[45 -331 136 331]"},{new Pchp.Core.IntStringKey("ItalicAngle"),0L},{new Pchp.Core.IntStringKey("StemV"),70L},{new Pchp.Core.IntStringKey("MissingWidth"),421L}};
// Keys are byte codes, and each value is either one integer or a two-element integer array.
UnicodeMap=new Pchp.Core.PhpArray(25){{new Pchp.Core.IntStringKey(0L),new Pchp.Core.PhpArray(2){0L,128L}},{(IntStringKey)128L,8364L},{(IntStringKey)130L,8218L},{(IntStringKey)131L,402L},{(IntStringKey)132L,8222L},{(IntStringKey)133L,8230L},{(IntStringKey)134L,new Pchp.Core.PhpArray(2){8224L,2L}},{(IntStringKey)136L,710L},{(IntStringKey)137L,8240L},{(IntStringKey)138L,352L},{(IntStringKey)139L,8249L},{(IntStringKey)140L,338L},{(IntStringKey)142L,381L},{(IntStringKey)145L,new Pchp.Core.PhpArray(2){8216L,2L}},{(IntStringKey)147L,new Pchp.Core.PhpArray(2){8220L,2L}},{(IntStringKey)149L,8226L},{(IntStringKey)150L,new Pchp.Core.PhpArray(2){8211L,2L}},{(IntStringKey)152L,732L},{(IntStringKey)153L,8482L},{(IntStringKey)154L,353L},{(IntStringKey)155L,8250L},{(IntStringKey)156L,339L},{(IntStringKey)158L,382L},{(IntStringKey)159L,376L},{(IntStringKey)160L,new Pchp.Core.PhpArray(2){160L,96L}}};
}
public static long FillFontDefinition(Pchp.Core.Context ctx,Pchp.Core.PhpArray __local_scope,object @this,RuntimeTypeHandle @__rtype)
{
// Registers this script with the context as included before any variable is set.
ctx.OnInclude<USPSIMBStandard_php>();
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("type"),"TrueType");
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("name"),"USPSIMBStandard");
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("desc"),FontDescriptor.DeepCopy());
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("up"),0L);
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("ut"),0L);
var charWidths=new Pchp.Core.PhpArray(256);
for(int code=0;code<256;code++)
{
// Digit characters get integer keys 0 to 9 rather than strings, matching how PHP turns numeric
// string keys into integers. For example, code 48 gives key 0, while code 65 gives key "A".
var key=code>='0'&&code<='9'?new Pchp.Core.IntStringKey(code-'0'):(Pchp.Core.IntStringKey)Pchp.Library.Strings.chr(code);
// Only A, D, F and T are 195 wide; every other code uses 421, the same as MissingWidth in the
// descriptor.
charWidths.SetItemValue(key,code=='A'||code=='D'||code=='F'||code=='T'?195L:421L);
}
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("cw"),charWidths);
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("enc"),"cp1252");
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("uv"),UnicodeMap.DeepCopy());
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("file"),"USPSIMBStandard.z");
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("originalsize"),1092L);
__local_scope.SetItemValue(new Pchp.Core.IntStringKey("subsetted"),true);
// Returns 1, the value a PHP include yields when the script itself returns nothing.
return 1L;
}
/// <summary>
/// Wraps the result as a PhpValue so it can serve as the value of the include expression.
/// </summary>
public static PhpValue Include(Context ctx,PhpArray __local_scope,object @this,RuntimeTypeHandle @__rtype) => (PhpValue)FillFontDefinition(ctx,__local_scope,@this,@__rtype);
#pragma warning restore 1591, 0109
}
}
