/*
 * Runs the PHP tax-bill scripts through their static entry points on hand-built PhpArray locals
 * and checks what the scripts leave behind. Row builds a database row from alternating keys and
 * values, and Box builds a formbox list. BillLocals puts one row beside the formbox and date lists
 * that the variable-setting script reads. The set-variables tests read their results back from the
 * same locals array, because the script writes into the caller's locals. The font test reaches its
 * scripts through Context.Include by path, and the address-block test gives the renderer a
 * PdfRecorder as $pdf and checks the cells it recorded.
 */
using System.Collections.Generic;
using Pchp.Core;
using Xunit;

namespace d.Tests
{
    /// <summary>The scripts' own code run on the runtime stand-in.</summary>
    public class ScriptTests
    {
        /// <summary>
        /// Reads pairs two at a time as key then value, so it needs an even number of strings; a
        /// repeated key keeps only its last value.
        /// </summary>
        static PhpArray Row(params string[] pairs)
        {
            var row = new PhpArray();
            for (int i = 0; i < pairs.Length; i += 2) row.SetItemValue(pairs[i], pairs[i + 1]);
            return row;
        }

        /// <summary>A formbox list: one row per text, the text at index 7 as FETCH_BOTH gives it.</summary>
        static PhpArray Box(params string[] texts)
        {
            var box = new PhpArray();
            foreach (var text in texts)
            {
                var line = new PhpArray();
                // Each text is stored under the int key 7 and under "text", as a FETCH_BOTH row
                // holds a column both by position and by name, so the script finds the same text
                // whichever key it reads.
                line.SetItemValue(7L, text);
                line.SetItemValue("text", text);
                // Add appends under the next int key, so the lines of a list are 0, 1, 2 and so
                // on, in the order given.
                box.Add(line);
            }
            return box;
        }

        /// <summary>
        /// Each list has a different length, so a test can tell which list and which line a filled
        /// value came from: BOX2B expects "Head B", the second line of box2, and DT6 expects "d6",
        /// the sixth line of dates.
        /// </summary>
        static PhpArray BillLocals(PhpArray row)
        {
            var locals = new PhpArray();
            locals.SetItemValue("row", row);
            locals.SetItemValue("box1", Box("SCHOOL TAX"));
            locals.SetItemValue("box2", Box("Head A", "Head B"));
            locals.SetItemValue("box5", Box("5A", "5B", "5C"));
            locals.SetItemValue("dates", Box("d1", "d2", "d3", "d4", "d5", "d6"));
            return locals;
        }

