/*
 * Loads the text layout of a tax bill from the formbox table into a PHP locals array, keeping one
 * list of rows per box. FillBoxData sets two defaults, reads taxtype, and calls LoadBox once per
 * box id. Each LoadBox call prepares and executes the same parameterized query on the connection
 * in locals["boxconn"], using locals["formid"] and locals["mcode"], then appends every fetched row
 * to a list named after the box. The per-capita boxes, under tax type P, load only when
 * locals["percapita"] compares above zero. prepare, execute and fetch are bound by member name
 * through cached dynamic call sites.
 */
#pragma warning disable 1591

namespace d
{
    #region taxbill_load_text_php

    [global::Pchp.Core.ScriptAttribute("taxbill_load_text.php", 638119051227110325L)]
    public abstract class taxbill_load_text_php
    {
        /// <summary>
        /// LoadBox binds the four placeholders by position in this order: FormID, mcode, taxtype,
        /// boxid. Ordering by line keeps each box's rows in printed line order.
        /// </summary>
        const string BoxQuery = "select boxid, line, font, fonttype, fontsize, align, bullet, `text`, fontA, fonttypeA, fontsizeA, textA, fontB, fonttypeB, fontsizeB, textB from formbox where FormID=? and mcode=? and taxtype=? and boxid=? order by line";

        /// <summary>
        /// Static call site that caches the dynamic binding of prepare on whatever object boxconn
        /// holds, so every LoadBox call reuses it; the execute and fetch sites below work the same
        /// way.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Func<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpString, global::Pchp.Core.PhpValue>> prepareSite =
            global::System.Runtime.CompilerServices.CallSite<global::System.Func<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpString, global::Pchp.Core.PhpValue>>.Create(
                global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("prepare", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(global::Pchp.Core.PhpValue).TypeHandle));

        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Func<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpArray, global::Pchp.Core.PhpValue>> executeSite =
            global::System.Runtime.CompilerServices.CallSite<global::System.Func<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpArray, global::Pchp.Core.PhpValue>>.Create(
                global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("execute", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(global::Pchp.Core.PhpValue).TypeHandle));

        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Func<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpValue>> fetchSite =
            global::System.Runtime.CompilerServices.CallSite<global::System.Func<global::System.Runtime.CompilerServices.CallSite, global::Pchp.Core.PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.PhpValue>>.Create(
                global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("fetch", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(global::Pchp.Core.PhpValue).TypeHandle));

        public static long FillBoxData(global::Pchp.Core.Context ctx, global::Pchp.Core.PhpArray locals, object @this = null, global::System.RuntimeTypeHandle caller_ct = default(global::System.RuntimeTypeHandle))
        {
            #region Context

            // Registers this script with the context as included before any locals are touched.
            ctx.OnInclude<global::d.taxbill_load_text_php>();

            #endregion
            #region Template

            {
                var caller = new global::Pchp.Core.Dynamic.CallerTypeParam(caller_ct);

                locals.SetItemValue(new global::Pchp.Core.IntStringKey("ParcelHead"), "Parcel #");
                locals.SetItemValue(new global::Pchp.Core.IntStringKey("percapita"), 1L);

                // Read once as a string and passed to every regular box below. The per-capita
                // boxes pass "P" instead, and the interim remittance box passes "I".
                var taxtype = locals["taxtype"].ToString(ctx);

                // Every call in this block shares boxresults and boxrow and overwrites both.
                // Afterwards they hold only the dates box's statement and its final fetch result,
                // so only the named lists keep each box's rows.
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box1", taxtype, "1");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box2", taxtype, "2");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box3", taxtype, "3");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box3h", taxtype, "3H");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box4", taxtype, "4");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box5", taxtype, "5");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box6", taxtype, "6");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "box7", taxtype, "7");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "boxR", taxtype, "R");
                // interim bills use the remittance box of tax type I
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "InterimboxR", "I", "R");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "boxRA", taxtype, "RA");
                LoadBox(ctx, locals, caller, "boxresults", "boxrow", "dates", taxtype, "dates");

                // Uses PHP loose comparison, so a numeric string or float above zero passes just
                // as an integer would.
                if (global::Pchp.Core.Comparison.Compare(locals["percapita"], 0L) > 0)
                {
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox1", "P", "1");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox2", "P", "2");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox3", "P", "3");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox3h", "P", "3H");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox4", "P", "4");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox5", "P", "5");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox6", "P", "6");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcbox7", "P", "7");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcboxR", "P", "R");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcboxRA", "P", "RA");
                    LoadBox(ctx, locals, caller, "pcboxresults", "pcboxrow", "pcdates", "P", "dates");
                }

                // Returns 1 no matter how many rows each box received.
                return 1;
            }

            #endregion
        }

        /// <summary>
        /// Runs one box query and stores the statement under resultsName, the latest fetch under
        /// rowName, and all fetched rows as a fresh array under listName. Both callers' boxes
        /// follow this one pattern.
        /// </summary>
        static void LoadBox(global::Pchp.Core.Context ctx, global::Pchp.Core.PhpArray locals, global::Pchp.Core.Dynamic.CallerTypeParam caller, string resultsName, string rowName, string listName, string taxtype, string boxid)
        {
            // The capacity of 4 matches the query's four placeholders. The order of the Add calls
            // must match their order in BoxQuery.
            var parameters = new global::Pchp.Core.PhpArray(4);
            parameters.Add(locals["formid"].ToString(ctx));
            parameters.Add(locals["mcode"].ToString(ctx));
            parameters.Add(taxtype);
            parameters.Add(boxid);

            // The statement is prepared again on every call, although BoxQuery never changes.
            var statement = prepareSite.Target(prepareSite, locals["boxconn"], ctx, caller, new global::Pchp.Core.PhpString(BoxQuery));
            // The value execute returns is not checked; the loop below reacts only to what fetch
            // returns.
            executeSite.Target(executeSite, statement, ctx, caller, parameters);

            locals.SetItemValue(new global::Pchp.Core.IntStringKey(resultsName), statement);
            // Resets the list before fetching, so a box with no rows still ends with an empty
            // array and not a leftover value under that key.
            locals.SetItemValue(new global::Pchp.Core.IntStringKey(listName), global::Pchp.Core.PhpValue.Create(global::Pchp.Core.PhpArray.NewEmpty()));

            while (true)
            {
                // Fetches from the statement stored in locals, not from the local variable, so the
                // loop reads whatever resultsName currently holds.
                var row = fetchSite.Target(fetchSite, locals[resultsName], ctx, caller);
                locals.SetItemValue(new global::Pchp.Core.IntStringKey(rowName), row);
                // Uses PHP truthiness, so false, null or an empty array ends the loop; the falsy
                // value stays stored under rowName.
                if (!row.ToBoolean())
                {
                    break;
                }

                // DeepCopy detaches the stored row from rowName, which the next fetch overwrites.
                // EnsureItemArray returns the list as an array so AddValue appends in fetch order.
                locals.EnsureItemArray(new global::Pchp.Core.IntStringKey(listName)).AddValue(locals[rowName].GetValue().DeepCopy());
            }
        }

        /// <summary>
        /// Only forwards to FillBoxData with the same arguments and returns its result of 1 as a
        /// PhpValue.
        /// </summary>
        public static global::Pchp.Core.PhpValue GetBoxData(global::Pchp.Core.Context ctx, global::Pchp.Core.PhpArray locals, object @this = null, global::System.RuntimeTypeHandle caller_ct = default(global::System.RuntimeTypeHandle)) => FillBoxData(ctx, locals, @this, caller_ct);
    }

    #endregion
}
#pragma warning restore 1591
