/*
 * Draws a tax-bill payment box onto the PDF object held in the script variable "pdf", reading and
 * writing every script variable through the caller's shared locals array. Each text item is placed
 * the same way: SetFont, then setxy, then a cell. Every vertical position is the offset in "y2"
 * plus either a fixed number or a running "y" counter that grows by the step "sp". The entry
 * method walks "boxRA" twice, writing element 7 of each row in a left column and later at x=130.
 * Between those passes it writes a lookup line, an asterisk-wrapped barcode, a notice, parcel
 * lines, discount, face and penalty amounts from "row", a mail barcode and an address block. Each
 * PDF call goes through its own cached dynamic call site that binds the method name on whatever
 * object "pdf" holds, and the script result 1 is also offered wrapped as a PhpValue.
 */
using System;
using System.Runtime.CompilerServices;
using Pchp.Library;
using Pchp.Core;
using Pchp.Core.Reflection;
using Pchp.Core.Dynamic;
using ArrayItemChain = Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>;

namespace d
{
    #region taxbill_payment_box2-5.php

    /// <summary>
    /// Represents script taxbill_payment_box2-5.php.
    /// </summary>
    [global::Pchp.Core.ScriptAttribute("taxbill_payment_box2-5.php", 637866830563147155L)]
    public abstract class TaxBillPaymentBox
    {
        /// <summary>Main script entry point.</summary>
        public static long WritePaymentBox(global::Pchp.Core.Context ctx, PhpArray locals, object @this, RuntimeTypeHandle caller)
        {
            // Tells the context that this script is being included before any of its statements
            // run; every later read and write goes through the caller's locals array, so the
            // caller must have set "pdf", "y2", "boxRA", "row" and the other inputs there first.
            ctx.OnInclude<TaxBillPaymentBox>();

            // $y = "11";
            locals.SetItemValue(new IntStringKey("y"), ((PhpValue)"11"));

            // $sp = "3";
            locals.SetItemValue(new IntStringKey("sp"), ((PhpValue)"3"));

            // $pdf->SetFont('Arial', '', 8);
            setFontBoxLabels.Target(setFontBoxLabels, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "Arial", "", 8);

            // foreach ($boxRA as $boxrow)
            var e1 = Operators.GetForeachEnumerator(((PhpHashtable)locals)["boxRA"], false, caller);
            // The foreach enumerator is taken by value (false), so rows are copied into "boxrow"
            // rather than aliased. The finally block disposes it even if a SetFont, setxy or cell
            // call throws partway through the rows.
            try
            {
                // Writes one label per element of "boxRA". If it is empty, nothing is drawn and
                // "y" stays "11". Numeric strings add as numbers: with y="11" and sp="3", the
                // first row goes at y2+11, the second at y2+14 and the third at y2+17, leaving y
                // at 20.
                while (e1.MoveNext())
                {
                    // Stores the current element in the script variable "boxrow" so that the cell
                    // call's IndirectLocal can look up boxrow[7] through the locals array. Because
                    // it lives in locals, "boxrow" still holds the last element after the loop
                    // ends.
                    locals.SetItemValue(new IntStringKey("boxrow"), e1.CurrentValue.GetValue());

                    // $pdf->setxy(30, $y2 + $y);
                    setXYBoxLabel.Target(setXYBoxLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 30, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

                    // $pdf->cell(60, 2, $boxrow[7], 0, 0, 'L');
                    cellBoxLabel.Target(cellBoxLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "boxrow"), new ArrayItemChain { Key = (PhpValue)7L }, 0, 0, "L");

                    // $y = $y + $sp;
                    locals.SetItemValue(new IntStringKey("y"), PhpNumber.Add(((PhpHashtable)locals)["y"], ((PhpHashtable)locals)["sp"]));
                }
            }
            finally
            {
                // Runs on normal completion and on exceptions alike, releasing the enumerator over
                // "boxRA" before drawing continues.
                e1.Dispose();
            }

            // $pdf->SetFont('ArialNarrow', '', 10);
            setFontLookup.Target(setFontLookup, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "ArialNarrow", "", 10);

            // $pdf->setxy(112, $y2 + 6);
            setXYLookup.Target(setXYLookup, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 112, PhpNumber.Add(((PhpHashtable)locals)["y2"], 6L));

            // $pdf->cell(32, 3, $LOOKUPID . " " . $INTERIM, 0, 0, 'L');
            var lookupText = new PhpString.Blob(3);
            // The blob is sized for its three parts. The context is passed so that LOOKUPID is
            // converted to text using the context's rules, whatever PHP type it holds.
            lookupText.Add(((PhpHashtable)locals)["LOOKUPID"], ctx);
            // A single space separates the two values, so LOOKUPID "123" with INTERIM "A" gives
            // "123 A". If both are empty, the cell shows just the space.
            lookupText.Add(" ");
            // INTERIM is appended last with the same context-based conversion, so a number or null
            // still yields a string piece.
            lookupText.Add(((PhpHashtable)locals)["INTERIM"], ctx);
            // The assembled blob is wrapped as a PhpString, matching the PhpString slot in this
            // call site's signature. It is drawn 32 wide and 3 high at x=112, y2+6, set up by the
            // preceding setxy.
            cellLookup.Target(cellLookup, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 32, 3, new PhpString(lookupText), 0, 0, "L");

            // $pdf->SetFont('3of9barcode', '', 28);
            setFontBarcode.Target(setFontBarcode, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "3of9barcode", "", 28);

            // $pdf->setxy(112, $y2 + 13);
            setXYBarcode.Target(setXYBarcode, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 112, PhpNumber.Add(((PhpHashtable)locals)["y2"], 13L));

            // $pdf->cell(35, 3, "*" . $LOOKUPID . "*", 0, 0, 'L');
            var barcodeText = new PhpString.Blob(3);
            // The leading asterisk is the Code 39 start character, which the "3of9barcode" font
            // selected just above needs for the barcode to be scannable.
            barcodeText.Add("*");
            // The same LOOKUPID used in the text line is encoded here, so the human-readable line
            // and the barcode carry the same identifier.
            barcodeText.Add(((PhpHashtable)locals)["LOOKUPID"], ctx);
            // The closing asterisk is the Code 39 stop character; "123" is drawn as "*123*".
            barcodeText.Add("*");
            // Drawn at x=112, y2+13, which is 7 units below the lookup text at y2+6. The notice
            // follows at y2+22.
            cellBarcode.Target(cellBarcode, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 35, 3, new PhpString(barcodeText), 0, 0, "L");

            // $pdf->SetFont('ArialNarrow', '', 20);
            setFontNotice.Target(setFontNotice, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "ArialNarrow", "", 20);

            // $pdf->setxy(112, $y2 + 22);
            setXYNotice.Target(setXYNotice, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 112, PhpNumber.Add(((PhpHashtable)locals)["y2"], 22L));

            // $pdf->cell(35, 3, "** Tax Bill Detail On Other Side **", 0, 0, 'L');
            cellNotice.Target(cellNotice, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 35, 3, "** Tax Bill Detail On Other Side **", 0, 0, "L");

            // $pdf->SetFont('CourierBold', '', 12);
            setFontParcel.Target(setFontParcel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "CourierBold", "", 12);

            // $pdf->setxy(154, $y2 + 6);
            setXYParcelHead.Target(setXYParcelHead, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 154, PhpNumber.Add(((PhpHashtable)locals)["y2"], 6L));

            // $pdf->cell(60, 3, $ParcelHead, 0, 1, 'L');
            cellParcelHead.Target(cellParcelHead, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 3, new IndirectLocal(locals, "ParcelHead"), 0, 1, "L");

            // $pdf->setxy(154, $y2 + 10);
            setXYParcelView.Target(setXYParcelView, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 154, PhpNumber.Add(((PhpHashtable)locals)["y2"], 10L));

            // $pdf->cell(60, 3, $ParcelPrintView, 0, 1, 'L');
            cellParcelView.Target(cellParcelView, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 3, new IndirectLocal(locals, "ParcelPrintView"), 0, 1, "L");

            // $pdf->SetFont('CourierBold', '', 12);
            setFontAmounts.Target(setFontAmounts, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "CourierBold", "", 12);

            // $pdf->setxy(148, $y2 + 32);
            setXYDiscountLabel.Target(setXYDiscountLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 148, PhpNumber.Add(((PhpHashtable)locals)["y2"], 32L));

            // $pdf->cell(20, 3, "Discount", 0, 1, 'R');
            cellDiscountLabel.Target(cellDiscountLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 20, 3, "Discount", 0, 1, "R");

            // $pdf->setxy(190, $y2 + 32);
            setXYDiscount.Target(setXYDiscount, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 190, PhpNumber.Add(((PhpHashtable)locals)["y2"], 32L));

            // $pdf->cell(20, 3, $row["Discount"], 0, 1, 'R');
            cellDiscount.Target(cellDiscount, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 20, 3, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"Discount" }, 0, 1, "R");

