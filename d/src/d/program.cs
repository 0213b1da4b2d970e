/*
 * Builds one PDF of tax bills from a local SQLite database, as a compiled PHP script whose
 * variables all live in the shared locals array. It reads the first queued bill to choose the
 * municipality code and tax type, then loads the matching rate row and keeps a t-prefixed copy of
 * each rate column. It fills box text through another script and writes a diagnostic log to
 * test.txt. It then raises the batch counter in config, and for each queued row adds a page and
 * draws either a full bill or a coupon-only page. Included scripts read and write the same locals,
 * so what is assigned before each call matters.
 */
using System.Runtime.CompilerServices;
using Pchp.Core;
using Pchp.Core.Dynamic;

namespace d
{
    /// <summary>
    /// Registers the class with the runtime as the compiled form of program.php, so the included
    /// scripts and the context can resolve it.
    /// </summary>
    [ScriptAttribute("program.php", 638121544022825040L)]
    public abstract class program_php
    {
        /// <summary>
        /// The twelve rate columns, in the order the rate query selects them. Each name is copied
        /// into a local of the same name prefixed with t after the query, and RestoreRates copies
        /// those back.
        /// </summary>
        private static readonly string[] RateColumns =
        {
            "c1by", "c2by", "c3by", "c4by", "c5by", "c6by",
            "c1after", "c2after", "c3after", "c4after", "c5after", "c6after"
        };