        [Fact]
        public void SetVariablesFillsTheLocalsTheRenderersRead()
        {
            // HASSM1 is empty and HASSM2 is a single space, so both take the fallback headings;
            // HASSM3 is given. BOX1A, BOX2A and BOX2B are blank so that they come from the lists,
            // while BOX5A is given.
            var locals = BillLocals(Row(
                "parcel", "12-34-56789-01-2", "SEQ", "15", "traysort", "A3", "LOOKUP", "9001", "installments", "Y",
                "blackbox", "N", "backpage", "Y", "percapitaonly", "N", "imbarcode", "ADFT",
                "HASSM1", "", "ASSM1", "0", "Assessment", "15000", "HASSM2", " ", "reduced_assessment", "12000",
                "HASSM3", "FARM", "ASSM3", "1500.5", "INTERIM", "7", "BOX1A", "", "BOX2A", "", "BOX2B", "", "BOX5A", "Own 5A",
                "payments", "3", "payment_amount", "333.33", "Face", "1,000.00",
                "M1", "9.5", "P1", "1234.5", "D1", "", "A1", "1000",
                "c1by", "07/31/2023", "c1after", "08/01/2023", "c6by", "12/31/2023"));

            // The null and default fill the $this and class-context parameters, which a top-level
            // script does not use.
            d.taxbill_set_variables_php.SetVariables(new Context(), locals, null, default);

            // Every result is compared as a string, so number formatting is checked exactly.
            string S(string name) => locals[name].ToString();
            Assert.Equal("Y", S("installment"));
            Assert.Equal("N", S("blackbox"));
            // traysort is SEQ, two spaces, then the row's traysort: "15" + "  " + "A3".
            Assert.Equal("15  A3", S("traysort"));
            // parcel loses its dashes (12-34-56789-01-2 gives 123456789012), while ParcelPrintView
            // keeps the form as given.
            Assert.Equal("123456789012", S("parcel"));
            Assert.Equal("12-34-56789-01-2", S("ParcelPrintView"));
            Assert.Equal("Parcel #", S("ParcelHead"));
            Assert.Equal("9001", S("LOOKUPID"));
            // Blank headings fall back to the county and homestead labels; ASSM3's fraction gives all three two decimals.
            Assert.Equal(new[] { "COUNTY ASSESSMENT", "HOMESTEAD REDUCTION", "FARM" }, new[] { S("HASSM1"), S("HASSM2"), S("HASSM3") });
            // ASSM1 of "0" and the absent ASSM2 end up as the Assessment and reduced_assessment
            // values.
            Assert.Equal(new[] { "15000.00", "12000.00", "1500.50" }, new[] { S("ASSM1"), S("ASSM2"), S("ASSM3") });
            Assert.Equal("- #7", S("INTERIM"));
            // Blank box texts come from the formbox lists, a given one stays.
            Assert.Equal(new[] { "SCHOOL TAX", "Head A", "Head B", "Own 5A" }, new[] { S("BOX1A"), S("BOX2A"), S("BOX2B"), S("BOX5A") });
            Assert.Equal("3", S("payments"));
            // M1 9.5 gets four decimals, P1 1234.5 gets a thousands comma and two decimals, an
            // empty D1 stays empty, and A1 1000 becomes 1,000.00.
            Assert.Equal(new[] { "9.5000", "1,234.50", "", "1,000.00" }, new[] { S("M1"), S("P1"), S("D1"), S("A1") });
            Assert.Equal(new[] { "d1", "d6" }, new[] { S("DT1"), S("DT6") });
            Assert.Equal(new[] { "07/31/2023", "08/01/2023", "12/31/2023" }, new[] { S("c1by"), S("c1after"), S("c6by") });
        }

        [Fact]
        public void InstallmentIsYBOrNAndOnePaymentCoveringTheFaceMeansOnePayment()
        {
            var seen = new List<string>();
            // Y and B are kept, while "" and a lowercase "y" both become N, so the comparison is
            // case-sensitive. Every row asks for 4 payments, and each case ends at one.
            foreach (var (given, payment) in new[] { ("Y", "0"), ("B", "0.00"), ("", "500"), ("y", "500.00") })
            {
                var locals = BillLocals(Row("parcel", "12-34-56789-01-2", "installments", given, "payments", "4",
                    "payment_amount", payment, "Face", "500", "percapitaonly", "Y"));
                d.taxbill_set_variables_php.SetVariables(new Context(), locals, null, default);
                seen.Add(locals["installment"].ToString() + locals["payments"].ToString());
                // A per-capita-only bill shows an invoice number cut from the parcel.
                Assert.Equal("Invoice #", locals["ParcelHead"].ToString());
                // The invoice number is the last six digits of the stripped parcel 123456789012.
                Assert.Equal("789012", locals["ParcelPrintView"].ToString());
            }
            Assert.Equal(new[] { "Y1", "B1", "N1", "N1" }, seen);
        }