            // $pdf->setxy(148, $y2 + 37);
            setXYFaceLabel.Target(setXYFaceLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 148, PhpNumber.Add(((PhpHashtable)locals)["y2"], 37L));

            // $pdf->cell(20, 3, "Face", 0, 1, 'R');
            cellFaceLabel.Target(cellFaceLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 20, 3, "Face", 0, 1, "R");

            // $pdf->setxy(190, $y2 + 37);
            setXYFace.Target(setXYFace, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 190, PhpNumber.Add(((PhpHashtable)locals)["y2"], 37L));

            // $pdf->cell(20, 3, $row["Face"], 0, 1, 'R');
            cellFace.Target(cellFace, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 20, 3, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"Face" }, 0, 1, "R");

            // $pdf->setxy(148, $y2 + 42);
            setXYPenaltyLabel.Target(setXYPenaltyLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 148, PhpNumber.Add(((PhpHashtable)locals)["y2"], 42L));

            // $pdf->cell(20, 3, "Penalty", 0, 1, 'R');
            cellPenaltyLabel.Target(cellPenaltyLabel, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 20, 3, "Penalty", 0, 1, "R");

            // $pdf->setxy(190, $y2 + 42);
            setXYPenalty.Target(setXYPenalty, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 190, PhpNumber.Add(((PhpHashtable)locals)["y2"], 42L));