        /// <summary>
        /// Runs the whole script body and always returns 1. Every PHP variable is an entry in
        /// locals, which is passed unchanged to each included script so they can exchange values.
        /// </summary>
        public static long BuildTaxBill(Context ctx, PhpArray locals, object @this, System.RuntimeTypeHandle callerType)
        {
            // Wraps the caller type once so every dynamic method call below resolves member
            // visibility against the same class context.
            var caller = new CallerTypeParam(callerType);

            PhpValue Var(string name) => ((PhpHashtable)locals)[name];
            void Set(string name, PhpValue value) => locals.SetItemValue(new IntStringKey(name), value);
            // DeepCopy gives the assignment PHP value semantics, so a later change to the source
            // array or string does not show through the new variable.
            PhpValue Copy(PhpValue value) => value.GetValue().DeepCopy();
            PhpValue Item(PhpValue array, string key) => Operators.GetItemValue(array, (PhpValue)key, false);
            PhpValue FirstChar(PhpValue value)
            {
                PhpString first = Pchp.Library.Strings.substr(Pchp.Core.Convert.ToPhpString(value, ctx), 0, 1);
                // A null substr result, such as for a null or missing column, is turned into PHP
                // false, so later loose comparisons against "I", "C" or "S" fail instead of
                // matching.
                return PhpString.IsNull(first) ? PhpValue.False : (PhpValue)first;
            }
            // f1 must already hold the handle opened further down. Log and the final fclose both
            // read it back from locals on each call.
            PhpResource LogFile() => (PhpResource)Pchp.Core.Convert.AsObject(Var("f1"));
            void Log(PhpString text) => Pchp.Library.PhpPath.fwrite(ctx, LogFile(), text, -1);
            // Rewrites c1by through c6after from the t-prefixed copies taken right after the rate
            // query. Included rendering scripts share these locals, so this runs before coupons
            // are drawn to restore the queried values.
            void RestoreRates()
            {
                foreach (string column in RateColumns)
                {
                    Set(column, Copy(Var("t" + column)));
                }
            }

            ctx.OnInclude<program_php>();
            e.dash_php.IncludeDash(ctx, locals, @this, callerType);
            ctx.ExpectTypeDeclared<PDF_Dash>();
            // Portrait orientation, millimetre units and Letter paper. Every later drawing call
            // goes through the pdf local created here.
            Set("pdf", PhpValue.FromClass(new PDF_Dash(ctx, (PhpValue)"P", (PhpValue)"mm", (PhpValue)"Letter")));
            // Automatic page breaks are off, with a margin of 10, so each page's content is placed
            // only by the explicit coordinates and AddPage calls below.
            SetAutoPageBreakSite.Target(SetAutoPageBreakSite, Var("pdf"), ctx, caller, false, 10L);
            AddFontSite.Target(AddFontSite, Var("pdf"), ctx, caller, "ArialNarrow", "", "ARIALN.php");
            AddFontSite.Target(AddFontSite, Var("pdf"), ctx, caller, "ArialNarrowBold", "", "ARIALNB.php");
            AddFontSite.Target(AddFontSite, Var("pdf"), ctx, caller, "3of9barcode", "", "free3of9.php");
            AddFontSite.Target(AddFontSite, Var("pdf"), ctx, caller, "CourierBold", "", "courierb.php");
            AddFontSite.Target(AddFontSite, Var("pdf"), ctx, caller, "IMb", "", "USPSIMBStandard.php");
            AddFontSite.Target(AddFontSite, Var("pdf"), ctx, caller, "Consolas", "", "consola.php");
            AddFontSite.Target(AddFontSite, Var("pdf"), ctx, caller, "ConsolasBold", "", "consolab.php");

            // Default values, overwritten by the first queued row when the query returns one.
            Set("mcode", (PhpValue)"97");
            Set("formid", (PhpValue)"TaxFormA");
            Set("taxtype", (PhpValue)"S");
            Set("boxconn", PhpValue.FromClass(new Peachpie.Library.PDO.PDO(ctx, "sqlite:forms2print.db")));
            // Only the first queued row is read here. Its first two parcel characters serve as the
            // municipality code for the whole batch's rate lookup.
            Set("cresult", QuerySite.Target(QuerySite, Var("boxconn"), ctx, caller, "select substr(parcel,1,2) as mcode, taxtype, H1, BOX1A from taxbillstoprint limit 1;"));
            Set("crow", FetchSite.Target(FetchSite, Var("cresult"), ctx, caller));
            Set("mcode", Copy(Item(Var("crow"), "mcode")));
            Set("taxtype", Copy(Item(Var("crow"), "taxtype")));
            // interim holds the first character of BOX1A and later picks the log label and whether
            // the interim box text is swapped in.
            Set("interim", FirstChar(Item(Var("crow"), "BOX1A")));
            Set("mybox1a", Copy(Item(Var("crow"), "BOX1A")));
            // Falls back to the first character of H1 when taxtype is null or sorts before "!".
            // For example, an empty string compares below "!" and so triggers the fallback.
            if (StrictComparison.CeqNull(Var("taxtype")) || Comparison.Compare(Var("taxtype"), (PhpValue)"!") < 0)
            {
                Set("taxtype", FirstChar(Item(Var("crow"), "H1")));
            }
            // A per-capita heading overrides any tax type found above and marks the batch as
            // per-capita only.
            if (Pchp.Library.Strings.str_contains(Item(Var("crow"), "H1").AsString(ctx), "PER CAPITA"))
            {
                Set("taxtype", (PhpValue)"P");
                Set("pconly", (PhpValue)"Y");
            }

            Set("sql", (PhpValue)"select c1by, c2by, c3by, c4by, c5by, c6by, c1after, c2after, c3after, c4after, c5after, c6after from taxrates where mcode=? and taxtype=?  limit 1;");
            PhpArray rateParameters = new PhpArray(2);
            // Both parameters are bound as strings; a null value converts to an empty string,
            // which then matches no stored code.
            rateParameters.Add((PhpValue)Var("mcode").ToString(ctx));
            rateParameters.Add((PhpValue)Var("taxtype").ToString(ctx));
            // prepare receives the sql local by reference through IndirectLocal. The returned
            // statement is executed with the two positional values and then stored in cresult for
            // the fetch.
            PhpValue rateStatement = PrepareSite.Target(PrepareSite, Var("boxconn"), ctx, caller, new IndirectLocal(locals, "sql"));
            ExecuteSite.Target(ExecuteSite, rateStatement, ctx, caller, rateParameters);
            Set("cresult", rateStatement);
            Set("trow", FetchSite.Target(FetchSite, Var("cresult"), ctx, caller));
            // Saves each rate column under its t-prefixed name. Later code never reads trow again;
            // it uses only these saved copies through RestoreRates.
            foreach (string column in RateColumns)
            {
                Set("t" + column, Copy(Item(Var("trow"), column)));
            }

            // Must run after the rate locals exist and before logging, because the log below
            // prints boxR, InterimboxR and mybox1a as they stand after this call.
            taxbill_load_text_php.FillBoxData(ctx, locals, @this, callerType);

            // Mode "w" truncates test.txt on each run. A failed open stores PHP false in f1.
            PhpResource logFile = Pchp.Library.PhpPath.fopen(ctx, null, "test.txt", "w");
            Set("f1", logFile != null ? (PhpValue)logFile : PhpValue.False);
            PhpString.Blob boxText = new PhpString.Blob(2);
            boxText.Add(Var("mybox1a"), ctx);
            boxText.Add("\n\n");
            Log(new PhpString(boxText));
            // The four checks below write exactly one label. Any value other than I, C or S,
            // including false from an empty BOX1A, falls through to "Who Knows".
            if (Var("interim") == "I")
            {
                Log((PhpString)"Interim");
            }
            if (Var("interim") == "C")
            {
                Log((PhpString)"County");
            }
            if (Var("interim") == "S")
            {
                Log((PhpString)"School");
            }
            if (Var("interim") != "I" && Var("interim") != "S" && Var("interim") != "C")
            {
                Log((PhpString)"Who Knows");
            }
            Log((PhpString)"\n\n");
            PhpString.Blob interimText = new PhpString.Blob(3);
            interimText.Add("Interim: [");
            interimText.Add(Var("interim"), ctx);
            interimText.Add("]\n");
            Log(new PhpString(interimText));
            Log(Pchp.Library.PhpSerialization.serialize(ctx, callerType, Var("boxR")));
            Log((PhpString)"\n--------------\n");
            Log(Pchp.Library.PhpSerialization.serialize(ctx, callerType, Var("InterimboxR")));
            Log((PhpString)"\n--------------\n");
            // For interim bills the interim box text replaces boxR, but only when InterimboxR has
            // at least one element; otherwise the regular text stays.
            if (Var("interim") == "I")
            {
                if (Pchp.Library.Variables.count(Var("InterimboxR")) > 0L)
                {
                    Log((PhpString)"\nSwapping Interim Text\n");
                    Set("boxR", Copy(Var("InterimboxR")));
                }
            }
            Log(Pchp.Library.PhpSerialization.serialize(ctx, callerType, Var("boxR")));
            Pchp.Library.PhpPath.fclose(LogFile());

            // The counter is raised and committed before any page is drawn, and the new value
            // names the output file. For example, a stored value of 41 becomes 42 and the batch is
            // saved as 42.pdf.
            Set("cresult", QuerySite.Target(QuerySite, Var("boxconn"), ctx, caller, "update config set myvalue=cast(myvalue as int)+1 where mykey='batch';"));
            Set("cresult", QuerySite.Target(QuerySite, Var("boxconn"), ctx, caller, "select myvalue from config where mykey='batch';"));
            Set("crow", FetchSite.Target(FetchSite, Var("cresult"), ctx, caller));
            Set("batch", Copy(Item(Var("crow"), "myvalue")));

            // A second connection to the same database file runs the row loop, separate from
            // boxconn.
            Set("conn", PhpValue.FromClass(new Peachpie.Library.PDO.PDO(ctx, "sqlite:forms2print.db")));
            Set("sql", (PhpValue)"select * from taxbillstoprint;");
            Set("result", QueryLocalSite.Target(QueryLocalSite, Var("conn"), ctx, caller, new IndirectLocal(locals, "sql")));

            // Each pass fetches the next queued row; fetch returns false after the last one, which
            // ends the loop.
            for (;;)
            {
                PhpValue row = FetchSite.Target(FetchSite, Var("result"), ctx, caller);
                Set("row", row);
                if (!row.ToBoolean())
                {
                    break;
                }

                // pconly is reset to N both before and after SetVariables, which shares these
                // locals, so any value that script leaves is replaced by N.
                Set("pconly", (PhpValue)"N");
                taxbill_set_variables_php.SetVariables(ctx, locals, @this, callerType);
                Set("pconly", (PhpValue)"N");
                if (FirstChar(Item(Var("row"), "BOX1A")) != "I")
                {
                    Set("DT1", Copy(Var("DT1")));
                }
                PhpValue mcode = Var("mcode");
                if (mcode == "21" || mcode == "22" || mcode == "34" || mcode == "50")
                {
                    Set("dummy", (PhpValue)"This is a line that does not effect the program at all");
                }
                Set("imbarcode", (PhpValue)"");
                // Every row starts on a fresh page. imbarcode is cleared first so a barcode from
                // the previous row is not carried over.
                AddPageSite.Target(AddPageSite, Var("pdf"), ctx, caller);

                // Rows not marked coupon-only get the full bill. The page is laid out in bands
                // whose top is held in y2: 0 for the collector copy, 93 for the payer copy and 186
                // for the bottom band.
                if (Item(Var("row"), "coupononly") != "Y")
                {
                    Set("y2", (PhpValue)0L);
                    SetFontSite.Target(SetFontSite, Var("pdf"), ctx, caller, "ArialNarrow", "", 8L);
                    SetXYSite.Target(SetXYSite, Var("pdf"), ctx, caller, 185L, PhpNumber.Add(Var("y2"), 88L));
                    CellSite.Target(CellSite, Var("pdf"), ctx, caller, 20L, 3L, "Tax Collector Copy", 0L, 0L, "L");
                    taxbill_stub_php.RenderTaxBill(ctx, locals, @this, callerType);
                    // installment and payments are locals that the included scripts set, not row
                    // columns. The plan checkbox and first-payment line appear only for
                    // installment bills with more than one payment.
                    if (Var("installment") == "Y" && Comparison.Compare(Var("payments"), 1L) > 0)
                    {
                        RectSite.Target(RectSite, Var("pdf"), ctx, caller, 5L, PhpNumber.Add(Var("y2"), 58L), 6L, 6L, "D");
                        SetFontSite.Target(SetFontSite, Var("pdf"), ctx, caller, "ArialNarrowBold", "", 10L);
                        SetXYSite.Target(SetXYSite, Var("pdf"), ctx, caller, 12L, PhpNumber.Add(Var("y2"), 60L));
                        PhpString.Blob planText = new PhpString.Blob(5);
                        planText.Add("Check here for payment plan option. (First Payment of $");
                        // first_payment is formatted with two decimals, a dot decimal point and
                        // comma thousands separators; for example, 1234.5 becomes 1,234.50.
                        planText.Add(Pchp.Library.Strings.number_format(Item(Var("row"), "first_payment").ToDouble(), 2, ".", ","));
                        planText.Add(" Due By: ");
                        planText.Add(Item(Var("row"), "c1by"), ctx);
                        planText.Add(")");
                        CellTextSite.Target(CellTextSite, Var("pdf"), ctx, caller, 20L, 2L, new PhpString(planText), 0L, 0L, "L");
                    }
                    Set("y2", (PhpValue)93L);
                    SetFontSite.Target(SetFontSite, Var("pdf"), ctx, caller, "ArialNarrow", "", 8L);
                    SetXYSite.Target(SetXYSite, Var("pdf"), ctx, caller, 185L, PhpNumber.Add(Var("y2"), 88L));
                    CellSite.Target(CellSite, Var("pdf"), ctx, caller, 20L, 3L, "Tax Payer Copy", 0L, 0L, "L");
                    taxbill_stub_php.RenderTaxBill(ctx, locals, @this, callerType);
                    Set("y2", (PhpValue)186L);
                    // RestoreRates runs after both stub renders so the coupon and notes scripts
                    // start from the queried rate dates.
                    RestoreRates();
                    // Separate payment coupons are drawn only when installment is N, the row has
                    // more than one payment and a positive payment amount. Installment bills get
                    // the notes below instead.
                    if (Comparison.Compare(Item(Var("row"), "payments"), 1L) > 0
                        && Var("installment") == "N"
                        && Comparison.Compare(Item(Var("row"), "payment_amount"), 0L) > 0)
                    {
                        PaymentCouponPage.RenderPaymentCoupons(ctx, locals, @this, callerType);
                    }
                    if (Var("installment") == "Y" && Comparison.Compare(Var("payments"), 1L) > 0)
                    {
                        taxbill_installment_notes_php.RenderPaymentPlanNotes(ctx, locals, @this, callerType);
                    }
                    // Any backpage value other than N adds a second page with the address block at
                    // the top and the back text from y2 93.
                    if (Var("backpage") != "N")
                    {
                        AddPageSite.Target(AddPageSite, Var("pdf"), ctx, caller);
                        Set("y2", (PhpValue)"0");
                        taxbill_address_block_php.WriteAddressBlock(ctx, locals, @this, callerType);
                        Set("y2", (PhpValue)93L);
                        taxbill_back_text_php.RenderBackText(ctx, locals, @this, callerType);
                    }
                }
                else
                {
                    // Coupon-only layout: up to five coupons in two columns, with the left column
                    // at x 2 and the right at x 107, separated by dashed cut lines.
                    SetLineWidthSite.Target(SetLineWidthSite, Var("pdf"), ctx, caller, 0.1);
                    Set("y2", (PhpValue)0L);
                    taxbill_payment_box6_php.RenderPaymentBox(ctx, locals, @this, callerType);
                    Set("payment", Copy(Item(Var("row"), "payment_amount")));
                    Set("late", (PhpValue)"");
                    RestoreRates();
                    Set("payby", Copy(Var("c6by")));
                    // A due date counts as present when it sorts above "!", so an empty or null
                    // date skips coupon 6 and leaves late as an empty string.
                    if (Comparison.Compare(Var("payby"), (PhpValue)"!") > 0)
                    {
                        Set("x", (PhpValue)107L);
                        Set("cpn", (PhpValue)6L);
                        Set("late", Copy(Item(Var("row"), "last_penalty_payment")));
                        taxbill_coupon_php.RenderCoupon(ctx, locals, @this, callerType);
                    }
                    // Defaults for the cut lines when there is no coupon 5: the horizontal dash
                    // starts at x 152 and the vertical dash starts at y 186.
                    Set("dash_startx", (PhpValue)152L);
                    Set("dash_starty", (PhpValue)186L);
                    // With a coupon 5 date, the second band at y2 93 is used and the horizontal
                    // cut line widens to start at x 5.
                    if (Comparison.Compare(Var("c5by"), (PhpValue)"!") > 0)
                    {
                        Set("y2", (PhpValue)93L);
                        Set("dash_startx", (PhpValue)5L);
                        Set("x", (PhpValue)2L);
                        Set("cpn", (PhpValue)5L);
                        Set("payby", Copy(Var("c5by")));
                        Set("late", Copy(Item(Var("row"), "penalty_payment")));
                        taxbill_coupon_php.RenderCoupon(ctx, locals, @this, callerType);
                    }
                    Set("payby", Copy(Var("c4by")));
                    if (Comparison.Compare(Var("payby"), (PhpValue)"!") > 0)
                    {
                        // The horizontal cut runs from dash_startx to x 210 at the current y2,
                        // which is 93 when coupon 5 was drawn. Both ends are read through locals
                        // by reference.
                        SetDashSite.Target(SetDashSite, Var("pdf"), ctx, caller, 2L, 1L);
                        DashLineSite.Target(DashLineSite, Var("pdf"), ctx, caller, new IndirectLocal(locals, "dash_startx"), new IndirectLocal(locals, "y2"), 210L, new IndirectLocal(locals, "y2"));
                        ImageSite.Target(ImageSite, Var("pdf"), ctx, caller, "cutup.jpg", 105L, 135L, 4L, 4L);
                        ImageAtSite.Target(ImageAtSite, Var("pdf"), ctx, caller, "cut.jpg", 150L, PhpNumber.Sub(Var("y2"), 2L), 4L, 4L);
                        ImageAtSite.Target(ImageAtSite, Var("pdf"), ctx, caller, "cut.jpg", 40L, PhpNumber.Sub(Var("y2"), 2L), 4L, 4L);
                        Set("x", (PhpValue)107L);
                        Set("cpn", (PhpValue)4L);
                        taxbill_coupon_php.RenderCoupon(ctx, locals, @this, callerType);
                        // late changes only after coupon 4 is drawn, so coupon 4 uses whatever
                        // late the earlier coupons left, and coupon 3 gets penalty_payment.
                        Set("late", Copy(Item(Var("row"), "penalty_payment")));
                        // Once coupon 4 exists, the vertical cut between columns starts at y 93
                        // instead of 186.
                        Set("dash_starty", (PhpValue)93L);
                    }
                    SetDashSite.Target(SetDashSite, Var("pdf"), ctx, caller, 2L, 1L);
                    // Vertical cut between the two columns at x 107, ending at y 272.
                    VerticalLineSite.Target(VerticalLineSite, Var("pdf"), ctx, caller, 107L, new IndirectLocal(locals, "dash_starty"), 107L, 272L);
                    // Coupons 3 and 2 fill the bottom band at y2 186 and are drawn without
                    // checking their due dates.
                    Set("y2", (PhpValue)186L);
                    SetXYSite.Target(SetXYSite, Var("pdf"), ctx, caller, 5L, PhpNumber.Add(Var("y2"), 1L));
                    ImageAtSite.Target(ImageAtSite, Var("pdf"), ctx, caller, "cut.jpg", 150L, PhpNumber.Sub(Var("y2"), 2L), 4L, 4L);
                    ImageAtSite.Target(ImageAtSite, Var("pdf"), ctx, caller, "cut.jpg", 40L, PhpNumber.Sub(Var("y2"), 2L), 4L, 4L);
                    SetDashSite.Target(SetDashSite, Var("pdf"), ctx, caller, 2L, 1L);
                    HorizontalLineSite.Target(HorizontalLineSite, Var("pdf"), ctx, caller, 5L, new IndirectLocal(locals, "y2"), 210L, new IndirectLocal(locals, "y2"));
                    ImageSite.Target(ImageSite, Var("pdf"), ctx, caller, "cutup.jpg", 105L, 225L, 4L, 4L);
                    Set("x", (PhpValue)2L);
                    Set("cpn", (PhpValue)3L);
                    Set("payby", Copy(Var("c3by")));
                    taxbill_coupon_php.RenderCoupon(ctx, locals, @this, callerType);
                    Set("late", Copy(Item(Var("row"), "penalty_payment")));
                    Set("x", (PhpValue)107L);
                    Set("cpn", (PhpValue)2L);
                    Set("payby", Copy(Var("c2by")));
                    taxbill_coupon_php.RenderCoupon(ctx, locals, @this, callerType);
                }
            }

            PhpString.Blob outputName = new PhpString.Blob(2);
            outputName.Add(Var("batch"), ctx);
            outputName.Add(".pdf");
            // Destination F writes the finished document to a file named after the batch counter
            // rather than sending it to output.
            OutputSite.Target(OutputSite, Var("pdf"), ctx, caller, "F", new PhpString(outputName));
            return 1L;
        }

