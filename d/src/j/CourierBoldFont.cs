/*
 * Fills a caller-supplied PHP array with the complete description of a fixed-pitch bold font: type
 * and name, descriptor metrics, per-character widths, encoding name, a code-to-Unicode map and the
 * name and size of a font file. The two static tables are shared by every call and reach the
 * caller only as deep copies, while the width table is rebuilt on each call. LoadFontData does the
 * work in place on param and returns 1; LoadFontDataValue is the same call with the result wrapped
 * as a PhpValue. Nothing is read from param, so any keys it already holds with these names are
 * overwritten.
 */
using System;
using Pchp.Core;
using Pchp.Library;
using K = Pchp.Core.IntStringKey;
namespace j
{
    
    /// <summary>
    /// Static-only holder for the font data, bound by the Script attribute to the path
    /// fpdf/font/courierb.php; it is never instantiated.
    /// </summary>
    [Script("fpdf/font/courierb.php", 637723348243557646L)]
    public abstract class CourierBoldFont
    {
	/// <summary>
	/// Descriptor metrics handed out as "desc". Ascent 633 and Descent -209 span 842 units
	/// vertically, and MissingWidth 600 equals every entry in the width table. FontBBox is kept as
	/// a ready-formatted string rather than an array, so a reader can emit it as is.
	/// </summary>
	internal static PhpArray FontMetrics = new PhpArray {
		[new K( "Ascent" )] = (633L),  
		[new K( "Descent" )] = (-209L),  
		[new K( "CapHeight" )] = (592L),  
		[new K( "Flags" )] = 33L,  
		[new K( "FontBBox" )] = "[-192 -710 702 1221]",  
		[new K( "ItalicAngle" )] = 0L,  
		[new K( "StemV" )] = 120L,  
		[new K( "MissingWidth" )] = 600L
	    };
	
	/// <summary>
	/// Code-to-Unicode map handed out as "uv". A plain value maps one byte code to one code point,
	/// e.g. 130 to 8218. A two-element array [start, count] maps a run: 134 =&gt; [8224, 2] covers
	/// 134 and 135 as 8224 and 8225, and 160 =&gt; [160, 96] covers 160 through 255 unchanged.
	/// Entry 0 =&gt; [0, 128] maps 0 through 127 onto themselves. Codes 129, 141, 143, 144 and 157
	/// fall in no entry and are left unmapped.
	/// </summary>
	internal static PhpArray EncodingDifferences = new PhpArray {
		[new K( 0L )] = new PhpArray {
		    0L,  
		    128L
		},  
		[new K( 128L )] = 8364L,  
		[new K( 130L )] = 8218L,  
		[new K( 131L )] = 402L,  
		[new K( 132L )] = 8222L,  
		[new K( 133L )] = 8230L,  
		[new K( 134L )] = new PhpArray(2){
		    8224L,  
		    2L
		},  
		[new K( 136L )] = 710L,  
		[new K( 137L )] = 8240L,  
		[new K( 138L )] = 352L,  
		[new K( 139L )] = 8249L,  
		[new K( 140L )] = 338L,  
		[new K( 142L )] = 381L,  
		[new K( 145L )] = new PhpArray(2){
		    8216L,  
		    2L
		},  
		[new K( 147L )] = new PhpArray(2){
		    8220L,  
		    2L
		},  
		[new K( 149L )] = 8226L,  
		[new K( 150L )] = new PhpArray(2){
		    8211L,  
		    2L
		},  
		[new K( 152L )] = 732L,  
		[new K( 153L )] = 8482L,  
		[new K( 154L )] = 353L,  
		[new K( 155L )] = 8250L,  
		[new K( 156L )] = 339L,  
		[new K( 158L )] = 382L,  
		[new K( 159L )] = 376L,  
		[new K( 160L )] = new PhpArray(2){
		    160L,  
		    96L
		}
	    };
	
