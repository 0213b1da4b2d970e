/*
 * Lays out a tax bill's mailing block on the object held in the caller's local variable pdf, using
 * the caller's locals array as its variable scope. WriteAddressBlock reads pdf, y2, boxRA, row,
 * LOOKUPID, INTERIM, ParcelHead, ParcelPrintView, imbarcode and traysort from that array, and
 * writes y, sp and boxrow back into it, so the caller sees those three names overwritten
 * afterwards. Each drawing step is a SetFont, setxy or cell method call made through one of the
 * static dynamic call sites declared below, bound at run time to whatever object pdf holds. Every
 * vertical position is y2 plus an offset, so y2 moves the whole block. Render is the entry point
 * and forwards to WriteAddressBlock.
 */
namespace d
{
    using SetFontAction = System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, string, string, long>;
    using SetXYValueAction = System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpValue>;
    using SetXYNumberAction = System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>;
    using CellItemAction = System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>;
    using CellLocalAction = System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.IndirectLocal, long, long, string>;
    using CellStringAction = System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, Pchp.Core.PhpString, long, long, string>;
    using CellTextAction = System.Action<System.Runtime.CompilerServices.CallSite, Pchp.Core.PhpValue, Pchp.Core.Context, Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>;

    /// <summary>
    /// Registers the class with the Pchp runtime under the script name taxbill_address_block.php.
    /// The class is abstract and has only static members, so its state lives in the caller's locals
    /// array and in the call-site fields.
    /// </summary>
    [Pchp.Core.ScriptAttribute("taxbill_address_block.php", 637993153980016110L)]
    public abstract class taxbill_address_block_php
    {
        /// <summary>
        /// Runs the script body once, top to bottom. Each section sets a font, moves to a position
        /// and emits one cell, in that order, because the font and position calls change state on
        /// pdf that the following cell call relies on. Reordering calls inside a section changes
        /// where or how the text lands. Returns 1 when it completes. An exception from any pdf call
        /// propagates out, and the finally blocks dispose whichever boxRA enumerator is active.
        /// </summary>
        public static long WriteAddressBlock(Pchp.Core.Context context, Pchp.Core.PhpArray locals, object @this, System.RuntimeTypeHandle callerType)
        {
            // Marks this script as included in the context before anything is drawn.
            context.OnInclude<taxbill_address_block_php>();
            // The same array seen through PhpHashtable's indexer. Reads go through variables and
            // writes go through locals.SetItemValue, and both touch the same entries, so a value
            // just written to y is what the next read of y returns.
            Pchp.Core.PhpHashtable variables = locals;
            // Wraps the caller's type handle once, and every call site below receives it as the
            // caller context for binding pdf's methods.
            Pchp.Core.Dynamic.CallerTypeParam caller = new Pchp.Core.Dynamic.CallerTypeParam(callerType);

            // y and sp start as numeric strings, and PhpNumber.Add treats them as numbers. With y2
            // = 100, the first box row sits at 100 + 11 = 111, and y then becomes "11" + "3" = 14.
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue) "11");
            locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue) "3");
            // The font is set once before the loop and stays in force for every row, since nothing
            // inside the loop changes it.
            BoxFontSite.Target(BoxFontSite, variables["pdf"], context, caller, "Arial", "", 8L);
            // Enumerates boxRA by value (the false argument), not by reference. If boxRA has no
            // entries, the loop draws nothing and y stays "11". That has no effect later, because
            // y is reset before the next section.
            Pchp.Core.IPhpEnumerator boxRows = Pchp.Core.Operators.GetForeachEnumerator(variables["boxRA"], false, callerType);
            try
            {
                // One pass per entry of boxRA, each drawing a single cell and advancing y by sp.
                while (boxRows.MoveNext())
                {
                    // The current row is stored in the boxrow local before drawing, because the
                    // cell call reads its text through an IndirectLocal that names boxrow, not
                    // through the enumerator.
                    locals.SetItemValue(new Pchp.Core.IntStringKey("boxrow"), boxRows.CurrentValue.GetValue());
                    // x is fixed at 30 and y is y2 plus the running y, so rows stack downward by
                    // sp. With y2 = 100 they land at 111, 114, 117 and so on.
                    BoxPositionSite.Target(BoxPositionSite, variables["pdf"], context, caller, 30L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
                    // Draws element 7 of the current row, reached through the IndirectLocal plus
                    // ArrayItem chain, so the element is looked up when the call runs, on the
                    // value just stored in boxrow. The arguments after it are 0, 0 and "L",
                    // whereas most later cells pass 0, 1.
                    BoxCellSite.Target(BoxCellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = 7L }, 0L, 0L, "L");
                    // y advances after the draw, not before, which is why the first row sits at
                    // offset 11 rather than 14.
                    locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(variables["y"], variables["sp"]));
                }
            }
            finally
            {
                // Disposing in finally releases the enumerator even when a pdf call throws partway
                // through the loop.
                boxRows.Dispose();
            }

            // The lookup line and the sections up to the amounts use literal offsets from y2
            // instead of the running y, so their positions do not depend on how many box rows were
            // drawn.
            LookupFontSite.Target(LookupFontSite, variables["pdf"], context, caller, "ArialNarrow", "", 10L);
            // x 112 is shared by the lookup, barcode and notice lines, which sit at y2 + 6, y2 +
            // 13 and y2 + 22.
            LookupPositionSite.Target(LookupPositionSite, variables["pdf"], context, caller, 112L, Pchp.Core.PhpNumber.Add(variables["y2"], 6L));
            // Joins LOOKUPID, a space and INTERIM into one string. The 3 is a capacity hint for
            // three pieces, and Add with the context converts non-string values to their PHP
            // string form. With LOOKUPID 4521 and INTERIM "A", the cell shows "4521 A".
            Pchp.Core.PhpString.Blob lookupText = new Pchp.Core.PhpString.Blob(3);
            lookupText.Add(variables["LOOKUPID"], context);
            lookupText.Add(" ");
            lookupText.Add(variables["INTERIM"], context);
            // The joined Blob is wrapped in a PhpString, which is the text shape CellStringAction
            // expects.
            LookupCellSite.Target(LookupCellSite, variables["pdf"], context, caller, 32L, 3L, new Pchp.Core.PhpString(lookupText), 0L, 0L, "L");

            // The barcode line repeats LOOKUPID in the 3of9barcode font at 28, seven units below
            // the lookup line.
            BarcodeFontSite.Target(BarcodeFontSite, variables["pdf"], context, caller, "3of9barcode", "", 28L);
            BarcodePositionSite.Target(BarcodePositionSite, variables["pdf"], context, caller, 112L, Pchp.Core.PhpNumber.Add(variables["y2"], 13L));
            // LOOKUPID is wrapped in asterisks, so 4521 becomes "*4521*". The asterisks are drawn
            // in the same font as the digits.
            Pchp.Core.PhpString.Blob barcodeText = new Pchp.Core.PhpString.Blob(3);
            barcodeText.Add("*");
            barcodeText.Add(variables["LOOKUPID"], context);
            barcodeText.Add("*");
            BarcodeCellSite.Target(BarcodeCellSite, variables["pdf"], context, caller, 35L, 3L, new Pchp.Core.PhpString(barcodeText), 0L, 0L, "L");

            // Fixed notice text in ArialNarrow at 20. No variables feed this cell except the y2
            // used for its position.
            NoticeFontSite.Target(NoticeFontSite, variables["pdf"], context, caller, "ArialNarrow", "", 20L);
            NoticePositionSite.Target(NoticePositionSite, variables["pdf"], context, caller, 112L, Pchp.Core.PhpNumber.Add(variables["y2"], 22L));
            NoticeCellSite.Target(NoticeCellSite, variables["pdf"], context, caller, 35L, 3L, "** Tax Bill Detail On Other Side **", 0L, 0L, "L");

            // ParcelHead and ParcelPrintView are drawn at x 154, four units apart (y2 + 6 and y2 +
            // 10). Each is passed as an IndirectLocal, so the cell call reads the local's value
            // when it runs.
            ParcelFontSite.Target(ParcelFontSite, variables["pdf"], context, caller, "CourierBold", "", 12L);
            ParcelHeadPositionSite.Target(ParcelHeadPositionSite, variables["pdf"], context, caller, 154L, Pchp.Core.PhpNumber.Add(variables["y2"], 6L));
            // Unlike the box rows, this cell passes the whole ParcelHead local rather than one of
            // its elements.
            ParcelHeadCellSite.Target(ParcelHeadCellSite, variables["pdf"], context, caller, 60L, 3L, new Pchp.Core.IndirectLocal(locals, "ParcelHead"), 0L, 1L, "L");
            ParcelViewPositionSite.Target(ParcelViewPositionSite, variables["pdf"], context, caller, 154L, Pchp.Core.PhpNumber.Add(variables["y2"], 10L));
            ParcelViewCellSite.Target(ParcelViewCellSite, variables["pdf"], context, caller, 60L, 3L, new Pchp.Core.IndirectLocal(locals, "ParcelPrintView"), 0L, 1L, "L");

            // Each amount line pairs a label cell at x 148 with a value cell at x 190 on the same
            // y. The lines step by 5: Discount at y2 + 32, Face at y2 + 37, Penalty at y2 + 42.
            // All six cells use "R".
            AmountFontSite.Target(AmountFontSite, variables["pdf"], context, caller, "CourierBold", "", 12L);
            DiscountLabelPositionSite.Target(DiscountLabelPositionSite, variables["pdf"], context, caller, 148L, Pchp.Core.PhpNumber.Add(variables["y2"], 32L));
            DiscountLabelCellSite.Target(DiscountLabelCellSite, variables["pdf"], context, caller, 20L, 3L, "Discount", 0L, 1L, "R");
            DiscountValuePositionSite.Target(DiscountValuePositionSite, variables["pdf"], context, caller, 190L, Pchp.Core.PhpNumber.Add(variables["y2"], 32L));
            // Reads row["Discount"] with a non-quiet lookup, converts it to a double and formats
            // it with number_format to two decimals, "." as the decimal point and "," between
            // thousands. For example, 1234.5 prints as "1,234.50".
            DiscountValueCellSite.Target(DiscountValueCellSite, variables["pdf"], context, caller, 20L, 3L, Pchp.Library.Strings.number_format(Pchp.Core.Operators.GetItemValue(variables["row"], (Pchp.Core.PhpValue) "Discount", false).ToDouble(), 2, ".", ","), 0L, 1L, "R");
            FaceLabelPositionSite.Target(FaceLabelPositionSite, variables["pdf"], context, caller, 148L, Pchp.Core.PhpNumber.Add(variables["y2"], 37L));
            FaceLabelCellSite.Target(FaceLabelCellSite, variables["pdf"], context, caller, 20L, 3L, "Face", 0L, 1L, "R");
            FaceValuePositionSite.Target(FaceValuePositionSite, variables["pdf"], context, caller, 190L, Pchp.Core.PhpNumber.Add(variables["y2"], 37L));
            // Face uses the same conversion and format as Discount, with only the key and the
            // offset changed.
            FaceValueCellSite.Target(FaceValueCellSite, variables["pdf"], context, caller, 20L, 3L, Pchp.Library.Strings.number_format(Pchp.Core.Operators.GetItemValue(variables["row"], (Pchp.Core.PhpValue) "Face", false).ToDouble(), 2, ".", ","), 0L, 1L, "R");
            PenaltyLabelPositionSite.Target(PenaltyLabelPositionSite, variables["pdf"], context, caller, 148L, Pchp.Core.PhpNumber.Add(variables["y2"], 42L));
            PenaltyLabelCellSite.Target(PenaltyLabelCellSite, variables["pdf"], context, caller, 20L, 3L, "Penalty", 0L, 1L, "R");
            PenaltyValuePositionSite.Target(PenaltyValuePositionSite, variables["pdf"], context, caller, 190L, Pchp.Core.PhpNumber.Add(variables["y2"], 42L));
            // Penalty follows the same pattern. A change to the number format has to be made in
            // all three value cells to keep them consistent.
            PenaltyValueCellSite.Target(PenaltyValueCellSite, variables["pdf"], context, caller, 20L, 3L, Pchp.Library.Strings.number_format(Pchp.Core.Operators.GetItemValue(variables["row"], (Pchp.Core.PhpValue) "Penalty", false).ToDouble(), 2, ".", ","), 0L, 1L, "R");

            // Resets y and sp for the address section, replacing whatever the box loop left in y.
            // With y2 = 100, the imbarcode line is placed at 156.
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue) "56");
            locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue) "3");
            // The imbarcode local is drawn in the IMb font at x 30. y is then advanced by a fixed
            // 6 rather than by sp, going from 56 to 62, which leaves a wider gap before the name.
            ImbFontSite.Target(ImbFontSite, variables["pdf"], context, caller, "IMb", "", 16L);
            ImbPositionSite.Target(ImbPositionSite, variables["pdf"], context, caller, 30L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
            // Passes the whole imbarcode local by IndirectLocal, the same shape as the ParcelHead
            // cells.
            ImbCellSite.Target(ImbCellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "imbarcode"), 0L, 1L, "L");
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue) Pchp.Core.PhpNumber.Add(variables["y"], 6L));

            // The name and ADD1 to ADD4 are five elements of row drawn at x 30, each sp (3) below
            // the last. With y at 62 they fall at offsets 62, 65, 68, 71 and 74.
            AddressFontSite.Target(AddressFontSite, variables["pdf"], context, caller, "Arial", "", 8L);
            NamePositionSite.Target(NamePositionSite, variables["pdf"], context, caller, 30L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
            // NAME is drawn first. The same IndirectLocal-plus-key pattern repeats for ADD1 to
            // ADD4, with only the key and the call site changing.
            NameCellSite.Target(NameCellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = "NAME" }, 0L, 1L, "L");
            // Each advance comes after its line is drawn, so the name keeps the starting offset
            // and each address line sits one sp lower.
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(variables["y"], variables["sp"]));
            Address1PositionSite.Target(Address1PositionSite, variables["pdf"], context, caller, 30L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
            Address1CellSite.Target(Address1CellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = "ADD1" }, 0L, 1L, "L");
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(variables["y"], variables["sp"]));
            Address2PositionSite.Target(Address2PositionSite, variables["pdf"], context, caller, 30L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
            Address2CellSite.Target(Address2CellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = "ADD2" }, 0L, 1L, "L");
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(variables["y"], variables["sp"]));
            Address3PositionSite.Target(Address3PositionSite, variables["pdf"], context, caller, 30L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
            Address3CellSite.Target(Address3CellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = "ADD3" }, 0L, 1L, "L");
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(variables["y"], variables["sp"]));
            Address4PositionSite.Target(Address4PositionSite, variables["pdf"], context, caller, 30L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
            // ADD4 is not followed by an advance, so the traysort cell below uses the same y as
            // ADD4.
            Address4CellSite.Target(Address4CellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = "ADD4" }, 0L, 1L, "L");

            // traysort is placed at x 105 on the ADD4 line (offset 74 in the example), in
            // ArialNarrow at 8.
            TraySortFontSite.Target(TraySortFontSite, variables["pdf"], context, caller, "ArialNarrow", "", 8L);
            TraySortPositionSite.Target(TraySortPositionSite, variables["pdf"], context, caller, 105L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
            TraySortCellSite.Target(TraySortCellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "traysort"), 0L, 1L, "L");
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(variables["y"], variables["sp"]));

            // Starts the second pass over boxRA with its own origin: y 55, sp 4 and x 130. With y2
            // = 100 the rows fall at 155, 159, 163 and so on, drawn with Arial at 10 instead of 8.
            locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue) "55");
            locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue) "4");
            ReturnBoxFontSite.Target(ReturnBoxFontSite, variables["pdf"], context, caller, "Arial", "", 10L);
            // A fresh enumerator is needed because the first was disposed after the first pass.
            // Both passes read boxRA as it stands at that moment, so the same entries are drawn in
            // both places.
            boxRows = Pchp.Core.Operators.GetForeachEnumerator(variables["boxRA"], false, callerType);
            try
            {
                while (boxRows.MoveNext())
                {
                    // As in the first pass, boxrow is reassigned before the cell call, so element
                    // 7 of the current row is what the IndirectLocal resolves.
                    locals.SetItemValue(new Pchp.Core.IntStringKey("boxrow"), boxRows.CurrentValue.GetValue());
                    ReturnBoxPositionSite.Target(ReturnBoxPositionSite, variables["pdf"], context, caller, 130L, Pchp.Core.PhpNumber.Add(variables["y2"], variables["y"]));
                    ReturnBoxCellSite.Target(ReturnBoxCellSite, variables["pdf"], context, caller, 60L, 2L, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> { Key = 7L }, 0L, 0L, "L");
                    // The step here is sp 4, one more than the first pass's 3, so this column
                    // spreads further apart as rows are added.
                    locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(variables["y"], variables["sp"]));
                }
            }
            finally
            {
                // Same cleanup as the first loop, covering the second enumerator.
                boxRows.Dispose();
            }

            // The value 1 is the script's result, which Render passes on as a PhpValue.
            return 1L;
        }

        /// <summary>
        /// Each call site is static and read-only, created once for the type, and caches the
        /// binding for its own call location. The binder looks up the named method (SetFont here)
        /// on the runtime type of the value passed as pdf and expects no return value.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> BoxFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// setxy sites come in two delegate shapes. SetXYValueAction is used where the y argument
        /// is y2 plus the variable y, and SetXYNumberAction where it is y2 plus a literal.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> BoxPositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// cell sites differ by the shape of the text argument. CellItemAction takes an
        /// IndirectLocal plus an ArrayItem key, so it draws one element of a local array.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<CellItemAction> BoxCellSite = System.Runtime.CompilerServices.CallSite<CellItemAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> LookupFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// A SetXYNumberAction site, since the lookup line's y is y2 plus the literal 6.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> LookupPositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// CellStringAction carries a PhpString built from a Blob, used for the lookup and barcode
        /// lines.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<CellStringAction> LookupCellSite = System.Runtime.CompilerServices.CallSite<CellStringAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> BarcodeFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> BarcodePositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellStringAction> BarcodeCellSite = System.Runtime.CompilerServices.CallSite<CellStringAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> NoticeFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> NoticePositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// CellTextAction takes a plain string, used for the literal notice and labels and for the
        /// number_format results.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<CellTextAction> NoticeCellSite = System.Runtime.CompilerServices.CallSite<CellTextAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> ParcelFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> ParcelHeadPositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// CellLocalAction passes a whole local by IndirectLocal with no array key, used for
        /// ParcelHead, ParcelPrintView, imbarcode and traysort.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<CellLocalAction> ParcelHeadCellSite = System.Runtime.CompilerServices.CallSite<CellLocalAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> ParcelViewPositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellLocalAction> ParcelViewCellSite = System.Runtime.CompilerServices.CallSite<CellLocalAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> AmountFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> DiscountLabelPositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellTextAction> DiscountLabelCellSite = System.Runtime.CompilerServices.CallSite<CellTextAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> DiscountValuePositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellTextAction> DiscountValueCellSite = System.Runtime.CompilerServices.CallSite<CellTextAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> FaceLabelPositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellTextAction> FaceLabelCellSite = System.Runtime.CompilerServices.CallSite<CellTextAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> FaceValuePositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellTextAction> FaceValueCellSite = System.Runtime.CompilerServices.CallSite<CellTextAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> PenaltyLabelPositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellTextAction> PenaltyLabelCellSite = System.Runtime.CompilerServices.CallSite<CellTextAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYNumberAction> PenaltyValuePositionSite = System.Runtime.CompilerServices.CallSite<SetXYNumberAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellTextAction> PenaltyValueCellSite = System.Runtime.CompilerServices.CallSite<CellTextAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Sites are not shared between call locations even when name and delegate shape match, so
        /// ImbFontSite and AddressFontSite are separate instances of the same SetFont binding.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> ImbFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> ImbPositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellLocalAction> ImbCellSite = System.Runtime.CompilerServices.CallSite<CellLocalAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> AddressFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> NamePositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// NameCellSite and the four address sites after it share the CellItemAction shape because
        /// each draws a string-keyed element of row.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<CellItemAction> NameCellSite = System.Runtime.CompilerServices.CallSite<CellItemAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> Address1PositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellItemAction> Address1CellSite = System.Runtime.CompilerServices.CallSite<CellItemAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> Address2PositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellItemAction> Address2CellSite = System.Runtime.CompilerServices.CallSite<CellItemAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> Address3PositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellItemAction> Address3CellSite = System.Runtime.CompilerServices.CallSite<CellItemAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> Address4PositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<CellItemAction> Address4CellSite = System.Runtime.CompilerServices.CallSite<CellItemAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> TraySortFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> TraySortPositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// traysort uses CellLocalAction while the address lines use CellItemAction, because it is
        /// a whole local rather than an element of row.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<CellLocalAction> TraySortCellSite = System.Runtime.CompilerServices.CallSite<CellLocalAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetFontAction> ReturnBoxFontSite = System.Runtime.CompilerServices.CallSite<SetFontAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        private static readonly System.Runtime.CompilerServices.CallSite<SetXYValueAction> ReturnBoxPositionSite = System.Runtime.CompilerServices.CallSite<SetXYValueAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// ReturnBoxCellSite is separate from BoxCellSite even though both draw element 7 of
        /// boxrow, so each keeps its own cached binding.
        /// </summary>
        private static readonly System.Runtime.CompilerServices.CallSite<CellItemAction> ReturnBoxCellSite = System.Runtime.CompilerServices.CallSite<CellItemAction>.Create(Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Entry point taking the same four arguments. It forwards them unchanged and returns
        /// WriteAddressBlock's 1 converted to PhpValue.
        /// </summary>
        public static Pchp.Core.PhpValue Render(
            Pchp.Core.Context context,
            Pchp.Core.PhpArray locals,
            object @this,
            System.RuntimeTypeHandle callerType) =>
            WriteAddressBlock(
                context,
                locals,
                @this,
                callerType);
    }
}