        /// <summary>
        /// Creates a dynamic call site that invokes the named instance method on whatever object is
        /// passed first, with no fixed type context and the given return type.
        /// </summary>
        private static CallSite<T> Bind<T>(string name, System.Type returnType) where T : class
        {
            return CallSite<T>.Create(BinderFactory.InstanceFunction(name, Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, returnType.TypeHandle));
        }

        /// <summary>
        /// Each site is built once and reused for every row. A site's delegate signature is fixed,
        /// so the same PHP method called with different argument types, such as query, cell, Line
        /// or Image, needs a separate site.
        /// </summary>
        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, bool, long>> SetAutoPageBreakSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, bool, long>>("SetAutoPageBreak", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, string>> AddFontSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, string>>("AddFont", typeof(void));

        private static readonly CallSite<System.Func<CallSite, PhpValue, Context, CallerTypeParam, string, PhpValue>> QuerySite = Bind<System.Func<CallSite, PhpValue, Context, CallerTypeParam, string, PhpValue>>("query", typeof(PhpValue));

        private static readonly CallSite<System.Func<CallSite, PhpValue, Context, CallerTypeParam, IndirectLocal, PhpValue>> QueryLocalSite = Bind<System.Func<CallSite, PhpValue, Context, CallerTypeParam, IndirectLocal, PhpValue>>("query", typeof(PhpValue));

        private static readonly CallSite<System.Func<CallSite, PhpValue, Context, CallerTypeParam, IndirectLocal, PhpValue>> PrepareSite = Bind<System.Func<CallSite, PhpValue, Context, CallerTypeParam, IndirectLocal, PhpValue>>("prepare", typeof(PhpValue));

        private static readonly CallSite<System.Func<CallSite, PhpValue, Context, CallerTypeParam, PhpArray, PhpValue>> ExecuteSite = Bind<System.Func<CallSite, PhpValue, Context, CallerTypeParam, PhpArray, PhpValue>>("execute", typeof(PhpValue));

        private static readonly CallSite<System.Func<CallSite, PhpValue, Context, CallerTypeParam, PhpValue>> FetchSite = Bind<System.Func<CallSite, PhpValue, Context, CallerTypeParam, PhpValue>>("fetch", typeof(PhpValue));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam>> AddPageSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam>>("AddPage", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> SetFontSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>("SetFont", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> SetXYSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>("setxy", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>> CellSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>>("cell", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, PhpString, long, long, string>> CellTextSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, PhpString, long, long, string>>("cell", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber, long, long, string>> RectSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber, long, long, string>>("Rect", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, double>> SetLineWidthSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, double>>("SetLineWidth", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, long>> SetDashSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, long>>("SetDash", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, IndirectLocal, IndirectLocal, long, IndirectLocal>> DashLineSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, IndirectLocal, IndirectLocal, long, IndirectLocal>>("Line", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, IndirectLocal, long, long>> VerticalLineSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, IndirectLocal, long, long>>("Line", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, IndirectLocal, long, IndirectLocal>> HorizontalLineSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, long, IndirectLocal, long, IndirectLocal>>("Line", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, long, long, long, long>> ImageSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, long, long, long, long>>("Image", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, long, PhpNumber, long, long>> ImageAtSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, long, PhpNumber, long, long>>("Image", typeof(void));

        private static readonly CallSite<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, PhpString>> OutputSite = Bind<System.Action<CallSite, PhpValue, Context, CallerTypeParam, string, PhpString>>("Output", typeof(void));

        /// <summary>
        /// Same as BuildTaxBill, with the integer result wrapped as a PHP value.
        /// </summary>
        public static PhpValue BuildTaxBillValue(Context ctx, PhpArray locals, object @this, System.RuntimeTypeHandle callerType) => (PhpValue)BuildTaxBill(ctx, locals, @this, callerType);
    }
}