	/// <summary>
	/// Information for the generation of the CW array containing the width for each character. <p>Default-Width for all characters not in the array: 600</p>
	/// </summary>
        public static long LoadFontData(Context ctx, PhpArray param, object thisObj, RuntimeTypeHandle ptr)
	{
		// Passes CourierBoldFont to ctx.OnInclude before any keys are written to param.
		ctx.OnInclude<CourierBoldFont>();
		
		// type and name use the shared CommonPhpArrayKeys; every other key here is built from a
		// literal string.
		param.SetItemValue( CommonPhpArrayKeys.type, "TrueType" );
		param.SetItemValue( CommonPhpArrayKeys.name, "CourierNewPS-BoldMT" );
		// DeepCopy keeps the caller's desc separate from the static FontMetrics, so edits made
		// through param cannot leak into later calls or other fonts loaded in the same process.
		param.SetItemValue( new K( "desc" ), FontMetrics.DeepCopy() );
		// up is -233 and ut is 100, both written as integers in the same units as the descriptor
		// metrics.
		param.SetItemValue( new K( "up" ), -233L );
		param.SetItemValue( new K( "ut" ), 100L );

		PhpArray widths;
		// The capacity of 256 matches the entry count: 32 control codes, 95 printable ASCII
		// characters and codes 127 through 255 give 32 + 95 + 129 = 256. The digits are written as
		// integer keys 0 to 9 because PHP stores a numeric string key like "5" as the integer 5,
		// so a lookup by the character "5" still lands on that entry. These do not collide with
		// chr(0) to chr(9), which are one-byte non-digit strings. Every width is 600, matching a
		// fixed-pitch font.
		widths = new PhpArray(256)
		{
			[new K( Strings.chr( 0L ))] = 600L,  
			[new K( Strings.chr( 1L ))] = 600L,  
			[new K( Strings.chr( 2L ))] = 600L,  
			[new K( Strings.chr( 3L ))] = 600L,  
			[new K( Strings.chr( 4L ))] = 600L,  
			[new K( Strings.chr( 5L ))] = 600L,  
			[new K( Strings.chr( 6L ))] = 600L,  
			[new K( Strings.chr( 7L ))] = 600L,  
			[new K( Strings.chr( 8L ))] = 600L,  
			[new K( Strings.chr( 9L ))] = 600L,  
			[new K( Strings.chr( 10L ))] = 600L,  
			[new K( Strings.chr( 11L ))] = 600L,  
			[new K( Strings.chr( 12L ))] = 600L,  
			[new K( Strings.chr( 13L ))] = 600L,  
			[new K( Strings.chr( 14L ))] = 600L,  
			[new K( Strings.chr( 15L ))] = 600L,  
			[new K( Strings.chr( 16L ))] = 600L,  
			[new K( Strings.chr( 17L ))] = 600L,  
			[new K( Strings.chr( 18L ))] = 600L,  
			[new K( Strings.chr( 19L ))] = 600L,  
			[new K( Strings.chr( 20L ))] = 600L,  
			[new K( Strings.chr( 21L ))] = 600L,  
			[new K( Strings.chr( 22L ))] = 600L,  
			[new K( Strings.chr( 23L ))] = 600L,  
			[new K( Strings.chr( 24L ))] = 600L,  
			[new K( Strings.chr( 25L ))] = 600L,  
			[new K( Strings.chr( 26L ))] = 600L,  
			[new K( Strings.chr( 27L ))] = 600L,  
			[new K( Strings.chr( 28L ))] = 600L,  
			[new K( Strings.chr( 29L ))] = 600L,  
			[new K( Strings.chr( 30L ))] = 600L,  
			[new K( Strings.chr( 31L ))] = 600L,  
			[new K( " " )] = 600L,  
			[new K( "!" )] = 600L,  
			[new K( "\"" )] = 600L,  
			[new K( "#" )] = 600L,  
			[new K( "$" )] = 600L,  
			[new K( "%" )] = 600L,  
			[new K( "&" )] = 600L,  
			[new K( "'" )] = 600L,  
			[new K( "(" )] = 600L,  
			[new K( ")" )] = 600L,  
			[new K( "*" )] = 600L,  
			[new K( "+" )] = 600L,  
			[new K( "," )] = 600L,  
			[new K( "-" )] = 600L,  
			[new K( "." )] = 600L,  
			[new K( "/" )] = 600L,  
			[new K( 0L )] = 600L,  
			[new K( 1L )] = 600L,  
			[new K( 2L )] = 600L,  
			[new K( 3L )] = 600L,  
			[new K( 4L )] = 600L,  
			[new K( 5L )] = 600L,  
			[new K( 6L )] = 600L,  
			[new K( 7L )] = 600L,  
			[new K( 8L )] = 600L,  
			[new K( 9L )] = 600L,  
			[new K( ":" )] = 600L,  
			[new K( ";" )] = 600L,  
			[new K( "<" )] = 600L,  
			[new K( "=" )] = 600L,  
			[new K( ">" )] = 600L,  
			[new K( "?" )] = 600L,  
			[new K( "@" )] = 600L,  
			[new K( "A" )] = 600L,  
			[new K( "B" )] = 600L,  
			[new K( "C" )] = 600L,  
			[new K( "D" )] = 600L,  
			[new K( "E" )] = 600L,  
			[new K( "F" )] = 600L,  
			[new K( "G" )] = 600L,  
			[new K( "H" )] = 600L,  
			[new K( "I" )] = 600L,  
			[new K( "J" )] = 600L,  
			[new K( "K" )] = 600L,  
			[new K( "L" )] = 600L,  
			[new K( "M" )] = 600L,  
			[new K( "N" )] = 600L,  
			[new K( "O" )] = 600L,  
			[new K( "P" )] = 600L,  
			[new K( "Q" )] = 600L,  
			[new K( "R" )] = 600L,  
			[new K( "S" )] = 600L,  
			[new K( "T" )] = 600L,  
			[new K( "U" )] = 600L,  
			[new K( "V" )] = 600L,  
			[new K( "W" )] = 600L,  
			[new K( "X" )] = 600L,  
			[new K( "Y" )] = 600L,  
			[new K( "Z" )] = 600L,  
			[new K( "[" )] = 600L,  
			[new K( "\\" )] = 600L,  
			[new K( "]" )] = 600L,  
			[new K( "^" )] = 600L,  
			[new K( "_" )] = 600L,  
			[new K( "`" )] = 600L,  
			[new K( "a" )] = 600L,  
			[new K( "b" )] = 600L,  
			[new K( "c" )] = 600L,  
			[new K( "d" )] = 600L,  
			[new K( "e" )] = 600L,  
			[new K( "f" )] = 600L,  
			[new K( "g" )] = 600L,  
			[new K( "h" )] = 600L,  
			[new K( "i" )] = 600L,  
			[new K( "j" )] = 600L,  
			[new K( "k" )] = 600L,  
			[new K( "l" )] = 600L,  
			[new K( "m" )] = 600L,  
			[new K( "n" )] = 600L,  
			[new K( "o" )] = 600L,  
			[new K( "p" )] = 600L,  
			[new K( "q" )] = 600L,  
			[new K( "r" )] = 600L,  
			[new K( "s" )] = 600L,  
			[new K( "t" )] = 600L,  
			[new K( "u" )] = 600L,  
			[new K( "v" )] = 600L,  
			[new K( "w" )] = 600L,  
			[new K( "x" )] = 600L,  
			[new K( "y" )] = 600L,  
			[new K( "z" )] = 600L,  
			[new K( "{" )] = 600L,  
			[new K( "|" )] = 600L,  
			[new K( "}" )] = 600L,  
			[new K( "~" )] = 600L,  
			[new K( Strings.chr( 127L ))] = 600L,  
			[new K( Strings.chr( 128L ))] = 600L,  
			[new K( Strings.chr( 129L ))] = 600L,  
			[new K( Strings.chr( 130L ))] = 600L,  
			[new K( Strings.chr( 131L ))] = 600L,  
			[new K( Strings.chr( 132L ))] = 600L,  
			[new K( Strings.chr( 133L ))] = 600L,  
			[new K( Strings.chr( 134L ))] = 600L,  
			[new K( Strings.chr( 135L ))] = 600L,  
			[new K( Strings.chr( 136L ))] = 600L,  
			[new K( Strings.chr( 137L ))] = 600L,  
			[new K( Strings.chr( 138L ))] = 600L,  
			[new K( Strings.chr( 139L ))] = 600L,  
			[new K( Strings.chr( 140L ))] = 600L,  
			[new K( Strings.chr( 141L ))] = 600L,  
			[new K( Strings.chr( 142L ))] = 600L,  
			[new K( Strings.chr( 143L ))] = 600L,  
			[new K( Strings.chr( 144L ))] = 600L,  
			[new K( Strings.chr( 145L ))] = 600L,  
			[new K( Strings.chr( 146L ))] = 600L,  
			[new K( Strings.chr( 147L ))] = 600L,  
			[new K( Strings.chr( 148L ))] = 600L,  
			[new K( Strings.chr( 149L ))] = 600L,  
			[new K( Strings.chr( 150L ))] = 600L,  
			[new K( Strings.chr( 151L ))] = 600L,  
			[new K( Strings.chr( 152L ))] = 600L,  
			[new K( Strings.chr( 153L ))] = 600L,  
			[new K( Strings.chr( 154L ))] = 600L,  
			[new K( Strings.chr( 155L ))] = 600L,  
			[new K( Strings.chr( 156L ))] = 600L,  
			[new K( Strings.chr( 157L ))] = 600L,  
			[new K( Strings.chr( 158L ))] = 600L,  
			[new K( Strings.chr( 159L ))] = 600L,  
			[new K( Strings.chr( 160L ))] = 600L,  
			[new K( Strings.chr( 161L ))] = 600L,  
			[new K( Strings.chr( 162L ))] = 600L,  
			[new K( Strings.chr( 163L ))] = 600L,  
			[new K( Strings.chr( 164L ))] = 600L,  
			[new K( Strings.chr( 165L ))] = 600L,  
			[new K( Strings.chr( 166L ))] = 600L,  
			[new K( Strings.chr( 167L ))] = 600L,  
			[new K( Strings.chr( 168L ))] = 600L,  
			[new K( Strings.chr( 169L ))] = 600L,  
			[new K( Strings.chr( 170L ))] = 600L,  
			[new K( Strings.chr( 171L ))] = 600L,  
			[new K( Strings.chr( 172L ))] = 600L,  
			[new K( Strings.chr( 173L ))] = 600L,  
			[new K( Strings.chr( 174L ))] = 600L,  
			[new K( Strings.chr( 175L ))] = 600L,  
			[new K( Strings.chr( 176L ))] = 600L,  
			[new K( Strings.chr( 177L ))] = 600L,  
			[new K( Strings.chr( 178L ))] = 600L,  
			[new K( Strings.chr( 179L ))] = 600L,  
			[new K( Strings.chr( 180L ))] = 600L,  
			[new K( Strings.chr( 181L ))] = 600L,  
			[new K( Strings.chr( 182L ))] = 600L,  
			[new K( Strings.chr( 183L ))] = 600L,  
			[new K( Strings.chr( 184L ))] = 600L,  
			[new K( Strings.chr( 185L ))] = 600L,  
			[new K( Strings.chr( 186L ))] = 600L,  
			[new K( Strings.chr( 187L ))] = 600L,  
			[new K( Strings.chr( 188L ))] = 600L,  
			[new K( Strings.chr( 189L ))] = 600L,  
			[new K( Strings.chr( 190L ))] = 600L,  
			[new K( Strings.chr( 191L ))] = 600L,  
			[new K( Strings.chr( 192L ))] = 600L,  
			[new K( Strings.chr( 193L ))] = 600L,  
			[new K( Strings.chr( 194L ))] = 600L,  
			[new K( Strings.chr( 195L ))] = 600L,  
			[new K( Strings.chr( 196L ))] = 600L,  
			[new K( Strings.chr( 197L ))] = 600L,  
			[new K( Strings.chr( 198L ))] = 600L,  
			[new K( Strings.chr( 199L ))] = 600L,  
			[new K( Strings.chr( 200L ))] = 600L,  
			[new K( Strings.chr( 201L ))] = 600L,  
			[new K( Strings.chr( 202L ))] = 600L,  
			[new K( Strings.chr( 203L ))] = 600L,  
			[new K( Strings.chr( 204L ))] = 600L,  
			[new K( Strings.chr( 205L ))] = 600L,  
			[new K( Strings.chr( 206L ))] = 600L,  
			[new K( Strings.chr( 207L ))] = 600L,  
			[new K( Strings.chr( 208L ))] = 600L,  
			[new K( Strings.chr( 209L ))] = 600L,  
			[new K( Strings.chr( 210L ))] = 600L,  
			[new K( Strings.chr( 211L ))] = 600L,  
			[new K( Strings.chr( 212L ))] = 600L,  
			[new K( Strings.chr( 213L ))] = 600L,  
			[new K( Strings.chr( 214L ))] = 600L,  
			[new K( Strings.chr( 215L ))] = 600L,  
			[new K( Strings.chr( 216L ))] = 600L,  
			[new K( Strings.chr( 217L ))] = 600L,  
			[new K( Strings.chr( 218L ))] = 600L,  
			[new K( Strings.chr( 219L ))] = 600L,  
			[new K( Strings.chr( 220L ))] = 600L,  
			[new K( Strings.chr( 221L ))] = 600L,  
			[new K( Strings.chr( 222L ))] = 600L,  
			[new K( Strings.chr( 223L ))] = 600L,  
			[new K( Strings.chr( 224L ))] = 600L,  
			[new K( Strings.chr( 225L ))] = 600L,  
			[new K( Strings.chr( 226L ))] = 600L,  
			[new K( Strings.chr( 227L ))] = 600L,  
			[new K( Strings.chr( 228L ))] = 600L,  
			[new K( Strings.chr( 229L ))] = 600L,  
			[new K( Strings.chr( 230L ))] = 600L,  
			[new K( Strings.chr( 231L ))] = 600L,  
			[new K( Strings.chr( 232L ))] = 600L,  
			[new K( Strings.chr( 233L ))] = 600L,  
			[new K( Strings.chr( 234L ))] = 600L,  
			[new K( Strings.chr( 235L ))] = 600L,  
			[new K( Strings.chr( 236L ))] = 600L,  
			[new K( Strings.chr( 237L ))] = 600L,  
			[new K( Strings.chr( 238L ))] = 600L,  
			[new K( Strings.chr( 239L ))] = 600L,  
			[new K( Strings.chr( 240L ))] = 600L,  
			[new K( Strings.chr( 241L ))] = 600L,  
			[new K( Strings.chr( 242L ))] = 600L,  
			[new K( Strings.chr( 243L ))] = 600L,  
			[new K( Strings.chr( 244L ))] = 600L,  
			[new K( Strings.chr( 245L ))] = 600L,  
			[new K( Strings.chr( 246L ))] = 600L,  
			[new K( Strings.chr( 247L ))] = 600L,  
			[new K( Strings.chr( 248L ))] = 600L,  
			[new K( Strings.chr( 249L ))] = 600L,  
			[new K( Strings.chr( 250L ))] = 600L,  
			[new K( Strings.chr( 251L ))] = 600L,  
			[new K( Strings.chr( 252L ))] = 600L,  
			[new K( Strings.chr( 253L ))] = 600L,  
			[new K( Strings.chr( 254L ))] = 600L,  
			[new K( Strings.chr( 255L ))] = 600L
		    };
		// The width table is built fresh on each call, so it is stored without a copy.
		param.SetItemValue( new K( "cw" ), widths );
		
		// enc names the byte encoding whose codes the uv map and the 256 width keys are indexed
		// by.
		param.SetItemValue( new K( "enc" ), "cp1252" );
		// Copied for the same reason as desc, since EncodingDifferences is a single static
		// instance shared by all calls.
		param.SetItemValue( new K( "uv" ), EncodingDifferences.DeepCopy() );
		// file, originalsize and subsetted describe the font program that goes with these metrics:
		// the name courbd.z, the size 93764 and the subsetted flag set to true.
		param.SetItemValue( new K( "file" ), "courbd.z" );
		param.SetItemValue( new K( "originalsize" ), 93764L );
		param.SetItemValue( new K( "subsetted" ), true );
		
		// The result is 1 whatever param held, matching the value PHP gives an include that ends
		// without its own return statement.
		return 1L;
	    }

        /// <summary>
        /// Same work as LoadFontData; the long result 1 becomes a PhpValue through implicit
        /// conversion. Neither method reads thisObj or ptr.
        /// </summary>
        public static PhpValue LoadFontDataValue(Context ctx, PhpArray param, object thisObj, RuntimeTypeHandle ptr)
=> LoadFontData(ctx, param, thisObj, ptr);
    }
    
}