            // $pdf->cell(20, 3, $row["Penalty"], 0, 1, 'R');
            cellPenalty.Target(cellPenalty, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 20, 3, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"Penalty" }, 0, 1, "R");

            // $y = "56";
            locals.SetItemValue(new IntStringKey("y"), ((PhpValue)"56"));

            // $sp = "3";
            locals.SetItemValue(new IntStringKey("sp"), ((PhpValue)"3"));

            // $pdf->SetFont('IMb', '', 16);
            setFontMailBarcode.Target(setFontMailBarcode, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "IMb", "", 16);

            // $pdf->setxy(30, $y2 + $y);
            setXYMailBarcode.Target(setXYMailBarcode, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 30, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

            // $pdf->cell(60, 2, $imbarcode, 0, 1, 'L');
            cellMailBarcode.Target(cellMailBarcode, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "imbarcode"), 0, 1, "L");

            // $y = $y + 6;
            locals.SetItemValue(new IntStringKey("y"), (PhpValue)PhpNumber.Add(((PhpHashtable)locals)["y"], 6L));

            // $pdf->SetFont('Arial', '', 8);
            setFontAddress.Target(setFontAddress, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "Arial", "", 8);

            // $pdf->setxy(30, $y2 + $y);
            setXYName.Target(setXYName, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 30, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

            // $pdf->cell(60, 2, $row["NAME"], 0, 1, 'L');
            cellName.Target(cellName, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"NAME" }, 0, 1, "L");

            // $y = $y + $sp;
            locals.SetItemValue(new IntStringKey("y"), PhpNumber.Add(((PhpHashtable)locals)["y"], ((PhpHashtable)locals)["sp"]));

            // $pdf->setxy(30, $y2 + $y);
            setXYAdd1.Target(setXYAdd1, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 30, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

            // $pdf->cell(60, 2, $row["ADD1"], 0, 1, 'L');
            cellAdd1.Target(cellAdd1, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"ADD1" }, 0, 1, "L");

            // $y = $y + $sp;
            locals.SetItemValue(new IntStringKey("y"), PhpNumber.Add(((PhpHashtable)locals)["y"], ((PhpHashtable)locals)["sp"]));

            // $pdf->setxy(30, $y2 + $y);
            setXYAdd2.Target(setXYAdd2, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 30, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

            // $pdf->cell(60, 2, $row["ADD2"], 0, 1, 'L');
            cellAdd2.Target(cellAdd2, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"ADD2" }, 0, 1, "L");

            // $y = $y + $sp;
            locals.SetItemValue(new IntStringKey("y"), PhpNumber.Add(((PhpHashtable)locals)["y"], ((PhpHashtable)locals)["sp"]));

            // $pdf->setxy(30, $y2 + $y);
            setXYAdd3.Target(setXYAdd3, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 30, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

            // $pdf->cell(60, 2, $row["ADD3"], 0, 1, 'L');
            cellAdd3.Target(cellAdd3, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"ADD3" }, 0, 1, "L");

            // $y = $y + $sp;
            locals.SetItemValue(new IntStringKey("y"), PhpNumber.Add(((PhpHashtable)locals)["y"], ((PhpHashtable)locals)["sp"]));

            // $pdf->setxy(30, $y2 + $y);
            setXYAdd4.Target(setXYAdd4, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 30, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

            // $pdf->cell(60, 2, $row["ADD4"], 0, 1, 'L');
            cellAdd4.Target(cellAdd4, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "row"), new ArrayItemChain { Key = (PhpValue)"ADD4" }, 0, 1, "L");

            // $pdf->SetFont('ArialNarrow', '', 8);
            setFontTraySort.Target(setFontTraySort, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "ArialNarrow", "", 8);

            // $pdf->setxy(105, $y2 + $y);
            setXYTraySort.Target(setXYTraySort, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 105, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

            // $pdf->cell(60, 2, $traysort, 0, 1, 'L');
            cellTraySort.Target(cellTraySort, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "traysort"), 0, 1, "L");

            // $y = $y + $sp;
            locals.SetItemValue(new IntStringKey("y"), PhpNumber.Add(((PhpHashtable)locals)["y"], ((PhpHashtable)locals)["sp"]));

            // $y = "55";
            locals.SetItemValue(new IntStringKey("y"), ((PhpValue)"55"));

            // $sp = "4";
            locals.SetItemValue(new IntStringKey("sp"), ((PhpValue)"4"));

            // $pdf->SetFont('Arial', '', 10);
            setFontBoxAmounts.Target(setFontBoxAmounts, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), "Arial", "", 10);

            // foreach ($boxRA as $boxrow)
            var e2 = Operators.GetForeachEnumerator(((PhpHashtable)locals)["boxRA"], false, caller);
            // The second pass over "boxRA" disposes its own enumerator in the finally block.
            // Before it, y is reset to "55" and sp to "4", so the earlier address-block value of y
            // has no effect here.
            try
            {
                // With y="55" and sp="4", the rows land at y2+55, y2+59, y2+63 and so on at x=130,
                // in Arial 10. An empty "boxRA" draws nothing.
                while (e2.MoveNext())
                {
                    // Reassigns "boxrow" from the fresh enumeration, overwriting whatever the
                    // first loop left there, before reading element 7 for this column.
                    locals.SetItemValue(new IntStringKey("boxrow"), e2.CurrentValue.GetValue());

                    // $pdf->setxy(130, $y2 + $y);
                    setXYBoxAmount.Target(setXYBoxAmount, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 130, PhpNumber.Add(((PhpHashtable)locals)["y2"], ((PhpHashtable)locals)["y"]));

                    // $pdf->cell(60, 2, $boxrow[7], 0, 0, 'L');
                    cellBoxAmount.Target(cellBoxAmount, ((PhpHashtable)locals)["pdf"], ctx, new CallerTypeParam(caller), 60, 2, new IndirectLocal(locals, "boxrow"), new ArrayItemChain { Key = (PhpValue)7L }, 0, 0, "L");

                    // $y = $y + $sp;
                    locals.SetItemValue(new IntStringKey("y"), PhpNumber.Add(((PhpHashtable)locals)["y"], ((PhpHashtable)locals)["sp"]));
                }
            }
            finally
            {
                // Releases the second enumerator on every exit path, as in the first loop.
                e2.Dispose();
            }
            // Returns 1, the value a PHP include yields when the script has no return statement of
            // its own.
            return 1L;
        }
        /// <summary>
        /// Every SetFont, setxy and cell call in the script has its own static call site, created
        /// once when the class is first used. Each site binds the method name on the runtime type
        /// of the value in "pdf". The void return type means any result is dropped. This site takes
        /// font name, style and size as string, string and long.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontBoxLabels = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The Y argument is typed PhpValue because y2+y adds two untyped locals. The setxy sites
        /// that add a long constant to y2 take PhpNumber instead, and each signature has to match
        /// what its call passes.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYBoxLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The text argument is passed as a reference to local "boxrow" plus a one-key chain (7),
        /// not as a value read beforehand. The element is looked up through the locals array when
        /// the call is made. The same shape is used for every boxrow[7] and row[...] cell.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellBoxLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// This site is separate from setFontBoxLabels even though it has the same signature, so
        /// each call caches its binding on its own.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontLookup = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Adding the long constant 6 to y2 produces a PhpNumber, so this setxy site is typed long,
        /// PhpNumber rather than long, PhpValue.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYLookup = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The text slot is PhpString because the concatenated LOOKUPID and INTERIM line is passed
        /// as a built string.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, PhpString, long, long, string>> cellLookup = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontBarcode = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYBarcode = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// This site shares cellLookup's signature but binds separately. It is used for the
        /// asterisk-wrapped barcode text.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, PhpString, long, long, string>> cellBarcode = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontNotice = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYNotice = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The text slot is a plain string because the notice text is a literal in the script.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>> cellNotice = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontParcel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYParcelHead = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The text slot is a bare IndirectLocal with no key chain, so the whole script variable
        /// "ParcelHead" is passed as it stands.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>> cellParcelHead = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYParcelView = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Passes "ParcelPrintView" the same way, drawn 4 units below the parcel head at x=154,
        /// y2+10.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>> cellParcelView = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontAmounts = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYDiscountLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The label sites for Discount, Face and Penalty take literal strings, right-aligned at
        /// x=148. Their matching value cells sit at x=190 on the same Y.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>> cellDiscountLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYDiscount = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Reads row["Discount"] through the locals array with a string key. The amount rows are
        /// spaced 5 apart: y2+32, y2+37, y2+42.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellDiscount = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYFaceLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>> cellFaceLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYFace = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellFace = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYPenaltyLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>> cellPenaltyLabel = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>> setXYPenalty = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The last amount cell, row["Penalty"], is drawn at x=190, y2+42.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellPenalty = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontMailBarcode = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Typed PhpValue because it receives y2+y with y just reset to "56". The mail barcode
        /// therefore sits at y2+56, and y then advances by 6 to 62 for the name line.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYMailBarcode = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Passes the whole "imbarcode" variable as the cell text, in the "IMb" font at size 16.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>> cellMailBarcode = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontAddress = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYName = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// With y at 62, the name lands at y2+62. Each address line then adds sp="3": ADD1 at
        /// y2+65, ADD2 at y2+68, ADD3 at y2+71 and ADD4 at y2+74.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellName = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYAdd1 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellAdd1 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYAdd2 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellAdd2 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYAdd3 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellAdd3 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYAdd4 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// ADD4 is the last line of the address block. The address lines use separate sites with
        /// identical signatures.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellAdd4 = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Switches to ArialNarrow 8 for the tray-sort text after the Arial 8 address lines.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontTraySort = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Runs after ADD4 without advancing y, so the tray-sort text shares ADD4's line, for
        /// example y2+74, but at x=105 instead of 30.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYTraySort = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Passes the whole "traysort" variable as the cell text.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>> cellTraySort = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>> setFontBoxAmounts = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Used inside the second loop, where y starts at "55" and steps by "4". That is a
        /// different start and step from the first loop's "11" and "3".
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>> setXYBoxAmount = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Reads boxrow[7] again, so both columns show the same element of each "boxRA" row, placed
        /// at different positions and font sizes.
        /// </summary>
        static readonly CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>> cellBoxAmount = CallSite<Action<CallSite, PhpValue, Context, CallerTypeParam, long, long, IndirectLocal, ArrayItemChain, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Runs the same script body with the caller's context, locals, this and caller type, and
        /// wraps the long result 1 as a PhpValue. Drawing and changes to locals happen exactly as
        /// in a direct call.
        /// </summary>
        public static PhpValue RenderPaymentBox(global::Pchp.Core.Context ctx, PhpArray locals, object @this, RuntimeTypeHandle caller) => (PhpValue)WritePaymentBox(ctx, locals, @this, caller);

    }

    #endregion
}
