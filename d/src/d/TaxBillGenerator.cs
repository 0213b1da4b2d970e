/*
 * Builds one PDF of sample tax bills for a single batch and sends it out through the PDF object's
 * Output call. BuildTaxBill picks the batch number, sets up the PDF object and its fonts, opens a
 * SQLite form database and a MySQL connection, and settles the district and tax type before the
 * form text is loaded. It then draws each bill row from the batch query in turn. All state moves
 * through the shared PHP locals table: the included steps it calls (FillBoxData, SetVariables,
 * RenderTaxBill and the others) read and write the same keys, such as pdf, row, y2, payments and
 * installment. That is why the order of assignments and calls below matters.
 */
using Pchp.Core;
using Pchp.Core.Dynamic;
namespace d {
#pragma warning disable 109 // new

/// <summary>
/// Registers this class as the script for the given PHP path, so the runtime can find and run it by
/// that name.
/// </summary>
[Pchp.Core.ScriptAttribute("taxbill-sample-5.php", 637899649846820522L)]
public abstract class TaxBillGenerator {
    /// <summary>
    /// Runs the whole script body against the caller's locals table and returns 1. Any exit before
    /// the end goes through ScriptDiedException.
    /// </summary>
    public static long
BuildTaxBill(Context @ctx, PhpArray @locals, object @this, System.RuntimeTypeHandle @self) {
// Marks this script as included in the context before its body runs.
ctx.OnInclude<TaxBillGenerator>();
{
// Scratch holder for the value just read from argv or $_GET, before it is deep-copied into batch.
PhpValue r;
            // A first command-line argument fills batch. Otherwise the batchno GET parameter does.
            if (Operators.offsetExists(((PhpHashtable)@locals)["argv"], (PhpValue)1L))
            {
// Index 1 is the first real argument, because argv[0] is the script path. DeepCopy keeps the
// stored batch apart from the argv array.
@locals.SetItemValue(new IntStringKey("batch"), ((r = Operators.GetItemValue(((PhpHashtable)@locals)["argv"], (PhpValue)1L, false))).GetValue().DeepCopy());
            }
            else
            {
// @ctx.Get is the request's $_GET array. This branch is reached only when argv has no index 1.
if(Operators.offsetExists((@ctx.Get),"batchno")) {
                    // The batch comes from the request unchanged. It is checked below only by the
                    // "!" comparison, and is escaped later, when the bill query is built.
                    @locals.SetItemValue(new IntStringKey("batch"), ((r = (((PhpHashtable)@ctx.Get)["batchno"]))).GetValue().DeepCopy());
                }
                else
                {
// Picks the hint to match how the script was started: command line or web request.
if(Comparison.Ceq(Pchp.Library.Standard.Miscellaneous.php_sapi_name(@ctx),"cli")){
                    // PHP_EOL ends the line, because the command-line hint has no HTML around it.
                    Operators.Echo("Please specify filename as the first argument" + (Pchp.Library.Environment.PHP_EOL), @ctx);
                }
else{
                    // The web hint gives a sample query string and has no line ending.
                    Operators.Echo("Please specify filename as a HTTP GET parameter \"batchno\", e.g., \"/sample.php?batchno=1234\"", @ctx);
                }

// Stops the script at this point. No PDF object or database connection has been made yet.
throw new ScriptDiedException();
}
            }
            // Rejects a batch that sorts below "!". For example, an empty batch "" sorts below "!"
            // and ends the script here, while "1234" passes, since '1' sorts above '!'.
            if (Comparison.Compare(((PhpHashtable)@locals)["batch"],(PhpValue)"!") < 0) {
                // The same web hint is printed whatever way the script was started.
                Operators.Echo("Please specify filename as a HTTP GET parameter \"batchno\", e.g., \"/sample.php?batchno=1234\"", @ctx);
                // Ends the script before any include or connection happens.
                throw new ScriptDiedException();
            }
// Must run before the next two lines. The include is expected to declare PDF_Dash, and the
// constructor call below needs that class.
e.dash_php.IncludeDash(@ctx, @locals, @this, @self);
            // Makes sure PDF_Dash is declared in this context before new is called on it. This is
            // why the include above must come first.
            @ctx.ExpectTypeDeclared<PDF_Dash>();
            // Portrait page, millimetre units, Letter paper. Every coordinate passed to setxy,
            // Rect and cell below is in these units.
            @locals.SetItemValue(new IntStringKey("pdf"), PhpValue.FromClass(new PDF_Dash(@ctx, (PhpValue)"P", (PhpValue)"mm", (PhpValue)"Letter")));
     // Passes false and 10 to SetAutoPageBreak. Pages are then added only by the explicit AddPage
     // calls in the bill loop.
     SetAutoPageBreakSite.Target(SetAutoPageBreakSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), false, 10L);
     // Each AddFont call registers a family name with its font definition file. The SetFont calls
     // here and in the included steps refer to these names, such as "ArialNarrow".
     AddFontArialNarrowSite.Target(AddFontArialNarrowSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "ArialNarrow", "", "ARIALN.php");
     AddFontArialNarrowBoldSite.Target(AddFontArialNarrowBoldSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "ArialNarrowBold", "", "ARIALNB.php");
     // Registers the 3of9barcode family from free3of9.php, with the same empty style argument as
     // the other fonts.
     AddFontBarcodeSite.Target(AddFontBarcodeSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "3of9barcode", "", "free3of9.php");
     AddFontCourierBoldSite.Target(AddFontCourierBoldSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "CourierBold", "", "courierb.php");
     // Registers the IMb family. The imbarcode local, reset for each bill below, is the per-bill
     // value kept next to it.
     AddFontImbSite.Target(AddFontImbSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "IMb", "", "USPSIMBStandard.php");
     AddFontConsolasSite.Target(AddFontConsolasSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "Consolas", "", "consola.php");
     AddFontConsolasBoldSite.Target(AddFontConsolasBoldSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "ConsolasBold", "", "consolab.php");
            // The form id that FillBoxData reads, together with mcode and taxtype, when it loads
            // the form text.
            @locals.SetItemValue(new IntStringKey("formid"), (PhpValue)"TaxFormA");
            // The form text is read as program.php reads it: from forms2print.db, for these defaults until the
            // batch's first bill gives its district and tax type below.
            @locals.SetItemValue(new IntStringKey("mcode"), (PhpValue)"97");
            @locals.SetItemValue(new IntStringKey("taxtype"), (PhpValue)"S");
            // Opens the SQLite form database and keeps it as boxconn in locals, so the included
            // form-text step can reach it.
            @locals.SetItemValue(new IntStringKey("boxconn"), PhpValue.FromClass(new Peachpie.Library.PDO.PDO(@ctx, "sqlite:forms2print.db")));
            // The account is a setting: TAXDB_USER and TAXDB_PASSWORD, else root without a password.
            var connection = new Peachpie.Library.MySql.MySqli.mysqli(@ctx, "192.168.1.90", System.Environment.GetEnvironmentVariable("TAXDB_USER") ?? "root", System.Environment.GetEnvironmentVariable("TAXDB_PASSWORD") ?? "", "taxdatabase", -1, (string)null, 0);
            // Stored as conn so the dynamic query call sites can reach it. The typed connection
            // variable stays in use for real_escape_string further down.
            @locals.SetItemValue(new IntStringKey("conn"), PhpValue.FromClass(connection));
            // Runs the config lookup for the 'batch' key on the MySQL connection. The result
            // object is kept as cresult.
            @locals.SetItemValue(new IntStringKey("cresult"), ConfigQuerySite.Target(ConfigQuerySite, ((PhpHashtable)@locals)["conn"], @ctx, new CallerTypeParam(@self), "select myvalue from config where mykey='batch';"));
            // crow holds the first config row as an associative array, keyed by myvalue.
            @locals.SetItemValue(new IntStringKey("crow"), ConfigFetchSite.Target(ConfigFetchSite, ((PhpHashtable)@locals)["cresult"], @ctx, new CallerTypeParam(@self)));
            // As program.php does from its first bill row: the district is the first two characters of the parcel,
            // and a null tax type, or one sorting below "!", falls back to the first character of H1. A batch
            // with no bill keeps the defaults.
            @locals.SetItemValue(new IntStringKey("firstbill"), FirstBillFetchSite.Target(FirstBillFetchSite, FirstBillQuerySite.Target(FirstBillQuerySite, ((PhpHashtable)@locals)["conn"], @ctx, new CallerTypeParam(@self), "select substr(parcel,1,2) as mcode, taxtype, H1 from taxbillstoprint where batch=? limit 1;", new PhpArray { ((PhpHashtable)@locals)["batch"] }), @ctx, new CallerTypeParam(@self)));
            // A missing first row reads as false here, so mcode and taxtype keep the defaults set
            // above.
            if (((PhpHashtable)@locals)["firstbill"].ToBoolean()) {
                // The mcode key is the substr(parcel,1,2) alias from the query. For example, a
                // parcel "0412345" gives "04".
                @locals.SetItemValue(new IntStringKey("mcode"), Operators.GetItemValue(((PhpHashtable)@locals)["firstbill"], (PhpValue)"mcode", false).DeepCopy());
                // Takes the row's taxtype first. The next test decides whether H1 replaces it.
                @locals.SetItemValue(new IntStringKey("taxtype"), Operators.GetItemValue(((PhpHashtable)@locals)["firstbill"], (PhpValue)"taxtype", false).DeepCopy());
                if (StrictComparison.CeqNull(((PhpHashtable)@locals)["taxtype"]) || Comparison.Compare(((PhpHashtable)@locals)["taxtype"], (PhpValue)"!") < 0) {
                    // substr from 0 with length 1 keeps only the first character of H1. For
                    // example, "SX" gives "S".
                    @locals.SetItemValue(new IntStringKey("taxtype"), (PhpValue)Pchp.Library.Strings.substr(Pchp.Core.Convert.ToPhpString(Operators.GetItemValue(((PhpHashtable)@locals)["firstbill"], (PhpValue)"H1", false), @ctx), 0, 1));
                }
            }
// Must run after mcode and taxtype are final, so the form text it loads matches this batch's first
// bill rather than the defaults.
taxbill_load_text_php.FillBoxData(@ctx, @locals, @this, @self);
            // The batch is passed through real_escape_string before it goes inside the quotes. For
            // example, 12'3 becomes 12\'3 in the call text.
            @locals.SetItemValue(new IntStringKey("sql"), (PhpValue)new PhpString("call get_sample_bills('" + connection.real_escape_string(((PhpHashtable)@locals)["batch"].ToString(@ctx)) + "');"));
            // The batch's bill rows come back from the get_sample_bills call. The result is stored
            // under the result key that the loop fetches from.
            @locals.SetItemValue((IntStringKey)CommonPhpArrayKeys.result, BillsQuerySite.Target(BillsQuerySite, ((PhpHashtable)@locals)["conn"], @ctx, new CallerTypeParam(@self), new IndirectLocal(@locals, "sql")));
            // The loop runs only when num_rows is above zero. With no rows, control goes straight
            // to Output.
            if (Comparison.Compare(NumRowsSite.Target(NumRowsSite, ((PhpHashtable)@locals)[(IntStringKey)CommonPhpArrayKeys.result], @ctx, new CallerTypeParam(@self)),0L) > 0) {
                while (true) {
                // r holds the same value just stored in row, so the loop can test it without
                // reading it back from locals.
                @locals.SetItemValue(new IntStringKey("row"), r = (FetchRowSite.Target(FetchRowSite, ((PhpHashtable)@locals)[(IntStringKey)CommonPhpArrayKeys.result], @ctx, new CallerTypeParam(@self))));
                // fetch_assoc gives a false-like value once the rows run out, and that ends the
                // loop.
                if (!r.ToBoolean()) break;
// Runs first for each row, before anything is drawn for that bill.
taxbill_set_variables_php.SetVariables(@ctx, @locals, @this, @self);
                // Cleared for every bill, so the barcode value left by the previous bill is never
                // used for this one.
                @locals.SetItemValue(new IntStringKey("imbarcode"), (PhpValue)"");
                // Starts this bill's front page. Both copies below are drawn on it.
                AddFrontPageSite.Target(AddFrontPageSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self));
                // y2 is the vertical offset the stub drawing works from. At 0, the collector copy
                // is drawn at the top of the page.
                @locals.SetItemValue(new IntStringKey("y2"), (PhpValue)0L);
                CollectorSetFontSite.Target(CollectorSetFontSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "ArialNarrow", "", 8L);
                // Places the label at x 185 and y 0 + 88 = 88, next to the collector stub.
                CollectorSetXYSite.Target(CollectorSetXYSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), 185L, PhpNumber.Add(((PhpHashtable)@locals)["y2"],88L));
                CollectorCellSite.Target(CollectorCellSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), 20L, 3L, "Tax Collector Copy", 0L, 0L, "L");
// Draws the collector copy at the current y2. The same routine is called again further down for
// the payer copy.
taxbill_stub_php.RenderTaxBill(@ctx, @locals, @this, @self);
                // Reads payments from the shared locals, not from row. It must be above 1 for the
                // payment plan box to be drawn.
                if (Comparison.Compare(((PhpHashtable)@locals)["payments"],1L) > 0) {
                    // Draws a 6 by 6 box at x 5 and y y2 + 58 as the checkbox. Style "D" draws the
                    // outline only.
                    PlanRectSite.Target(PlanRectSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), 5L, PhpNumber.Add(((PhpHashtable)@locals)["y2"],58L), 6L, 6L, "D");
                    PlanSetFontSite.Target(PlanSetFontSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "ArialNarrowBold", "", 10L);
                    // Puts the label text at x 12 and y y2 + 60, so its top is 2 units below the
                    // top of the box.
                    PlanSetXYSite.Target(PlanSetXYSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), 12L, PhpNumber.Add(((PhpHashtable)@locals)["y2"],60L));
                    // number_format with 2 decimals, "." and "," turns first_payment 1234.5 into
                    // "1,234.50". The due date is c1by from the row, as text.
                    PlanCellSite.Target(PlanCellSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), 20L, 2L, new PhpString("Check here for payment plan option and return with First Payment of $" + Pchp.Library.Strings.number_format(Operators.GetItemValue(((PhpHashtable)@locals)["row"],(PhpValue)"first_payment", false).ToDouble(), 2, ".", ",") + @" Due By: " + Operators.GetItemValue(((PhpHashtable)@locals)["row"],(PhpValue)"c1by", false).ToString(@ctx)), 0L, 0L, "L");
                }
                // Moves the offset to 93, so the payer copy sits below the collector copy on the
                // same page.
                @locals.SetItemValue(new IntStringKey("y2"), (PhpValue)93L);
                PayerSetFontSite.Target(PayerSetFontSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "ArialNarrow", "", 8L);
                // Same label spot as the collector copy, shifted by the new offset: y = 93 + 88 =
                // 181.
                PayerSetXYSite.Target(PayerSetXYSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), 185L, PhpNumber.Add(((PhpHashtable)@locals)["y2"],88L));
                PayerCellSite.Target(PayerCellSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), 20L, 3L, "Tax Payer Copy", 0L, 0L, "L");
