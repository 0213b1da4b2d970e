/*
 * Produces a PDF of sample tax bills for one batch. The batch number comes from argv[1] or the
 * batchno query parameter, and the script dies with a usage message when it is missing or sorts
 * below "!". It then builds a PDF_Dash document and registers fonts, opens a SQLite connection for
 * form text and a MySQL connection for bill data, and takes the district and tax type from the
 * batch's first bill. For each row of the get_sample_bills procedure it draws a front page with
 * collector and taxpayer stubs, then coupons or plan notes and an optional back page, and finally
 * sends the whole document with Output "I". Every piece of state lives in the shared locals array,
 * which the included stub, coupon, notes and back-page scripts read and write, so the order of
 * assignments and calls below matters.
 */
using Pchp.Core;

namespace CompiledScripts
{
    /// <summary>
    /// The attribute maps the path taxbill-sample.php to this class. An include by that path, like
    /// the host's, runs Execute, which wraps RenderSampleBill's long result as a PhpValue.
    /// </summary>
    [Script("taxbill-sample.php", 637901245635417791L)]
    public abstract class TaxBillSampleScript
    {
        /// <summary>
        /// Script body. It resolves the batch, sets up the PDF and fonts, connects to the database,
        /// then renders every sample bill in the batch into one document. All state lives in
        /// locals, which the included scripts share.
        /// </summary>
        public static long RenderSampleBill(Context ctx, PhpArray locals, object @this, System.RuntimeTypeHandle self)
        {
            // Marks this script as included in ctx before any of its own code runs.
            ctx.OnInclude<TaxBillSampleScript>();
            // Scratch holder reused for argv[1], for batchno and then for each fetched bill row.
            PhpValue value;

            // A second argv entry exists only when a command-line argument was given. It takes
            // priority over the query string.
            if (Operators.offsetExists(((PhpHashtable)locals)["argv"], (PhpValue)1L))
            {
                // The host puts the script name in argv[0] and the first extra argument in
                // argv[1], so "taxbill-sample.php 7" yields "7" here.
                value = Operators.GetItemValue(((PhpHashtable)locals)["argv"], (PhpValue)1L, false);
                // GetValue reads through a reference, so the copy made next is of the value
                // itself.
                value = value.GetValue();
                // A deep copy keeps batch independent of the argv array it came from.
                locals.SetItemValue(new Pchp.Core.IntStringKey(@"batch"), value.DeepCopy());
            }
            else
            {
                // Used when no command-line argument is present: the batch number comes from the
                // batchno query parameter.
                if (Operators.offsetExists(ctx.Get, @"batchno"))
                {
                    // ctx.Get is $_GET, which the host fills from the query part of the script
                    // argument. "taxbill-sample.php?batchno=7" yields the string "7".
                    value = ((PhpHashtable)ctx.Get)["batchno"];
                    // Reads through any reference before the copy, just as the argv branch does.
                    value = value.GetValue();
                    // Both branches leave batch as a copied value under the same key, so the code
                    // below does not care where it came from.
                    locals.SetItemValue(new Pchp.Core.IntStringKey(@"batch"), value.DeepCopy());
                }
                else
                {
                    // The usage hint is worded for the command line or the web, depending on the
                    // server API name.
                    if (Comparison.Ceq(Pchp.Library.Standard.Miscellaneous.php_sapi_name(ctx), "cli"))
                    {
                        // The cli wording ends with PHP_EOL so the message finishes its own line
                        // on a console.
                        Operators.Echo(string.Concat(@"Please specify filename as the first argument", Pchp.Library.Environment.PHP_EOL), ctx);
                    }
                    else
                    {
                        // Outside cli the message is sent without a line ending, as page text.
                        Operators.Echo(@"Please specify filename as a HTTP GET parameter ""batchno"", e.g., ""/sample.php?batchno=1234""", ctx);
                    }

                    // Stops the script the way PHP die does, so nothing below runs without a
                    // batch.
                    throw new ScriptDiedException();
                }
            }

            // Under PHP loose comparison this rejects a batch value that sorts before "!", the
            // lowest printable non-space character, and ends the script with the web usage
            // message.
            if (Comparison.Compare(((PhpHashtable)locals)["batch"], (PhpValue)@"!") < 0)
            {
                // A web request with "?batchno=" gives batch "", which sorts below "!" and stops
                // here. This message is the web wording even on a command-line run.
                Operators.Echo(@"Please specify filename as a HTTP GET parameter ""batchno"", e.g., ""/sample.php?batchno=1234""", ctx);
                // The host catches ScriptDiedException, so this ends the script without an error.
                throw new ScriptDiedException();
            }

            // The include must run before PDF_Dash is constructed, because ExpectTypeDeclared
            // requires the class to be declared by then.
            e.dash_php.IncludeDash(ctx, locals, @this, self);
            ctx.ExpectTypeDeclared<PDF_Dash>();
            // Portrait page, millimetre units, Letter size. Every coordinate and y2 offset below
            // is in millimetres.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"pdf"), PhpValue.FromClass(
                new PDF_Dash(ctx, (PhpValue)@"P", (PhpValue)@"mm", (PhpValue)@"Letter")));

