/*
 * Draws a payment box onto a PDF object that it takes from a shared table of PHP-style local
 * variables, and writes its layout state back into that same table. The method first prints one
 * line per entry of boxRA, taken from element 7 of each entry. It then moves to a fixed position
 * and prints a barcode string, a name line and four address lines read from row, and a tray-sort
 * string. Every vertical position is y2 + y. y2 must already be in the locals table, while y and
 * sp are rewritten here as running offsets. All drawing goes through cached dynamic call sites for
 * SetFont, setxy and cell, so the object stored as pdf only needs those methods at run time.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using Pchp.Core;
using Pchp.Core.Reflection;
namespace d
{
    /// <summary>From taxbill_payment_box6.php</summary>
    [Pchp.Core.ScriptAttribute("taxbill_payment_box6.php", 637896458370203658L)]
    public abstract class taxbill_payment_box6_php
    {
        /// <summary>
        /// Each PDF call location has its own static call site, bound by method name and cached for
        /// the run-time type of the pdf value. Every SetFont site takes a family string, a style
        /// string and an integer size. A site is tied to its delegate signature, so a call that
        /// passes different argument types needs a new site type and not just different values.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontBoxSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// setxy sites take an integer x and a PhpValue y, because y is always computed at run time
        /// as y2 + y through PhpNumber.Add. That sum may be an integer or a float, depending on
        /// what the locals hold.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyBoxSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// This cell site's signature places an IndirectLocal followed by a one-step ArrayItem
        /// chain where the text argument goes. The text therefore names a local variable and the
        /// array key to read from it, here boxrow[7], and the binder resolves it when the call is
        /// made rather than receiving a value that was read beforehand.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellBoxSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The barcode font is set through its own site, even though its signature matches the
        /// other SetFont sites. Keeping one site per call location lets each one cache the binding
        /// for its own call.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontBarcodeSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyBarcodeSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Unlike the row-based cell sites, this signature has an IndirectLocal with no ArrayItem
        /// chain, so the text comes from a whole local variable (imbarcode) and not from an array
        /// element.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, long, long, string>> cellBarcodeSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontAddressSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The name line and the four address lines each have their own setxy and cell pair. Their
        /// signatures match, but the fields are kept apart, so reordering or removing a line means
        /// editing both its field and its call.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyNameSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellNameSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyAddress1Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellAddress1Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyAddress2Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellAddress2Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyAddress3Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellAddress3Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyAddress4Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellAddress4Site = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The tray-sort line switches to a narrower font and is the only output placed at x = 95
        /// instead of x = 30.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontTraySortSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>> setXyTraySortSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Like the barcode site, this cell takes a whole local (traysort) with no array key.
        /// </summary>
        private static readonly CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, long, long, string>> cellTraySortSite = CallSite<Action<CallSite, Pchp.Core.PhpValue, global::Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, long, long, string>>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        public static long RenderPaymentBox(Context @__ctx, PhpArray @__locals, object @this, RuntimeTypeHandle @__self)
        {
            // taxbill_payment_box6.php(2,120): $y = 21;
            @__ctx.OnInclude<global::d.taxbill_payment_box6_php>();
            // y and sp are stored as numeric strings, not integers. Later PhpNumber.Add calls
            // convert them, so y2 + y and y += sp still do numeric addition. Any code that reads y
            // or sp from the table before the first addition sees a string.
            @__locals.SetItemValue(new IntStringKey(@"y"), (PhpValue)(@"21"));
            // taxbill_payment_box6.php(3,120): $sp = 3;
            @__locals.SetItemValue(new IntStringKey(@"sp"), (PhpValue)(@"3"));
            // taxbill_payment_box6.php(6,61): $pdf->SetFont('Arial', '', 8);
            (setFontBoxSite).Target(setFontBoxSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), @"Arial", @"", 8L);
            // taxbill_payment_box6.php(7,73): foreach ($boxRA as $key => $box) {
            IPhpEnumerator/*!*/ boxEnumerator = Operators.GetForeachEnumerator(@__locals[@"boxRA"], false, @__self);
            // The try/finally makes sure the foreach enumerator over boxRA is disposed even if
            // SetFont, setxy or cell throws partway through the list.
            try
            {
                // Each entry prints one line at x = 30 and then moves down by sp. With three
                // entries, y goes 21, 24, 27 and ends at 30; an empty boxRA prints nothing and
                // leaves y at 21. The foreach key is never stored. Only the value is assigned to
                // boxrow, and cell reads its element 7 with ln 0, so the cursor's line position is
                // left for setxy to set on the next pass.
                while (((System.Collections.IEnumerator)boxEnumerator).MoveNext())
                {
                    // taxbill_payment_box6.php(8,5): $boxrow = $box;
                    @__locals.SetItemValue(new IntStringKey(@"boxrow"), boxEnumerator.CurrentValue.GetValue());
                    // taxbill_payment_box6.php(9,38): $pdf->setxy(30, $y2 + $y);
                    (setXyBoxSite).Target(setXyBoxSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 30L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
                    // taxbill_payment_box6.php(10,59): $pdf->cell(60, 2, $boxrow[7], 0, 0, 'L');
                    (cellBoxSite).Target(cellBoxSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = (PhpValue)(7L) }, 0L, 0L, @"L");
                    // taxbill_payment_box6.php(11,14): $y += $sp;
                    @__locals.SetItemValue(new IntStringKey(@"y"), PhpNumber.Add(@__locals[@"y"], @__locals[@"sp"]));
                }
            }
            finally
            {
                ((System.IDisposable)boxEnumerator).Dispose();
            }
            // taxbill_payment_box6.php(14,120): $y = 56;
            @__locals.SetItemValue(new IntStringKey(@"y"), (PhpValue)(@"56"));
            // taxbill_payment_box6.php(15,120): $sp = 4;
            @__locals.SetItemValue(new IntStringKey(@"sp"), (PhpValue)(@"4"));
            // taxbill_payment_box6.php(16,47): $pdf->SetFont('IMb', '', 16);
            (setFontBarcodeSite).Target(setFontBarcodeSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), @"IMb", @"", 16L);
            // taxbill_payment_box6.php(17,38): $pdf->setxy(30, $y2 + $y);
            (setXyBarcodeSite).Target(setXyBarcodeSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 30L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
            // taxbill_payment_box6.php(18,50): $pdf->cell(60, 2, $imbarcode, 0, 1, 'L');
            (cellBarcodeSite).Target(cellBarcodeSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"imbarcode"), 0L, 1L, @"L");
            // taxbill_payment_box6.php(19,120): $y += $sp + 2;
            @__locals.SetItemValue(new IntStringKey(@"y"), (PhpValue)(PhpNumber.Add(@__locals[@"y"], 6L)));
            // taxbill_payment_box6.php(20,47): $pdf->SetFont('Arial', '', 10);
            (setFontAddressSite).Target(setFontAddressSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), @"Arial", @"", 10L);
            // taxbill_payment_box6.php(21,38): $pdf->setxy(30, $y2 + $y);
            (setXyNameSite).Target(setXyNameSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 30L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
            // taxbill_payment_box6.php(22,62): $pdf->cell(60, 2, $row["NAME"], 0, 1, 'L');
            (cellNameSite).Target(cellNameSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = (PhpValue)(@"NAME") }, 0L, 1L, @"L");
            // taxbill_payment_box6.php(23,14): $y += $sp;
            @__locals.SetItemValue(new IntStringKey(@"y"), PhpNumber.Add(@__locals[@"y"], @__locals[@"sp"]));
            // taxbill_payment_box6.php(24,38): $pdf->setxy(30, $y2 + $y);
            (setXyAddress1Site).Target(setXyAddress1Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 30L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
            // taxbill_payment_box6.php(25,46): $pdf->cell(60, 2, $row["ADD1"], 0, 1, 'L');
            (cellAddress1Site).Target(cellAddress1Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = (PhpValue)(@"ADD1") }, 0L, 1L, @"L");
            // taxbill_payment_box6.php(26,14): $y += $sp;
            @__locals.SetItemValue(new IntStringKey(@"y"), PhpNumber.Add(@__locals[@"y"], @__locals[@"sp"]));
            // taxbill_payment_box6.php(27,38): $pdf->setxy(30, $y2 + $y);
            (setXyAddress2Site).Target(setXyAddress2Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 30L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
            // taxbill_payment_box6.php(28,46): $pdf->cell(60, 2, $row["ADD2"], 0, 1, 'L');
            (cellAddress2Site).Target(cellAddress2Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = (PhpValue)(@"ADD2") }, 0L, 1L, @"L");
            // taxbill_payment_box6.php(29,14): $y += $sp;
            @__locals.SetItemValue(new IntStringKey(@"y"), PhpNumber.Add(@__locals[@"y"], @__locals[@"sp"]));
            // taxbill_payment_box6.php(30,38): $pdf->setxy(30, $y2 + $y);
            (setXyAddress3Site).Target(setXyAddress3Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 30L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
            // taxbill_payment_box6.php(31,46): $pdf->cell(60, 2, $row["ADD3"], 0, 1, 'L');
            (cellAddress3Site).Target(cellAddress3Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = (PhpValue)(@"ADD3") }, 0L, 1L, @"L");
            // taxbill_payment_box6.php(32,14): $y += $sp;
            @__locals.SetItemValue(new IntStringKey(@"y"), PhpNumber.Add(@__locals[@"y"], @__locals[@"sp"]));
            // taxbill_payment_box6.php(33,38): $pdf->setxy(30, $y2 + $y);
            (setXyAddress4Site).Target(setXyAddress4Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 30L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
            // taxbill_payment_box6.php(34,46): $pdf->cell(60, 2, $row["ADD4"], 0, 1, 'L');
            (cellAddress4Site).Target(cellAddress4Site, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = (PhpValue)(@"ADD4") }, 0L, 1L, @"L");
            // taxbill_payment_box6.php(37,61): $pdf->SetFont('ArialNarrow', '', 8);
            (setFontTraySortSite).Target(setFontTraySortSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), @"ArialNarrow", @"", 8L);
            // taxbill_payment_box6.php(38,38): $pdf->setxy(95, $y2 + $y);
            (setXyTraySortSite).Target(setXyTraySortSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 95L, PhpNumber.Add(@__locals[@"y2"], @__locals[@"y"]));
            // taxbill_payment_box6.php(39,51): $pdf->cell(60, 2, $traysort, 0, 1, 'L');
            (cellTraySortSite).Target(cellTraySortSite, @__locals[@"pdf"], @__ctx, new Pchp.Core.Dynamic.CallerTypeParam(@__self), 60L, 2L, new Pchp.Core.IndirectLocal(@__locals, @"traysort"), 0L, 1L, @"L");
            // taxbill_payment_box6.php(40,14): $y += $sp;
            @__locals.SetItemValue(new IntStringKey(@"y"), PhpNumber.Add(@__locals[@"y"], @__locals[@"sp"]));
            // The integer 1 is returned as the result of running the script, the value PHP gives
            // an include with no return statement. Only the final y += sp (y becomes 82) and the
            // other table writes carry any further effect.
            return 1L;
        }
        /// <summary>
        /// Runs the same statements and boxes the integer result as a PhpValue, for callers that
        /// expect a PHP value instead of a long.
        /// </summary>
        public static Pchp.Core.PhpValue RenderPaymentBoxResult(Context @__ctx, PhpArray/*!*/ @__locals, object @this, RuntimeTypeHandle @__self)
        {
            // All arguments are forwarded unchanged, so the locals table the caller passes in is
            // the same one that is read and updated.
            return (Pchp.Core.PhpValue)(global::d.taxbill_payment_box6_php.RenderPaymentBox(@__ctx, @__locals, @this, @__self));
        }
    }
}