// Second call of the same stub routine. Only y2 and the label differ from the first call.
taxbill_stub_php.RenderTaxBill(@ctx, @locals, @this, @self);
                // Offset 186 is where the coupon or plan-notes section is drawn.
                @locals.SetItemValue(new IntStringKey("y2"), (PhpValue)186L);
                // Coupons are drawn when the row's own payments value is above 1 and installment
                // is anything but "Y".
                if (Comparison.Compare(Operators.GetItemValue(((PhpHashtable)@locals)["row"],(PhpValue)"payments", false),1L) > 0&&(((PhpHashtable)@locals)["installment"]!=(@"Y"))) {
CouponPdfBase.RenderPaymentCoupons(@ctx, @locals, @this, @self);
                }
                // When installment is "Y", the plan notes are drawn instead of coupons, tested
                // here on the locals payments value.
                if (((((PhpHashtable)@locals)["installment"]==(@"Y")))&&(Comparison.Compare(((PhpHashtable)@locals)["payments"],1L) > 0)) {
taxbill_installment_notes_php.RenderPaymentPlanNotes(@ctx, @locals, @this, @self);
                }
                // Uses a loose comparison, so a null or missing backpage still differs from "N"
                // and adds a back page. Only "N" leaves it out.
                if (((PhpHashtable)@locals)["backpage"]!="N") {
                    AddBackPageSite.Target(AddBackPageSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self));
                    // The address block on the back page is drawn with y2 at "0", the top.
                    @locals.SetItemValue(new IntStringKey("y2"), (PhpValue)"0");