            // Automatic page breaks are enabled with a 10 mm bottom margin, so content that
            // reaches the margin moves to a new page.
            SetAutoPageBreakSite.Target(SetAutoPageBreakSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), false, 10L);

            // Every family must be registered before SetFont names it. The stubs and the included
            // scripts refer to these fonts only by the names given here.
            AddArialNarrowFontSite.Target(AddArialNarrowFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"ArialNarrow", @"", @"ARIALN.php");

            // Bold narrow type is a separate family with an empty style, not style B of
            // ArialNarrow. SetFont must therefore name ArialNarrowBold, as the payment plan
            // caption does.
            AddArialNarrowBoldFontSite.Target(AddArialNarrowBoldFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"ArialNarrowBold", @"", @"ARIALNB.php");

            // Like the other AddFont calls, this passes family, an empty style and the font
            // definition file, and uses its own cached call site.
            AddBarcodeFontSite.Target(AddBarcodeFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"3of9barcode", @"", @"free3of9.php");

            // CourierBold is also registered as a family of its own with an empty style.
            AddCourierBoldFontSite.Target(AddCourierBoldFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"CourierBold", @"", @"courierb.php");

            // Registered under the family name IMb. Any later SetFont must use exactly that
            // spelling.
            AddImbFontSite.Target(AddImbFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"IMb", @"", @"USPSIMBStandard.php");

            // The Consolas regular face comes from consola.php.
            AddConsolasFontSite.Target(AddConsolasFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"Consolas", @"", @"consola.php");

            // Last font registration. Every family has to be in place before the included scripts
            // run, since they select fonts by these names.
            AddConsolasBoldFontSite.Target(AddConsolasBoldFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"ConsolasBold", @"", @"consolab.php");

            // Set before FillBoxData runs, which gets it through the shared locals.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"formid"), (PhpValue)@"TaxFormA");
            // The form text is read as program.php reads it: from forms2print.db, for these defaults until the
            // batch's first bill gives its district and tax type below.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"mcode"), (PhpValue)@"97");
            // Default tax type, kept when the batch has no first bill row.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"taxtype"), (PhpValue)@"S");
            // The DSN path is relative, so it resolves against the working folder. That is the
            // same forms2print.db that the host's --sql option writes.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"boxconn"), PhpValue.FromClass(new Peachpie.Library.PDO.PDO(ctx, @"sqlite:forms2print.db")));

            // The account is a setting: TAXDB_USER and TAXDB_PASSWORD, else root without a password.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"conn"), PhpValue.FromClass(
                new Peachpie.Library.MySql.MySqli.mysqli(ctx, @"192.168.1.90", System.Environment.GetEnvironmentVariable("TAXDB_USER") ?? @"root",
                    System.Environment.GetEnvironmentVariable("TAXDB_PASSWORD") ?? @"", @"taxdatabase", -1, null, 0)));

            // Reads the configured batch row. Its result and first row are stored in locals, where
            // included scripts sharing this array can read them.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"cresult"), ConfigQuerySite.Target(ConfigQuerySite,
                ((PhpHashtable)locals)["conn"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(self),
                @"select myvalue from config where mykey='batch';"));

            // crow holds the config row as an associative array with key myvalue, or a falsy value
            // when the query finds no such row.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"crow"), ConfigFetchSite.Target(ConfigFetchSite,
                ((PhpHashtable)locals)["cresult"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(self)));

            // As program.php does from its first bill row: the district is the first two characters of the parcel,
            // and a null tax type, or one sorting below "!", falls back to the first character of H1. A batch
            // with no bill keeps the defaults.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"firstbill"), FirstBillFetchSite.Target(FirstBillFetchSite,
                FirstBillQuerySite.Target(FirstBillQuerySite, ((PhpHashtable)locals)["conn"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(self),
                    @"select substr(parcel,1,2) as mcode, taxtype, H1 from taxbillstoprint where batch=? limit 1;",
                    new PhpArray { ((PhpHashtable)locals)["batch"] }),
                ctx, new Pchp.Core.Dynamic.CallerTypeParam(self)));
            // fetch_assoc gives a falsy value when the batch has no row. Both branches are then
            // skipped, and mcode and taxtype stay "97" and "S".
            if (((PhpHashtable)locals)["firstbill"].ToBoolean())
            {
                // The query aliases substr(parcel,1,2) as mcode, so a parcel starting "05" sets
                // mcode "05".
                locals.SetItemValue(new Pchp.Core.IntStringKey(@"mcode"), Operators.GetItemValue(((PhpHashtable)locals)["firstbill"], (PhpValue)@"mcode", false).DeepCopy());
                // Taken as fetched. The null or low-sorting check below then decides whether H1
                // replaces it.
                locals.SetItemValue(new Pchp.Core.IntStringKey(@"taxtype"), Operators.GetItemValue(((PhpHashtable)locals)["firstbill"], (PhpValue)@"taxtype", false).DeepCopy());
                // StrictComparison.CeqNull matches only null, which is how a SQL NULL column
                // arrives. A taxtype of "" sorts below "!" and takes the fallback as well.
                if (StrictComparison.CeqNull(((PhpHashtable)locals)["taxtype"]) || Comparison.Compare(((PhpHashtable)locals)["taxtype"], (PhpValue)@"!") < 0)
                {
                    // H1 is converted to a PHP string and its first character is kept. For
                    // example, H1 "R2024" gives taxtype "R", and an H1 converting to "" leaves
                    // taxtype "".
                    locals.SetItemValue(new Pchp.Core.IntStringKey(@"taxtype"), (PhpValue)Pchp.Library.Strings.substr(Pchp.Core.Convert.ToPhpString(
                        Operators.GetItemValue(((PhpHashtable)locals)["firstbill"], (PhpValue)@"H1", false), ctx), 0, 1));
                }
            }

            // Runs with the same locals array, so it can see the open connection, the config row
            // and formid set above.
            taxbill_load_text_php.FillBoxData(ctx, locals, @this, self);

            // The batch value is escaped before it is spliced between the single quotes of the
            // procedure call, so quotes in it cannot end the string literal.
            PhpValue escapedBatch = EscapeStringSite.Target(EscapeStringSite, ((PhpHashtable)locals)["conn"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), ((PhpHashtable)locals)["batch"]);
            // The capacity of 3 matches the three pieces appended below.
            PhpString.Blob sqlText = new PhpString.Blob(3);
            // The opening quote of the procedure argument is written before the escaped batch
            // value.
            sqlText.Add(@"call get_sample_bills('");
            // Appended with ctx so the PhpValue is converted to text under the context's string
            // rules.
            sqlText.Add(escapedBatch, ctx);
            // Closes the quote and the call. For batch 7 the whole text is "call
            // get_sample_bills('7');".
            sqlText.Add(@"');");
            // Stored as the sql local because the query call below reads it from there by
            // reference.
            locals.SetItemValue(new Pchp.Core.IntStringKey(@"sql"), (PhpValue)new PhpString(sqlText));

            // IndirectLocal passes the sql entry of locals by its slot, not as a copied value. The
            // result goes under the shared result key that the row loop and num_rows read.
            locals.SetItemValue(CommonPhpArrayKeys.result, BillsQuerySite.Target(BillsQuerySite,
                ((PhpHashtable)locals)["conn"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(self),
                new Pchp.Core.IndirectLocal(locals, "sql")));

            // Rows are walked only when num_rows is positive. With no rows the loop is skipped,
            // but Output still runs, so the response is a document with no bills.
            if (Comparison.Compare(NumRowsSite.Target(NumRowsSite, ((PhpHashtable)locals)[CommonPhpArrayKeys.result], ctx,
                    new Pchp.Core.Dynamic.CallerTypeParam(self)), 0L) > 0)
            {
                // Endless loop whose only exit is the falsy-fetch break below.
                for (;;)
                {
                    // Each fetch_assoc call advances the result by one row and returns it as an
                    // associative array.
                    value = BillsFetchSite.Target(BillsFetchSite, ((PhpHashtable)locals)[CommonPhpArrayKeys.result], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self));
                    // The row is stored before the falsy test, so after the loop the row local
                    // holds the final falsy fetch.
                    locals.SetItemValue(new Pchp.Core.IntStringKey(@"row"), value);

                    // fetch_assoc yields a falsy value once the result is exhausted, and that is
                    // the only way out of the loop.
                    if (!value.ToBoolean())
                    {
                        // Leaving the loop goes straight on to Output.
                        break;
                    }

                    // The per-row locals read below (installment, payments, backpage) are read
                    // only after this call, so it must run before any drawing for the row.
                    taxbill_set_variables_php.SetVariables(ctx, locals, @this, self);

                    // Cleared for every row so that a barcode from the previous bill is never
                    // carried into this one.
                    locals.SetItemValue(new Pchp.Core.IntStringKey(@"imbarcode"), (PhpValue)@"");

                    // Starts this bill's front page. With auto page break on, content past the 10
                    // mm bottom margin continues on further pages.
                    AddStubPageSite.Target(AddStubPageSite, ((PhpHashtable)locals)["pdf"], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self));

                    // y2 is the vertical origin every stub element is offset from. With 0 here,
                    // the collector caption sits at y 0 + 88 = 88 mm on the Letter page.
                    locals.SetItemValue(new Pchp.Core.IntStringKey(@"y2"), (PhpValue)0L);

                    // Caption font for the collector stub: ArialNarrow, no style, 8 point.
                    SetCollectorFontSite.Target(SetCollectorFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self), @"ArialNarrow", @"", 8L);

                    // x is 185 mm. y is y2 + 88, which is 88 mm while y2 is 0.
                    SetCollectorPositionSite.Target(SetCollectorPositionSite, ((PhpHashtable)locals)["pdf"], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self), 185L,
                        PhpNumber.Add(((PhpHashtable)locals)["y2"], 88L));

                    // FPDF cell arguments: width 20 mm, height 3 mm, text, no border (0), cursor
                    // to the right afterwards (0), left-aligned ("L").
                    CollectorCaptionSite.Target(CollectorCaptionSite, ((PhpHashtable)locals)["pdf"], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self), 20L, 3L, @"Tax Collector Copy", 0L, 0L, @"L");

                    // The collector and taxpayer stubs use the same routine. Only y2 and the
                    // caption set before each call differ.
                    taxbill_stub_php.RenderTaxBill(ctx, locals, @this, self);

                    // The payment-plan checkbox is drawn only on the collector stub, when
                    // installment is not "N" and payments exceeds 1. Its box is 6 x 6 at x 5, y2 +
                    // 58, and the caption starts at x 12, y2 + 60, just right of the box.
                    if (((PhpHashtable)locals)["installment"] != "N" &&
                        Comparison.Compare(((PhpHashtable)locals)["payments"], 1L) > 0)
                    {
                        // FPDF Rect with style "D" draws only the outline. With y2 at 0 the 6 x 6
                        // box sits at x 5, y 58.
                        PaymentPlanBoxSite.Target(PaymentPlanBoxSite, ((PhpHashtable)locals)["pdf"], ctx,
                            new Pchp.Core.Dynamic.CallerTypeParam(self), 5L,
                            PhpNumber.Add(((PhpHashtable)locals)["y2"], 58L), 6L, 6L, @"D");

                        // Uses the separately registered bold family with an empty style, not
                        // ArialNarrow with style B.
                        PaymentPlanFontSite.Target(PaymentPlanFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                            new Pchp.Core.Dynamic.CallerTypeParam(self), @"ArialNarrowBold", @"", 10L);

                        // Places the caption at x 12, y 60 while y2 is 0, two millimetres below
                        // the box's top edge.
                        PaymentPlanPositionSite.Target(PaymentPlanPositionSite, ((PhpHashtable)locals)["pdf"], ctx,
                            new Pchp.Core.Dynamic.CallerTypeParam(self), 12L,
                            PhpNumber.Add(((PhpHashtable)locals)["y2"], 60L));

                        // Same cell layout as the stub captions (no border, cursor to the right,
                        // left-aligned), but 2 mm high for the longer caption.
                        PaymentPlanCaptionSite.Target(PaymentPlanCaptionSite, ((PhpHashtable)locals)["pdf"], ctx,
                            new Pchp.Core.Dynamic.CallerTypeParam(self), 20L, 2L,
                            @"Check here for payment plan option and return with Payment Coupon #1.", 0L, 0L, @"L");
                    }

                    // The taxpayer stub reuses the same stub layout, shifted down 93 mm. Its
                    // caption therefore lands at y 93 + 88 = 181.
                    locals.SetItemValue(new Pchp.Core.IntStringKey(@"y2"), (PhpValue)93L);

                    // Same font as the collector caption, so the two stubs look alike.
                    SetPayerFontSite.Target(SetPayerFontSite, ((PhpHashtable)locals)["pdf"], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self), @"ArialNarrow", @"", 8L);

                    // Same x of 185 as the collector caption, so the two captions line up
                    // vertically, 93 mm apart.
                    SetPayerPositionSite.Target(SetPayerPositionSite, ((PhpHashtable)locals)["pdf"], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self), 185L,
                        PhpNumber.Add(((PhpHashtable)locals)["y2"], 88L));

                    // Same cell arguments as the collector caption. Only the text differs.
                    PayerCaptionSite.Target(PayerCaptionSite, ((PhpHashtable)locals)["pdf"], ctx,
                        new Pchp.Core.Dynamic.CallerTypeParam(self), 20L, 3L, @"Tax Payer Copy", 0L, 0L, @"L");

                    // Second run of the stub routine, which now reads y2 as 93, so every stub
                    // element lands 93 mm lower.
                    taxbill_stub_php.RenderTaxBill(ctx, locals, @this, self);

                    // y2 of 186 (two stubs of 93) places coupons or plan notes below both stubs.
                    locals.SetItemValue(new Pchp.Core.IntStringKey(@"y2"), (PhpValue)186L);

                    // Coupons need more than one payment in the fetched row and installment other
                    // than "Y". That makes them exclusive with the plan notes below, which need
                    // installment "Y".
                    if (Comparison.Compare(Operators.GetItemValue(((PhpHashtable)locals)["row"], (PhpValue)@"payments", false), 1L) > 0 &&
                        ((PhpHashtable)locals)["installment"] != "Y")
                    {
                        // For example, a row with payments 4 and installment "N" gets coupons
                        // here, placed from y2 186.
                        PaymentCouponPage.RenderPaymentCoupons(ctx, locals, @this, self);
                    }

                    // Plan notes replace the coupons when the taxpayer is on an installment plan.
                    // This tests the payments local, not the row field used for coupons.
                    if (((PhpHashtable)locals)["installment"] == "Y" &&
                        Comparison.Compare(((PhpHashtable)locals)["payments"], 1L) > 0)
                    {
                        // For example, installment "Y" with payments 3 gets plan notes and, by the
                        // test above, no coupons.
                        taxbill_installment_notes_php.RenderPaymentPlanNotes(ctx, locals, @this, self);
                    }

                    // Each bill gets a second page unless backpage is "N". Any other value,
                    // including a missing one, adds it.
                    if (((PhpHashtable)locals)["backpage"] != "N")
                    {
                        // The back page is a fresh page, separate from the front page's stubs.
                        AddBackPageSite.Target(AddBackPageSite, ((PhpHashtable)locals)["pdf"], ctx,
                            new Pchp.Core.Dynamic.CallerTypeParam(self));

                        // The address block is drawn from the top of the back page. The value is
                        // the string "0", which PHP arithmetic treats as 0.
                        locals.SetItemValue(new Pchp.Core.IntStringKey(@"y2"), (PhpValue)@"0");

                        // The address block is drawn with y2 "0" from the line above, so it starts
                        // at the top of the back page.
                        taxbill_address_block_php.WriteAddressBlock(ctx, locals, @this, self);

                        // The back text then starts 93 mm down, below the address block.
                        locals.SetItemValue(new Pchp.Core.IntStringKey(@"y2"), (PhpValue)93L);

                        // Reads y2 as 93, so the back text begins 93 mm down the back page.
                        taxbill_back_text_php.RenderBackText(ctx, locals, @this, self);
                    }
                }
            }

            // The "I" destination sends the document inline to the browser or standard output once
            // all bills are drawn.
            OutputSite.Target(OutputSite, ((PhpHashtable)locals)["pdf"], ctx,
                new Pchp.Core.Dynamic.CallerTypeParam(self), @"I", new Pchp.Core.IndirectLocal(locals, "sample"));

            // Returned as the script's include result.
            return 1L;
        }

        /// <summary>
        /// Each call site below is created once and cached statically, so the dynamic member lookup
        /// on the PDF, connection or result object is bound per site rather than per call.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, bool, long>> SetAutoPageBreakSite
            =
            System.Runtime.CompilerServices.CallSite<
                System.Action<
                    System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                        .CallerTypeParam, bool, long>>.Create(
                Pchp.Core.Dynamic.BinderFactory.
                    InstanceFunction(
                        @"SetAutoPageBreak", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
            ;

        /// <summary>
        /// Binds AddFont by name on whatever object locals["pdf"] holds. The arguments are family,
        /// style and definition file.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                .CallerTypeParam, string, string, string>>
            AddArialNarrowFontSite =
            System.Runtime.CompilerServices.CallSite<System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                .CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                @"AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// A separate site from the other AddFont calls, though all of them bind the same method
        /// with the same three string arguments.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>
            AddArialNarrowBoldFontSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                    @"AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Site for the barcode font registration, with the same signature as the other AddFont
        /// sites.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>
            AddBarcodeFontSite =
                System.Runtime.CompilerServices.CallSite<System.Action<
                    System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                    @"AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Site for the CourierBold registration.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>
            AddCourierBoldFontSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                    @"AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Site for the IMb registration.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>
            AddImbFontSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                    @"AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Site for the Consolas registration.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>
            AddConsolasFontSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                    @"AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Site for the ConsolasBold registration, the last AddFont site.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>
            AddConsolasBoldFontSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                    @"AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Binds query on the MySQL connection with one SQL string. The result object it returns is
        /// stored as cresult.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, Pchp.Core.PhpValue>> ConfigQuerySite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, string, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic
                        .BinderFactory.InstanceFunction(@"query",
                            Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle
                            , typeof(Pchp.Core.PhpValue).TypeHandle))
                ;

        /// <summary>
        /// Binds fetch_assoc on the config result. It returns the first row or a falsy value.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, Pchp.Core.PhpValue>> ConfigFetchSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"fetch_assoc", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle))
                ;

        /// <summary>
        /// Binds execute_query, which takes the SQL and an array of parameters. The batch fills the
        /// ? placeholder from that array, so it is never spliced into the text of this query.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, Pchp.Core.PhpArray, Pchp.Core.PhpValue>> FirstBillQuerySite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, string, Pchp.Core.PhpArray, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"execute_query", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle))
                ;

        /// <summary>
        /// Binds fetch_assoc on the result that execute_query returns, so the first bill row can be
        /// fetched in the same expression.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, Pchp.Core.PhpValue>> FirstBillFetchSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"fetch_assoc", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle))
                ;

        /// <summary>
        /// Binds real_escape_string on the connection. The escaped batch it returns is what goes
        /// between the quotes of the procedure call.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, Pchp.Core.PhpValue, Pchp.Core.PhpValue>> EscapeStringSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, Pchp.Core.PhpValue, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"real_escape_string", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle))
                ;

        /// <summary>
        /// Binds query with its SQL passed as an IndirectLocal, unlike ConfigQuerySite, which
        /// passes a plain string.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, Pchp.Core.IndirectLocal, Pchp.Core.PhpValue>> BillsQuerySite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, Pchp.Core.IndirectLocal, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"query", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle))
                ;

        /// <summary>
        /// This site reads a property rather than calling a method.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, Pchp.Core.PhpValue>> NumRowsSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.GetField(
                        @"num_rows", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle, (Pchp.CodeAnalysis.Semantics.AccessMask)1))
                ;

        /// <summary>
        /// Binds AddPage with no arguments, for the front page of each bill.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>> AddStubPageSite = System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"AddPage", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds SetFont with family, style and size, for the collector caption.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, long>> SetCollectorFontSite =
            System.Runtime.CompilerServices.CallSite<
                System.Action<
                    System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                        .CallerTypeParam, string, string, long>>.Create(
                Pchp.Core.Dynamic.BinderFactory.
                    InstanceFunction(
                        @"SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
            ;

        /// <summary>
        /// Binds setxy with a long x and a PhpNumber y, since y is computed as y2 plus an offset.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, long, Pchp.Core.PhpNumber>>
            SetCollectorPositionSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                        .CallerTypeParam, long, Pchp.Core.PhpNumber>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Binds cell with width, height, text, border, ln and align, for the collector caption.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, long, long, string, long, long, string>> CollectorCaptionSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Action<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, long, long, string, long, long, string>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds Rect with x, a computed y, width, height and the style string.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, long, Pchp.Core.PhpNumber, long, long, string>> PaymentPlanBoxSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Action<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, long, Pchp.Core.PhpNumber, long, long, string>>.Create(
                    Pchp.Core.Dynamic
                        .BinderFactory.InstanceFunction(@"Rect",
                            Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle
                            , typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds SetFont for the payment plan caption.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, long>> PaymentPlanFontSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Action<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, string, string, long>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds setxy for the payment plan caption, with the same argument types as the stub
        /// caption sites.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, long, Pchp.Core.PhpNumber>>
            PaymentPlanPositionSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                        .CallerTypeParam, long, Pchp.Core.PhpNumber>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Binds cell for the payment plan caption.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, long, long, string, long, long, string>> PaymentPlanCaptionSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Action<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, long, long, string, long, long, string>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds SetFont for the taxpayer caption.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, string, long>> SetPayerFontSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Action<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, string, string, long>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds setxy for the taxpayer caption.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, long, Pchp.Core.PhpNumber>>
            SetPayerPositionSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                        .CallerTypeParam, long, Pchp.Core.PhpNumber>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Binds cell for the taxpayer caption.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, long, long, string, long, long, string>> PayerCaptionSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Action<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, long, long, string, long, long, string>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds AddPage for the back page. It is a separate site from AddStubPageSite, though both
        /// call the same method.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>> AddBackPageSite = System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction(@"AddPage", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle))
                ;

        /// <summary>
        /// Binds fetch_assoc on the bills result. It is called once per loop pass, plus once more
        /// for the final falsy fetch.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Func<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, Pchp.Core.PhpValue>> BillsFetchSite =
            System.Runtime.CompilerServices.CallSite<
                    System.Func<
                        System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                            .CallerTypeParam, Pchp.Core.PhpValue>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"fetch_assoc", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle))
                ;

        /// <summary>
        /// Binds Output with a destination string and an IndirectLocal second argument, which reads
        /// the locals entry named sample.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<
            System.Action<
                System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic
                    .CallerTypeParam, string, Pchp.Core.IndirectLocal>>
            OutputSite =
                System.Runtime.CompilerServices.CallSite<
                    System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context
                    , Pchp.Core.Dynamic
                        .CallerTypeParam, string, Pchp.Core.IndirectLocal>>.Create(
                    Pchp.Core.Dynamic.BinderFactory.InstanceFunction(
                        @"Output", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>Main</summary>
        public static PhpValue Execute(Pchp.Core.Context ctx, Pchp.Core.PhpArray locals, object @this, System.RuntimeTypeHandle self)
            => (PhpValue)RenderSampleBill(ctx, locals, @this, self);
    }
}
