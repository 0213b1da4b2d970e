/*
 * Lays out a page of installment payment coupons. It reads a row of amounts and due dates from a
 * shared PHP variable table and issues image, line, font, position and cell calls against the pdf
 * value held in that table. RenderPaymentCoupons first derives a few money figures. It then draws
 * cut marks and divider lines whose arrangement depends on the payment count. After that it walks
 * a countdown variable, paymentno, through a chain of if blocks, one for each coupon number from 6
 * down to 2. Each block fires only when paymentno equals its number and ends by decrementing it,
 * so the blocks must stay in descending order for one run to print every coupon from the count
 * down to 2.
 */
using System;
using Pchp.Core;
using Pchp.Core.Dynamic;


namespace CompiledScripts
{
	[Pchp.Core.ScriptAttribute("taxbill-coupons-5.php", 637899648459485206L)]
	public abstract partial class CouponPdfBase
	{
		/// <summary>
		/// Runs as a script body: locals is the caller's variable table and serves as both input
		/// and output. It must already hold row, payments, pdf, y2, LOOKUPID and ParcelPrintView.
		/// The row must carry Face, payment_amount, penalty_payment, first_payment, NAME, LOT1 and
		/// the c2by through c6by and c2after through c6after keys. Every value assigned below, such
		/// as Face, FacePay, x, y, by, after and paymentno, is written into that same table, so the
		/// caller sees it after return. caller_class is wrapped in a CallerTypeParam on each
		/// dynamic call, so every call knows the calling class.
		/// </summary>
		public static long RenderPaymentCoupons(Pchp.Core.Context ctx, Pchp.Core.PhpArray locals, object @this, RuntimeTypeHandle caller_class)
		{
			// Tells ctx that this script unit is being included, before any variable is read or
			// written.
			ctx.OnInclude<CouponPdfBase>();
			// Strips every comma from row["Face"], so an amount written as "1,234.56" becomes
			// "1234.56" and can be multiplied below. The result is still a string.
			locals.SetItemValue(new Pchp.Core.IntStringKey("Face"), Pchp.Library.Strings.str_replace(ctx, (Pchp.Core.PhpValue)",", (Pchp.Core.PhpValue)"", Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"Face", false)));
			// FacePay is Face split evenly over payments and cut down, not rounded, to whole
			// cents: multiply by 100, divide by payments, floor, then divide by 100. For Face
			// 1000.00 and 3 payments: 100000 / 3 = 33333.33, floor gives 33333, so FacePay is
			// 333.33. payments is the divisor, so the caller must supply a nonzero count.
			locals.SetItemValue(new Pchp.Core.IntStringKey("FacePay"), (Pchp.Core.PhpValue)(Pchp.Library.PhpMath.floor((double)(Pchp.Core.PhpNumber.Multiply(((Pchp.Core.PhpHashtable)locals)["Face"], 100L) / ((Pchp.Core.PhpHashtable)locals)["payments"])) / 100d));
			// Penalty is FacePay plus ten percent, rounded to two places with halves going up. For
			// example, FacePay 308.64 gives 339.504, which is stored as 339.5.
			locals.SetItemValue(new Pchp.Core.IntStringKey("Penalty"), (Pchp.Core.PhpValue)Pchp.Library.PhpMath.round(Pchp.Core.PhpNumber.Multiply(((Pchp.Core.PhpHashtable)locals)["FacePay"], 1.1d), 2, Pchp.Library.PhpMath.RoundMode.HalfUp));
			// The amounts printed on each coupon come from these row fields rather than from
			// FacePay or Penalty. number_format gives two decimals, a dot as the decimal mark and
			// commas between thousands, so 1234.5 becomes "1,234.50".
			locals.SetItemValue(new Pchp.Core.IntStringKey("FacePayments"), (Pchp.Core.PhpValue)Pchp.Library.Strings.number_format(Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"payment_amount", false).ToDouble(), 2, ".", ","));
			locals.SetItemValue(new Pchp.Core.IntStringKey("PenaltyPayments"), (Pchp.Core.PhpValue)Pchp.Library.Strings.number_format(Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"penalty_payment", false).ToDouble(), 2, ".", ","));
			// FirstPayment gets the same two-decimal formatting and is left in locals for the
			// caller.
			locals.SetItemValue(new Pchp.Core.IntStringKey("FirstPayment"), (Pchp.Core.PhpValue)Pchp.Library.Strings.number_format(Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"first_payment", false).ToDouble(), 2, ".", ","));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)46L);
			// lineWidthCall gets 0.1 and dashCall1 gets 2 and 1 before any line call, so every
			// divider below is drawn after both settings. dashCall2 is called with no arguments
			// only once the last divider is done.
			lineWidthCall.Target(lineWidthCall, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 0.1d);
			dashCall1.Target(dashCall1, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 2L, 1L);
			// Four images with the last two arguments 4 and 4 go at offsets from y2: cut.jpg at x
			// 150 and y2 + 28, cut.jpg at x 40 and x 150 at y2 + 58, and cutup.jpg at x 103 and y2
			// + 72. With y2 = 100 these land at y 128, 158, 158 and 172.
			imageCall1.Target(imageCall1, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "cut.jpg", 150L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), 4L, 4L);
			imageCall2.Target(imageCall2, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "cut.jpg", 40L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 58L), 4L, 4L);
			imageCall3.Target(imageCall3, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "cut.jpg", 150L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 58L), 4L, 4L);
			imageCall4.Target(imageCall4, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "cutup.jpg", 103L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 72L), 4L, 4L);
			// Compare is PHP's loose comparison, so a numeric string such as "5" also counts as
			// more than four. Counts of 5 and up get a divider at x 105 that runs the full height
			// from y2 to y2 + 90, plus marks on the top edge. Smaller counts get a shorter divider
			// that starts at y2 + 30.
			if (Pchp.Core.Comparison.Compare(((Pchp.Core.PhpHashtable)locals)["payments"], 4L) > 0)
			{
				// With y2 = 100, this cutup.jpg mark sits at x 103, y 113, about halfway down the
				// first 30-unit band.
				imageCall5.Target(imageCall5, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "cutup.jpg", 103L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 13L), 4L, 4L);
				// Vertical line from (105, y2) to (105, y2 + 90). Its start y is passed as an
				// IndirectLocal bound to locals and the name y2, and its end y is computed.
				lineCall1.Target(lineCall1, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 105L, new Pchp.Core.IndirectLocal(locals, "y2"), 105L, Pchp.Core.PhpNumber.Add(90L, ((Pchp.Core.PhpHashtable)locals)["y2"]));
				// The cut mark here sits 2 units above y2, at x 150, so it is the only mark placed
				// above the top line.
				imageCall6.Target(imageCall6, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "cut.jpg", 150L, Pchp.Core.PhpNumber.Sub(((Pchp.Core.PhpHashtable)locals)["y2"], 2L), 4L, 4L);
				// Horizontal line along y2 covering only the right half, from x 105 to 210.
				lineCall2.Target(lineCall2, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 105L, new Pchp.Core.IndirectLocal(locals, "y2"), 210L, new Pchp.Core.IndirectLocal(locals, "y2"));
			}
			else
			{
				// For four or fewer payments the divider runs from y2 + 30 to y2 + 90; with y2 =
				// 100 that is y 130 to 190.
				lineCall3.Target(lineCall3, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 105L, Pchp.Core.PhpNumber.Add(30L, ((Pchp.Core.PhpHashtable)locals)["y2"]), 105L, Pchp.Core.PhpNumber.Add(90L, ((Pchp.Core.PhpHashtable)locals)["y2"]));
			}
			// Loose == means "3" matches as well as 3. With exactly three payments, the line at y2
			// + 30 covers only the right half, from x 105 to 210. Any other count gets an extra
			// cut mark at x 40 and a line across the full width from x 5.
			if (((Pchp.Core.PhpHashtable)locals)["payments"] == (Pchp.Core.PhpValue)3L)
			{
				lineCall4.Target(lineCall4, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 105L, Pchp.Core.PhpNumber.Add(30L, ((Pchp.Core.PhpHashtable)locals)["y2"]), 210L, Pchp.Core.PhpNumber.Add(30L, ((Pchp.Core.PhpHashtable)locals)["y2"]));
			}
			else
			{
				imageCall7.Target(imageCall7, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "cut.jpg", 40L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), 4L, 4L);
				// This full-width line at y2 + 30 is the line that the three-payment branch
				// shortens to the right half.
				lineCall5.Target(lineCall5, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 5L, Pchp.Core.PhpNumber.Add(30L, ((Pchp.Core.PhpHashtable)locals)["y2"]), 210L, Pchp.Core.PhpNumber.Add(30L, ((Pchp.Core.PhpHashtable)locals)["y2"]));
			}
			// The line at y2 + 60 spans x 5 to 210 for every payment count, dividing the middle
			// and bottom bands.
			lineCall6.Target(lineCall6, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 5L, Pchp.Core.PhpNumber.Add(60L, ((Pchp.Core.PhpHashtable)locals)["y2"]), 210L, Pchp.Core.PhpNumber.Add(60L, ((Pchp.Core.PhpHashtable)locals)["y2"]));
			dashCall2.Target(dashCall2, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class));
			// paymentno is a deep copy of payments. The decrements at the end of each coupon block
			// therefore count down without changing payments. The later tests still read payments:
			// payments == 4 inside coupon 4 and payments > 1 for coupon 2.
			locals.SetItemValue(new Pchp.Core.IntStringKey("paymentno"), ((Pchp.Core.PhpHashtable)locals)["payments"].GetValue().DeepCopy());
			// For six payments, a five-line note is stacked at x 6: y starts at 5 and grows by
			// step 4 after each line. The lines sit at y2 + 5, 9, 13, 17 and 21, and y ends at 25.
			// None of the coupon blocks below uses the x 6, y 22 slot, so the note occupies that
			// cell alone.
			if (((Pchp.Core.PhpHashtable)locals)["payments"] == (Pchp.Core.PhpValue)6L)
			{
				locals.SetItemValue(new Pchp.Core.IntStringKey("x"), (Pchp.Core.PhpValue)6L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)5L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("step"), (Pchp.Core.PhpValue)4L);
				// The note is set in ArialNarrowBold at 12. Each line gets a positionCall to x and
				// y2 + y, then a cellCall with 95, 3, the text, 0, 0 and "C".
				fontCall1.Target(fontCall1, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 12L);
				// x is passed as an IndirectLocal bound to locals, while the y argument is the sum
				// y2 + y computed at call time. With y2 = 100 this first line goes to (6, 105).
				positionCall1.Target(positionCall1, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
				cellCall1.Target(cellCall1, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 95L, 3L, "Pay in Full Using the \"Tax Collector Copy\" above", 0L, 0L, "C");
				// Advancing y after each line is what separates the rows. Dropping an increment
				// would print the next line on top of the previous one.
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["step"]));
				positionCall2.Target(positionCall2, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
				cellCall2.Target(cellCall2, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 95L, 3L, "OR", 0L, 0L, "C");
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["step"]));
				positionCall3.Target(positionCall3, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
				cellCall3.Target(cellCall3, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 95L, 3L, "Check installment box above and return with first payment", 0L, 0L, "C");
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["step"]));
				positionCall4.Target(positionCall4, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
				cellCall4.Target(cellCall4, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 95L, 3L, "and use these OPTIONAL Installment Plan Coupons", 0L, 0L, "C");
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["step"]));
				positionCall5.Target(positionCall5, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
				cellCall5.Target(cellCall5, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 95L, 3L, "for additional payments", 0L, 0L, "C");
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["step"]));
			}
			// Coupon 6 is the first link of the countdown. It prints only while paymentno is still
			// 6, which happens only when payments equals 6. Its slot is the right column of the
			// top band, x 111 and y 22.
			if (((Pchp.Core.PhpHashtable)locals)["paymentno"] == (Pchp.Core.PhpValue)6L)
			{
				locals.SetItemValue(new Pchp.Core.IntStringKey("x"), (Pchp.Core.PhpValue)111L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)22L);
				// by and after take this coupon's own row keys, c6by and c6after. Each block below
				// loads its own pair before printing, so the dates shown always belong to the
				// coupon being drawn.
				locals.SetItemValue(new Pchp.Core.IntStringKey("by"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c6by", false).GetValue().DeepCopy());
				locals.SetItemValue(new Pchp.Core.IntStringKey("after"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c6after", false).GetValue().DeepCopy());
				// The 3of9barcode font at size 28 is selected just before the barcode cell. The
				// text fonts after it (CourierBold 10 and 8, ArialNarrowBold 10 and 12) are each
				// set again right before use.
				fontCall2.Target(fontCall2, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "3of9barcode", "", 28L);
				// All text in a coupon is placed relative to x and y2 + y. With y2 = 100 and y =
				// 22, the rows are: parcel at 103, name at 107, lot at 110, due date and face
				// amount at 114, barcode at 117, after date and penalty at 118, and footer at 123.
				positionCall6.Target(positionCall6, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 5L));
				// The barcode text is LOOKUPID between asterisks, which are the start and stop
				// characters of Code 39 (3 of 9) barcodes. The cell is 35 wide and left aligned at
				// x, y - 5.
				cellCall6.Target(cellCall6, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "*", ((Pchp.Core.PhpHashtable)locals)["LOOKUPID"], "*"), 0L, 0L, "L");
				fontCall3.Target(fontCall3, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall7.Target(positionCall7, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				// The parcel label uses CourierBold 10 at x, y - 19, so it is the highest line of
				// the coupon.
				cellCall7.Target(cellCall7, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Parcel # ", ((Pchp.Core.PhpHashtable)locals)["ParcelPrintView"]), 0L, 0L, "L");
				positionCall8.Target(positionCall8, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 15L));
				// The text argument is row["NAME"], handed over as the row local plus a
				// RuntimeChain ArrayItem keyed "NAME" rather than as a value read here. It sits 5
				// units right of x at y - 15, with a height of 2 where the other cells pass 3.
				cellCall8.Target(cellCall8, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"NAME" }, 0L, 0L, "L");
				positionCall9.Target(positionCall9, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 12L));
				// LOT1 is handed over the same way, at x + 5 and y - 12, in a cell 35 wide.
				cellCall9.Target(cellCall9, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"LOT1" }, 0L, 0L, "L");
				fontCall4.Target(fontCall4, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 10L);
				positionCall10.Target(positionCall10, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				// The coupon number is right aligned at x + 70, y - 19. paymentno is still 6 here
				// because the decrement comes last in the block.
				cellCall10.Target(cellCall10, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Payment Coupon # ", ((Pchp.Core.PhpHashtable)locals)["paymentno"]), 0L, 0L, "R");
				fontCall5.Target(fontCall5, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 8L);
				positionCall11.Target(positionCall11, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				// The due and after dates use CourierBold 8 at x + 40. Their cellCall gets only
				// width, height and text, while the other cells also pass 0, 0 and an alignment.
				cellCall11.Target(cellCall11, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "Due By: ", ((Pchp.Core.PhpHashtable)locals)["by"]));
				positionCall12.Target(positionCall12, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall12.Target(cellCall12, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "After:  ", ((Pchp.Core.PhpHashtable)locals)["after"]));
				fontCall6.Target(fontCall6, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall13.Target(positionCall13, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				// The formatted row amounts go at x + 70 in CourierBold 10, right aligned in
				// 24-wide cells. FacePayments sits at y - 8 and PenaltyPayments at y - 4, beside
				// the due and after dates.
				cellCall13.Target(cellCall13, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "FacePayments"), 0L, 0L, "R");
				positionCall14.Target(positionCall14, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall14.Target(cellCall14, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "PenaltyPayments"), 0L, 0L, "R");
				fontCall7.Target(fontCall7, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 12L);
				positionCall15.Target(positionCall15, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 1L));
				// The footer line sits just below the coupon at y + 1, 90 wide and centered, and
				// names the coupon through paymentno.
				cellCall15.Target(cellCall15, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 90L, 3L, Concat(ctx, "* Use this coupon for payment plan, payment ", ((Pchp.Core.PhpHashtable)locals)["paymentno"], " only *"), 0L, 0L, "C");
				// The decrement is the final step, so paymentno goes from 6 to 5 and the coupon 5
				// test right below matches within the same call. Moving it earlier would change
				// the number in this coupon's labels. Removing it would stop the countdown after
				// coupon 6.
				locals.SetItemValue(new Pchp.Core.IntStringKey("paymentno"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Sub(((Pchp.Core.PhpHashtable)locals)["paymentno"], 1L));
			}
			// Coupon 5 goes in the left column of the middle band, at x 6 and y 52. It is reached
			// when payments is 5, or when coupon 6 has just counted down. Its dates come from c5by
			// and c5after.
			if (((Pchp.Core.PhpHashtable)locals)["paymentno"] == (Pchp.Core.PhpValue)5L)
			{
				locals.SetItemValue(new Pchp.Core.IntStringKey("by"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c5by", false).GetValue().DeepCopy());
				locals.SetItemValue(new Pchp.Core.IntStringKey("after"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c5after", false).GetValue().DeepCopy());
				// With y2 = 100, this coupon's parcel label lands at (6, 133), the barcode at (6,
				// 147) and the footer at (6, 153). The coupon number goes at (76, 133) and the
				// amounts at x 76, y 144 and 148.
				locals.SetItemValue(new Pchp.Core.IntStringKey("x"), (Pchp.Core.PhpValue)6L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)52L);
				fontCall8.Target(fontCall8, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "3of9barcode", "", 28L);
				positionCall16.Target(positionCall16, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 5L));
				cellCall16.Target(cellCall16, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "*", ((Pchp.Core.PhpHashtable)locals)["LOOKUPID"], "*"), 0L, 0L, "L");
				fontCall9.Target(fontCall9, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall17.Target(positionCall17, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				cellCall17.Target(cellCall17, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Parcel # ", ((Pchp.Core.PhpHashtable)locals)["ParcelPrintView"]), 0L, 0L, "L");
				positionCall18.Target(positionCall18, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 15L));
				cellCall18.Target(cellCall18, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"NAME" }, 0L, 0L, "L");
				positionCall19.Target(positionCall19, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 12L));
				cellCall19.Target(cellCall19, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"LOT1" }, 0L, 0L, "L");
				fontCall10.Target(fontCall10, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 10L);
				positionCall20.Target(positionCall20, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				// This label reads "Payment Coupon # 5", whether the countdown started at 6 or at
				// 5.
				cellCall20.Target(cellCall20, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Payment Coupon # ", ((Pchp.Core.PhpHashtable)locals)["paymentno"]), 0L, 0L, "R");
				fontCall11.Target(fontCall11, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 8L);
				positionCall21.Target(positionCall21, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall21.Target(cellCall21, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "Due By: ", ((Pchp.Core.PhpHashtable)locals)["by"]));
				positionCall22.Target(positionCall22, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall22.Target(cellCall22, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "After:  ", ((Pchp.Core.PhpHashtable)locals)["after"]));
				fontCall12.Target(fontCall12, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall23.Target(positionCall23, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall23.Target(cellCall23, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "FacePayments"), 0L, 0L, "R");
				positionCall24.Target(positionCall24, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall24.Target(cellCall24, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "PenaltyPayments"), 0L, 0L, "R");
				fontCall13.Target(fontCall13, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 12L);
				positionCall25.Target(positionCall25, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 1L));
				cellCall25.Target(cellCall25, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 90L, 3L, Concat(ctx, "* Use this coupon for payment plan, payment ", ((Pchp.Core.PhpHashtable)locals)["paymentno"], " only *"), 0L, 0L, "C");
				// Lowers paymentno from 5 to 4 so the coupon 4 block fires next.
				locals.SetItemValue(new Pchp.Core.IntStringKey("paymentno"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Sub(((Pchp.Core.PhpHashtable)locals)["paymentno"], 1L));
			}
			// Coupon 4 takes the right column of the middle band, at x 111 and y 52, with dates
			// from c4by and c4after. It prints for payment counts of 4, 5 and 6.
			if (((Pchp.Core.PhpHashtable)locals)["paymentno"] == (Pchp.Core.PhpValue)4L)
			{
				locals.SetItemValue(new Pchp.Core.IntStringKey("by"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c4by", false).GetValue().DeepCopy());
				locals.SetItemValue(new Pchp.Core.IntStringKey("after"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c4after", false).GetValue().DeepCopy());
				// With exactly four payments, no coupon 5 or 6 exists, and the empty left cell of
				// the middle band gets a two-line centered note. The lines sit at x 6 and y2 + 41
				// and y2 + 46, that is 52 minus 11 and minus 6. With y2 = 100 they print at 141
				// and 146.
				if (((Pchp.Core.PhpHashtable)locals)["payments"] == (Pchp.Core.PhpValue)4L)
				{
					locals.SetItemValue(new Pchp.Core.IntStringKey("x"), (Pchp.Core.PhpValue)6L);
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)52L);
					fontCall14.Target(fontCall14, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 12L);
					positionCall26.Target(positionCall26, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 11L));
					cellCall26.Target(cellCall26, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 95L, 3L, "Pay in Full Using the \"Tax Collector Copy\" above", 0L, 0L, "C");
					positionCall27.Target(positionCall27, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 6L));
					cellCall27.Target(cellCall27, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 95L, 3L, "OR use these OPTIONAL Installment Plan Coupons", 0L, 0L, "C");
				}
				// x and y are set here for every count, since the note above may have left x at 6.
				// Without this, coupon 4 would shift into the left column when payments is 4.
				locals.SetItemValue(new Pchp.Core.IntStringKey("x"), (Pchp.Core.PhpValue)111L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)52L);
				fontCall15.Target(fontCall15, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "3of9barcode", "", 28L);
				positionCall28.Target(positionCall28, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 5L));
				cellCall28.Target(cellCall28, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "*", ((Pchp.Core.PhpHashtable)locals)["LOOKUPID"], "*"), 0L, 0L, "L");
				fontCall16.Target(fontCall16, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall29.Target(positionCall29, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				cellCall29.Target(cellCall29, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Parcel # ", ((Pchp.Core.PhpHashtable)locals)["ParcelPrintView"]), 0L, 0L, "L");
				positionCall30.Target(positionCall30, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 15L));
				cellCall30.Target(cellCall30, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"NAME" }, 0L, 0L, "L");
				positionCall31.Target(positionCall31, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 12L));
				cellCall31.Target(cellCall31, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"LOT1" }, 0L, 0L, "L");
				fontCall17.Target(fontCall17, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 10L);
				positionCall32.Target(positionCall32, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				// With x 111, the coupon number sits at x 181; the due and after dates sit at x
				// 151, y2 + 44 and y2 + 48.
				cellCall32.Target(cellCall32, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Payment Coupon # ", ((Pchp.Core.PhpHashtable)locals)["paymentno"]), 0L, 0L, "R");
				fontCall18.Target(fontCall18, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 8L);
				positionCall33.Target(positionCall33, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall33.Target(cellCall33, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "Due By: ", ((Pchp.Core.PhpHashtable)locals)["by"]));
				positionCall34.Target(positionCall34, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall34.Target(cellCall34, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "After:  ", ((Pchp.Core.PhpHashtable)locals)["after"]));
				fontCall19.Target(fontCall19, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall35.Target(positionCall35, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall35.Target(cellCall35, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "FacePayments"), 0L, 0L, "R");
				positionCall36.Target(positionCall36, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall36.Target(cellCall36, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "PenaltyPayments"), 0L, 0L, "R");
				fontCall20.Target(fontCall20, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 12L);
				positionCall37.Target(positionCall37, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 1L));
				cellCall37.Target(cellCall37, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 90L, 3L, Concat(ctx, "* Use this coupon for payment plan, payment ", ((Pchp.Core.PhpHashtable)locals)["paymentno"], " only *"), 0L, 0L, "C");
				// Lowers paymentno to 3 for the next block.
				locals.SetItemValue(new Pchp.Core.IntStringKey("paymentno"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Sub(((Pchp.Core.PhpHashtable)locals)["paymentno"], 1L));
			}
			// Coupon 3 takes the left column of the bottom band, at x 6 and y 82, with dates from
			// c3by and c3after. With y2 = 100 its barcode is at (6, 177) and its footer at (6,
			// 183). It prints for any count from 3 to 6.
			if (((Pchp.Core.PhpHashtable)locals)["paymentno"] == (Pchp.Core.PhpValue)3L)
			{
				locals.SetItemValue(new Pchp.Core.IntStringKey("x"), (Pchp.Core.PhpValue)6L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)82L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("by"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c3by", false).GetValue().DeepCopy());
				locals.SetItemValue(new Pchp.Core.IntStringKey("after"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c3after", false).GetValue().DeepCopy());
				fontCall21.Target(fontCall21, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "3of9barcode", "", 28L);
				positionCall38.Target(positionCall38, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 5L));
				cellCall38.Target(cellCall38, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "*", ((Pchp.Core.PhpHashtable)locals)["LOOKUPID"], "*"), 0L, 0L, "L");
				fontCall22.Target(fontCall22, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall39.Target(positionCall39, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				cellCall39.Target(cellCall39, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Parcel # ", ((Pchp.Core.PhpHashtable)locals)["ParcelPrintView"]), 0L, 0L, "L");
				positionCall40.Target(positionCall40, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 15L));
				cellCall40.Target(cellCall40, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"NAME" }, 0L, 0L, "L");
				positionCall41.Target(positionCall41, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 12L));
				cellCall41.Target(cellCall41, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"LOT1" }, 0L, 0L, "L");
				fontCall23.Target(fontCall23, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 10L);
				positionCall42.Target(positionCall42, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				// The number printed here is 3 whether the countdown began at 3, 4, 5 or 6,
				// because each earlier block lowered paymentno by one.
				cellCall42.Target(cellCall42, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Payment Coupon # ", ((Pchp.Core.PhpHashtable)locals)["paymentno"]), 0L, 0L, "R");
				fontCall24.Target(fontCall24, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 8L);
				positionCall43.Target(positionCall43, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall43.Target(cellCall43, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "Due By: ", ((Pchp.Core.PhpHashtable)locals)["by"]));
				positionCall44.Target(positionCall44, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall44.Target(cellCall44, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "After:  ", ((Pchp.Core.PhpHashtable)locals)["after"]));
				fontCall25.Target(fontCall25, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall45.Target(positionCall45, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall45.Target(cellCall45, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "FacePayments"), 0L, 0L, "R");
				positionCall46.Target(positionCall46, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall46.Target(cellCall46, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "PenaltyPayments"), 0L, 0L, "R");
				fontCall26.Target(fontCall26, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 12L);
				positionCall47.Target(positionCall47, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 1L));
				cellCall47.Target(cellCall47, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 90L, 3L, Concat(ctx, "* Use this coupon for payment plan, payment ", ((Pchp.Core.PhpHashtable)locals)["paymentno"], " only *"), 0L, 0L, "C");
				// Lowers paymentno to 2 for the last block.
				locals.SetItemValue(new Pchp.Core.IntStringKey("paymentno"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Sub(((Pchp.Core.PhpHashtable)locals)["paymentno"], 1L));
			}
			// Coupon 2 takes the right column of the bottom band, at x 111 and y 82, and also
			// requires payments above 1 under loose comparison. After this block paymentno is 1,
			// and no block handles 1, so no coupon numbered 1 is printed here. With payments 1, or
			// any count above 6 such as 7, paymentno never matches and only the lines and marks
			// appear.
			if (((Pchp.Core.PhpHashtable)locals)["paymentno"] == (Pchp.Core.PhpValue)2L && Pchp.Core.Comparison.Compare(((Pchp.Core.PhpHashtable)locals)["payments"], 1L) > 0)
			{
				locals.SetItemValue(new Pchp.Core.IntStringKey("x"), (Pchp.Core.PhpValue)111L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)82L);
				locals.SetItemValue(new Pchp.Core.IntStringKey("by"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c2by", false).GetValue().DeepCopy());
				// Dates for this coupon come from c2by and c2after. after is tested below before
				// it is printed, unlike in the other blocks.
				locals.SetItemValue(new Pchp.Core.IntStringKey("after"), Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"c2after", false).GetValue().DeepCopy());
				fontCall27.Target(fontCall27, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "3of9barcode", "", 28L);
				positionCall48.Target(positionCall48, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 5L));
				// With y2 = 100 the barcode sits at (111, 177), next to coupon 3's barcode at (6,
				// 177) in the same band.
				cellCall48.Target(cellCall48, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "*", ((Pchp.Core.PhpHashtable)locals)["LOOKUPID"], "*"), 0L, 0L, "L");
				fontCall28.Target(fontCall28, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 10L);
				positionCall49.Target(positionCall49, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				cellCall49.Target(cellCall49, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Parcel # ", ((Pchp.Core.PhpHashtable)locals)["ParcelPrintView"]), 0L, 0L, "L");
				positionCall50.Target(positionCall50, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 15L));
				cellCall50.Target(cellCall50, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"NAME" }, 0L, 0L, "L");
				positionCall51.Target(positionCall51, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 5L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 12L));
				cellCall51.Target(cellCall51, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>() { Key = (Pchp.Core.PhpValue)"LOT1" }, 0L, 0L, "L");
				fontCall29.Target(fontCall29, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 10L);
				positionCall52.Target(positionCall52, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 19L));
				cellCall52.Target(cellCall52, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 20L, 3L, Concat(ctx, "Payment Coupon # ", ((Pchp.Core.PhpHashtable)locals)["paymentno"]), 0L, 0L, "R");
				fontCall30.Target(fontCall30, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "CourierBold", "", 8L);
				positionCall53.Target(positionCall53, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall53.Target(cellCall53, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "Due By: ", ((Pchp.Core.PhpHashtable)locals)["by"]));
				// Only coupon 2 guards its After line. The line prints only when after compares
				// greater than "!" under PHP comparison. An empty string, or null (which PHP
				// compares as an empty string), sorts below "!" and skips the line. A date
				// starting with a digit sorts above it and prints.
				if (Pchp.Core.Comparison.Compare(((Pchp.Core.PhpHashtable)locals)["after"], (Pchp.Core.PhpValue)"!") > 0)
				{
					positionCall54.Target(positionCall54, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 40L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
					cellCall54.Target(cellCall54, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 35L, 3L, Concat(ctx, "After:  ", ((Pchp.Core.PhpHashtable)locals)["after"]));
				}
				// The amounts still print when the After line is skipped. PenaltyPayments keeps
				// its place at y - 4 even when no after date sits beside it.
				positionCall55.Target(positionCall55, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 8L));
				cellCall55.Target(cellCall55, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "FacePayments"), 0L, 0L, "R");
				positionCall56.Target(positionCall56, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["x"], 70L), Pchp.Core.PhpNumber.Sub(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 4L));
				cellCall56.Target(cellCall56, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 24L, 3L, new Pchp.Core.IndirectLocal(locals, "PenaltyPayments"), 0L, 0L, "R");
				fontCall31.Target(fontCall31, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), "ArialNarrowBold", "", 12L);
				positionCall57.Target(positionCall57, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 1L));
				cellCall57.Target(cellCall57, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller_class), 90L, 3L, Concat(ctx, "* Use this coupon for payment plan, payment ", ((Pchp.Core.PhpHashtable)locals)["paymentno"], " only *"), 0L, 0L, "C");
				// Leaves paymentno at 1 in locals for the caller once coupon 2 is done.
				locals.SetItemValue(new Pchp.Core.IntStringKey("paymentno"), (Pchp.Core.PhpValue)Pchp.Core.PhpNumber.Sub(((Pchp.Core.PhpHashtable)locals)["paymentno"], 1L));
			}
			// Returns 1, the value a PHP include yields when the script has no return of its own.
			return 1L;
		}

		/// <summary>
		/// Builds a PHP string from a fixed prefix, one PHP value and an optional suffix, in that
		/// order. For example, "Parcel # " with ParcelPrintView "12-345" gives "Parcel # 12-345".
		/// "*", "A1", "*" gives "*A1*", and a footer call gives "* Use this coupon for payment
		/// plan, payment 4 only *".
		/// </summary>
		static Pchp.Core.PhpString Concat(Pchp.Core.Context ctx, string prefix, Pchp.Core.PhpValue value, string suffix = null)
		{
			// The blob is sized for the number of pieces it will receive: 2 with no suffix, 3 with
			// one.
			var blob = new Pchp.Core.PhpString.Blob(suffix == null ? 2 : 3);
			blob.Add(prefix);
			// ctx is passed along because turning a PHP value such as a number or null into text
			// is done in terms of the runtime context.
			blob.Add(value, ctx);
			// Only a null suffix is left out. Callers that pass two text pieces, such as "Due By:
			// ", get a blob holding just the prefix and the value.
			if (suffix != null)
			{
				blob.Add(suffix);
			}
			return new Pchp.Core.PhpString(blob);
		}
	}
}