taxbill_address_block_php.WriteAddressBlock(@ctx, @locals, @this, @self);
                    // The back text is then placed from offset 93, below the address block.
                    @locals.SetItemValue(new IntStringKey("y2"), (PhpValue)93L);
taxbill_back_text_php.RenderBackText(@ctx, @locals, @this, @self);
                }
                }
            }
     // Writes the finished PDF with destination "I". The name is taken by reference from the
     // sample local, which this method does not assign.
     OutputSite.Target(OutputSite, ((PhpHashtable)@locals)["pdf"], @ctx, new CallerTypeParam(@self), "I", new IndirectLocal(@locals, "sample"));
            // 1 is the value an include of this script gives back to its caller.
            return 1L;
}


}
        /// <summary>
        /// Each static field is a cached dynamic call site that calls a method or reads a property
        /// by name on whatever object the local holds. The delegate type fixes the argument types
        /// passed at the matching call.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, bool, long>> SetAutoPageBreakSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, bool, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetAutoPageBreak", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Each AddFont call has its own site, all bound to the same method name with three string
        /// arguments.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>> AddFontArialNarrowSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>> AddFontArialNarrowBoldSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>> AddFontBarcodeSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>> AddFontCourierBoldSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>> AddFontImbSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>> AddFontConsolasSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>> AddFontConsolasBoldSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The config query and the bill query use separate query sites, because one passes a plain
        /// string and the other an IndirectLocal naming sql.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, Pchp.Core.PhpValue>> ConfigQuerySite = System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("query", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>> ConfigFetchSite = System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("fetch_assoc", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle));
        /// <summary>
        /// Binds execute_query with the SQL text and a parameter array, which fills the ?
        /// placeholder with the batch.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, Pchp.Core.PhpArray, Pchp.Core.PhpValue>> FirstBillQuerySite = System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, Pchp.Core.PhpArray, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("execute_query", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>> FirstBillFetchSite = System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("fetch_assoc", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.IndirectLocal, Pchp.Core.PhpValue>> BillsQuerySite = System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.IndirectLocal, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("query", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle));
        /// <summary>
        /// Reads the num_rows property instead of calling a method. That is why it is built with
        /// GetField and read access.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>> NumRowsSite = System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.GetField("num_rows", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle, Pchp.CodeAnalysis.Semantics.AccessMask.Read));
        /// <summary>
        /// Front and back pages use separate AddPage sites with the same binding.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>> AddFrontPageSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddPage", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> CollectorSetFontSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The setxy sites take a PhpNumber for y, since it is computed as y2 plus a constant.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>> CollectorSetXYSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>> CollectorCellSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber, long, long, string>> PlanRectSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("Rect", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> PlanSetFontSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>> PlanSetXYSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The plan cell site takes a PhpString, because its text is built by concatenation. The
        /// two label cell sites take plain strings.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.PhpString, long, long, string>> PlanCellSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.PhpString, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> PayerSetFontSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>> PayerSetXYSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>> PayerCellSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>> AddBackPageSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("AddPage", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The row fetch used by the loop, separate from the config and first-bill fetch sites.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>> FetchRowSite = System.Runtime.CompilerServices.CallSite<System.Func<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("fetch_assoc", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(Pchp.Core.PhpValue).TypeHandle));
        /// <summary>
        /// Passes the file name as an IndirectLocal, so the sample local is read from the locals
        /// table when Output runs.
        /// </summary>
        static readonly System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, Pchp.Core.IndirectLocal>> OutputSite = System.Runtime.CompilerServices.CallSite<System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, Pchp.Core.IndirectLocal>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("Output", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
/// <summary>
/// Entry point that runs BuildTaxBill with the caller's locals and gives its 1 back as a PhpValue.
/// </summary>
public static Pchp.Core.PhpValue
Run(Context ctx, PhpArray locals, object @this, System.RuntimeTypeHandle self)
 => (PhpValue)BuildTaxBill(ctx, locals, @this, self);}
#pragma warning restore 109
}