        [Fact]
        public void FontScriptsIncludedByTheirPathFillWhatAddFontReads()
        {
            var ctx = new Context();
            var courier = new PhpArray();
            var arial = new PhpArray();
            // The font script's variables land in the array passed as its locals. A directory and
            // a file name are joined with "/", so this call and the next one (a null directory
            // with the full path) resolve to the same kind of key.
            ctx.Include("fpdf/font", "courierb.php", courier, null, default, false, true);
            ctx.Include(null, "fpdf/font/ARIALN.php", arial, null, default, false, true);

            Assert.Equal("CourierNewPS-BoldMT", courier["name"].ToString());
            Assert.Equal("ArialNarrow", arial["name"].ToString());
            // Width tables are looked up by the one-byte string of each character; digits land on int keys.
            var cw = arial["cw"].ArrayOrNull();
            // The table has one entry per byte value.
            Assert.Equal(256, cw.Count);
            Assert.Equal(new long[] { 501, 456, 410, 456 }, new[] { cw["T"].ToLong(), cw["a"].ToLong(), cw["x"].ToLong(), cw["7"].ToLong() });
            Assert.Equal(600, courier["cw"].ArrayOrNull()["0"].ToLong());
            Assert.Equal("[-182 -307 1000 1086]", arial["desc"].ArrayOrNull()["FontBBox"].ToString());
            Assert.Equal(633, courier["desc"].ArrayOrNull()["Ascent"].ToLong());
            Assert.Equal("courbd.z", courier["file"].ToString());
        }

        /// <summary>Records what a renderer asks of the PDF object (names as FPDF spells them).</summary>
        public class PdfRecorder
        {
            /// <summary>
            /// One string per recorded call, kept in call order, so the tests can search it with
            /// Assert.Contains.
            /// </summary>
            public readonly List<string> Calls = new List<string>();
            /// <summary>
            /// The last SetXY position. Cell reports at this position and does not move it, so each
            /// recorded cell shows where the renderer placed it.
            /// </summary>
            double _x, _y;

            /// <summary>
            /// The style is not recorded; the family and size are enough to check the barcode font.
            /// </summary>
            public void SetFont(string family, string style = "", double size = 0) => Calls.Add($"font {family} {size}");
            public void SetXY(double x, double y) { _x = x; _y = y; }
            /// <summary>
            /// Width, height, border and ln are ignored. The call binder fills any optional
            /// arguments a script leaves out, so shorter calls still reach this method.
            /// </summary>
            public void Cell(double w, double h = 0, string txt = "", string border = "0", long ln = 0, string align = "") => Calls.Add($"{_x},{_y} {txt}|{align}");
        }

        [Fact]
        public void AddressBlockWritesNameAndReturnBoxWhereTheRendererPlacesThem()
        {
            var pdf = new PdfRecorder();
            var locals = new PhpArray();
            // Wrapped as an object, the recorder receives the script's $pdf->... calls by method
            // name, ignoring case.
            locals.SetItemValue("pdf", PhpValue.FromClass(pdf));
            locals.SetItemValue("y2", "93");
            locals.SetItemValue("boxRA", Box("Tax Collector", "PO Box 1"));
            locals.SetItemValue("row", Row("NAME", "JANE DOE", "ADD1", "1 MAIN ST", "Face", "1234.5"));
            locals.SetItemValue("LOOKUPID", "9001");
            locals.SetItemValue("ParcelPrintView", "12-34-56789-01-2");

            d.taxbill_address_block_php.WriteAddressBlock(new Context(), locals, null, default);

            Assert.Contains("30,104 Tax Collector|L", pdf.Calls);
            Assert.Contains("30,107 PO Box 1|L", pdf.Calls);
            // Face 1234.5 comes out as 1,234.50 and right-aligned.
            Assert.Contains("190,130 1,234.50|R", pdf.Calls);
            Assert.Contains("30,155 JANE DOE|L", pdf.Calls);
            Assert.Contains("30,158 1 MAIN ST|L", pdf.Calls);
            Assert.Contains("154,103 12-34-56789-01-2|L", pdf.Calls);
            Assert.Contains("font 3of9barcode 28", pdf.Calls);
        }
    }
}
