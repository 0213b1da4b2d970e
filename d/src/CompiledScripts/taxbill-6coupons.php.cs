/*
 * Draws a sheet of installment payment coupons onto the object held in the caller's pdf variable,
 * reading and writing everything through the shared locals array instead of parameters. It first
 * derives amount strings from the row record, then draws cut-mark images and separator lines whose
 * layout depends on the payments count. A countdown variable, paymentno, starts at payments and
 * drops through a chain of if blocks for 6 down to 1. Each matching block draws one coupon in its
 * own slot of a two-column, three-row grid and then decrements paymentno, so the next block also
 * matches. Join builds every concatenated string the blocks print.
 */
using System;
using Pchp.Core;
namespace CompiledScripts
{
	#pragma warning disable 219, 162

	[Pchp.Core.Script(@"taxbill-6coupons.php",638061130665696261L)]
	public abstract partial class PaymentCouponPage
	{
		/// <summary>
		/// Runs as an included script body: locals is the includer's own variable table, so every
		/// value it reads (row, payments, pdf, y2, LOOKUPID, ParcelPrintView, c1by through c6after)
		/// must already be set there. Every value it writes (Face, FacePay, Penalty, the formatted
		/// amounts, x, y, by, after, paymentno) is left in that table and stays visible to the
		/// caller afterwards. caller is passed to each dynamic call so that member visibility is
		/// resolved from the calling type.
		/// </summary>
		public static long RenderPaymentCoupons(Pchp.Core.Context ctx, PhpArray locals, object @this, RuntimeTypeHandle caller)
		{
			// Records in the context that this script has been included, which include-once style
			// checks in the runtime rely on.
			ctx.OnInclude<PaymentCouponPage>();
			// Strips thousands separators from row's Face value so it can be used as a number
			// below, e.g. "1,234.56" becomes "1234.56"; the result is still a string.
			locals.SetItemValue(new IntStringKey("Face"),Pchp.Library.Strings.str_replace((Context)ctx, (PhpValue)(","),(PhpValue)(""),Operators.GetItemValue(((PhpArray)locals)["row"],(PhpValue)("Face"),false)));
			// Splits Face evenly over the payments and rounds down to whole cents: Face is scaled
			// by 100, divided by payments, floored, then scaled back. For Face "100.00" and 3
			// payments: 10000 / 3 = 3333.33, floor gives 3333, and dividing by 100.0 gives 33.33.
			// payments must be nonzero for the division to produce a number.
			locals.SetItemValue(new IntStringKey("FacePay"),(PhpValue)(Pchp.Library.PhpMath.floor((double)(PhpNumber.Multiply(((PhpArray)locals)["Face"],100L) / ((PhpArray)locals)["payments"])) / 100.0));
			// Adds ten percent to FacePay and rounds half up to two places: 33.33 × 1.1 = 36.663,
			// which becomes 36.66.
			locals.SetItemValue(new IntStringKey("Penalty"),(PhpValue)Pchp.Library.PhpMath.round(PhpNumber.Multiply(((PhpArray)locals)["FacePay"],1.1),2,Pchp.Library.PhpMath.RoundMode.HalfUp));
			// Coupons print these formatted strings instead of the raw row values: number_format
			// with two decimals, "." as the decimal point and "," between thousands turns 1234.5
			// into "1,234.50".
			locals.SetItemValue(new IntStringKey("FacePayments"),(PhpValue)(Pchp.Library.Strings.number_format(Operators.GetItemValue(((PhpArray)locals)["row"],(PhpValue)("payment_amount"),false).ToDouble(),2,".",",")));
			// Formatted the same way; coupons 2 to 5 print it in their second amount line.
			locals.SetItemValue(new IntStringKey("PenaltyPayments"),(PhpValue)(Pchp.Library.Strings.number_format(Operators.GetItemValue(((PhpArray)locals)["row"],(PhpValue)("penalty_payment"),false).ToDouble(),2,".",",")));
			// Only coupon 1 prints this amount, in place of FacePayments.
			locals.SetItemValue(new IntStringKey("FirstPayment"),(PhpValue)(Pchp.Library.Strings.number_format(Operators.GetItemValue(((PhpArray)locals)["row"],(PhpValue)("first_payment"),false).ToDouble(),2,".",",")));
			// Initial y; every coupon block sets its own y before drawing.
			locals.SetItemValue(new IntStringKey("y"),(PhpValue)(46L));
			// Invokes the method bound by LineWidthCall on the pdf object with 0.1; the later Line
			// calls draw after this setting is made.
			LineWidthCall.Target(LineWidthCall,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),0.1);
			// The arguments 2 and 1 are passed through DashCall01 before any line is drawn;
			// DashCall02 further down is called with no arguments after the last line.
			DashCall01.Target(DashCall01,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),2L,1L);
			// Places the cut.jpg image at fixed 4 by 4 size; the four fixed-position images all
			// sit at offsets from y2, so y2 sets the vertical origin of the whole grid.
			ImageCall01.Target(ImageCall01,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cut.jpg",150L,PhpNumber.Add(((PhpArray)locals)["y2"],28L),4L,4L);
			ImageCall02.Target(ImageCall02,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cut.jpg",40L,PhpNumber.Add(((PhpArray)locals)["y2"],58L),4L,4L);
			ImageCall03.Target(ImageCall03,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cut.jpg",150L,PhpNumber.Add(((PhpArray)locals)["y2"],58L),4L,4L);
			// cutup.jpg goes at x 103, just left of the column divider drawn at x 105.
			ImageCall04.Target(ImageCall04,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cutup.jpg",103L,PhpNumber.Add(((PhpArray)locals)["y2"],72L),4L,4L);
			// More than four payments means the top row (coupons 6 and 5) is in use, so extra
			// marks and a vertical divider reaching up to y2 are drawn; otherwise the divider
			// starts at y2 + 30.
			if ((Comparison.Compare(((PhpArray)locals)["payments"],4L) > 0))
			{
				// Marks the top end of the divider, at y2 + 13, for the top row.
				ImageCall05.Target(ImageCall05,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cutup.jpg",103L,PhpNumber.Add(((PhpArray)locals)["y2"],13L),4L,4L);
				// Vertical divider at x 105 from y2 to y2 + 90, splitting the grid into the left
				// column (x 6) and right column (x 111). y2 is passed as an IndirectLocal so the
				// call site receives the variable itself rather than a copy of its value.
				LineCall01.Target(LineCall01,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),105L,new IndirectLocal((PhpArray)locals, "y2"),105L,PhpNumber.Add(90L,((PhpArray)locals)["y2"]));
				ImageCall06.Target(ImageCall06,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cut.jpg",150L,PhpNumber.Sub(((PhpArray)locals)["y2"],2L),4L,4L);
				ImageCall07.Target(ImageCall07,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cut.jpg",40L,PhpNumber.Sub(((PhpArray)locals)["y2"],2L),4L,4L);
				// Horizontal line across the full width, 5 to 210, at the top edge y2 of the grid.
				LineCall02.Target(LineCall02,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),5L,new IndirectLocal((PhpArray)locals, "y2"),210L,new IndirectLocal((PhpArray)locals, "y2"));
			}
			else
			{
				// Four or fewer payments: the divider only spans the two lower rows, y2 + 30 to y2
				// + 90, because coupons 5 and 6 are not drawn.
				LineCall03.Target(LineCall03,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),105L,PhpNumber.Add(30L,((PhpArray)locals)["y2"]),105L,PhpNumber.Add(90L,((PhpArray)locals)["y2"]));
			}
			// With exactly three payments the left slot of the middle row holds a text notice
			// rather than a coupon (see the paymentno 3 block), so only the right half of the y2 +
			// 30 line is drawn.
			if ((((PhpArray)locals)["payments"] == (PhpValue)(3L)))
			{
				// Right-half line from x 105 to 210 at y2 + 30.
				LineCall04.Target(LineCall04,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),105L,PhpNumber.Add(30L,((PhpArray)locals)["y2"]),210L,PhpNumber.Add(30L,((PhpArray)locals)["y2"]));
			}
			else
			{
				// For all counts other than three, a cut mark is added at x 40 and the line at y2
				// + 30 spans the full width.
				ImageCall08.Target(ImageCall08,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"cut.jpg",40L,PhpNumber.Add(((PhpArray)locals)["y2"],28L),4L,4L);
				LineCall05.Target(LineCall05,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),5L,PhpNumber.Add(30L,((PhpArray)locals)["y2"]),210L,PhpNumber.Add(30L,((PhpArray)locals)["y2"]));
			}
			// The line at y2 + 60 is always full width; it separates the middle row (y 52) from
			// the bottom row (y 82).
			LineCall06.Target(LineCall06,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),5L,PhpNumber.Add(60L,((PhpArray)locals)["y2"]),210L,PhpNumber.Add(60L,((PhpArray)locals)["y2"]));
			// Called with no arguments once all lines are drawn; lines after this point would be
			// drawn under whatever DashCall02 sets.
			DashCall02.Target(DashCall02,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller));
			// paymentno is the countdown that chains the blocks below. Starting it at payments
			// means a count of 4 skips blocks 6 and 5 and runs blocks 4, 3, 2 and 1 in turn.
			// Counts with no matching block, such as 7, draw no coupon at all. DeepCopy keeps
			// paymentno from sharing storage with payments, so decrementing it leaves payments
			// unchanged.
			locals.SetItemValue(new IntStringKey("paymentno"),((PhpValue)((PhpArray)locals)["payments"]).GetValue().DeepCopy());
			// Coupon 6 occupies the top-left slot: x 6, baseline y 22, both measured from y2.
			// Every coupon block repeats the same layout relative to (x, y2 + y): barcode 6 above
			// the baseline, parcel 19 above, name and LOT1 at x + 5, coupon number at x + 70, due
			// and after dates at x + 40, amounts at x + 70, notice 1.5 above, and discount text
			// 2.5 below.
			if ((((PhpArray)locals)["paymentno"] == (PhpValue)(6L)))
			{
				// x and y must be set before any Position call in this block, because every
				// position below is computed from them.
				locals.SetItemValue(CommonPhpArrayKeys.x,(PhpValue)(6L));
				locals.SetItemValue(new IntStringKey("y"),(PhpValue)(22L));
				// by and after are the generic names the shared printing lines read; each block
				// loads them from its own cNby/cNafter pair.
				locals.SetItemValue(new IntStringKey("by"),((PhpValue)((PhpArray)locals)["c6by"]).GetValue().DeepCopy());
				locals.SetItemValue(new IntStringKey("after"),((PhpValue)((PhpArray)locals)["c6after"]).GetValue().DeepCopy());
				// Switches to the 28-point font named 3of9barcode so that the next cell prints as
				// a barcode.
				FontCall01.Target(FontCall01,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"3of9barcode","",28L);
				// x is passed as an IndirectLocal and y is y2 + 22 - 6, so with y2 = 100 the
				// barcode cell starts at (6, 116).
				PositionCall01.Target(PositionCall01,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Wraps LOOKUPID in asterisks, the start and stop characters of Code 39, so that
				// the barcode font renders a complete symbol. Join concatenates the three parts
				// into one PhpString.
				CellCall01.Target(CellCall01,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,2L,Join((Context)ctx,"*",((PhpArray)locals)["LOOKUPID"],"*"),0L,0L,"L");
				// Switches back to a text font before printing the parcel line; without it the
				// parcel text would also be printed in the barcode font.
				FontCall02.Target(FontCall02,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall02.Target(PositionCall02,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19L));
				// Prints "Parcel # " followed by ParcelPrintView, left aligned, in a 20-wide cell.
				CellCall02.Target(CellCall02,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Parcel # ",((PhpArray)locals)["ParcelPrintView"]),0L,0L,"L");
				PositionCall03.Target(PositionCall03,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),15.5));
				// row's NAME element is handed over as an item chain on the row variable and is
				// resolved when the call binds, instead of being read here as a plain value.
				CellCall03.Target(CellCall03,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,2L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"NAME"},0L,0L,"L");
				PositionCall04.Target(PositionCall04,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),13L));
				// LOT1 is passed the same way as NAME, in a wider cell 35 across, 2.5 lower than
				// the name.
				CellCall04.Target(CellCall04,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"LOT1"},0L,0L,"L");
				FontCall03.Target(FontCall03,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",10L);
				PositionCall05.Target(PositionCall05,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19.5));
				// The coupon number printed is the current paymentno, 6 here, right aligned at x +
				// 70.
				CellCall05.Target(CellCall05,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Payment Coupon # ",((PhpArray)locals)["paymentno"]),0L,0L,"R");
				FontCall04.Target(FontCall04,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",8L);
				PositionCall06.Target(PositionCall06,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// This call passes only width, height and text; the trailing border, line and
				// alignment arguments that the other cells pass are left out.
				CellCall06.Target(CellCall06,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"Due By: ",((PhpArray)locals)["by"]));
				PositionCall07.Target(PositionCall07,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				CellCall07.Target(CellCall07,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"After:  ",((PhpArray)locals)["after"]));
				FontCall05.Target(FontCall05,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall08.Target(PositionCall08,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// First amount line: the formatted per-payment amount from row's payment_amount,
				// right aligned in a 24-wide cell.
				CellCall08.Target(CellCall08,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "FacePayments"),0L,0L,"R");
				// Coupon 6 prints its second amount only when after compares greater than "!". An
				// empty or null after compares lower, so the penalty cell is skipped. Most
				// printable text starts above "!" and compares greater.
				if ((Comparison.Compare(((PhpArray)locals)["after"],(PhpValue)("!")) > 0))
				{
					PositionCall09.Target(PositionCall09,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
					// Coupon 6 formats row's last_penalty_payment here, whereas coupons 2 to 5
					// print the PenaltyPayments string.
					CellCall09.Target(CellCall09,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,Pchp.Library.Strings.number_format(Operators.GetItemValue(((PhpArray)locals)["row"],(PhpValue)("last_penalty_payment"),false).ToDouble(),2,".",","),0L,0L,"R");
				}
				FontCall06.Target(FontCall06,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",12L);
				PositionCall10.Target(PositionCall10,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),1.5));
				// Notice line centered across 90, naming this coupon's payment number.
				CellCall10.Target(CellCall10,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,Join((Context)ctx,"* Use this coupon for payment plan, payment ",((PhpArray)locals)["paymentno"]," only *"),0L,0L,"C");
				FontCall07.Target(FontCall07,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrow","",10L);
				PositionCall11.Target(PositionCall11,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Add(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),2.5));
				// The discount notice sits 2.5 below the baseline, under the coupon.
				CellCall11.Target(CellCall11,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,"Payment plan is NOT eligible for a discount",0L,0L,"C");
				// Decrementing to 5 makes the next block match, so one call of this method draws
				// coupons 6 down to 1 in sequence.
				locals.SetItemValue(new IntStringKey("paymentno"),(PhpValue)PhpNumber.Sub(((PhpArray)locals)["paymentno"],1L));
			}
			// Coupon 5 occupies the top-right slot: x 111, baseline y 22. It is reached either
			// directly when payments is 5 or from the decrement in the block above.
			if ((((PhpArray)locals)["paymentno"] == (PhpValue)(5L)))
			{
				// 111 is 105 to the right of the left column's x 6, placing this coupon right of
				// the divider drawn at x 105.
				locals.SetItemValue(CommonPhpArrayKeys.x,(PhpValue)(111L));
				locals.SetItemValue(new IntStringKey("y"),(PhpValue)(22L));
				// Loads coupon 5's due and after values, replacing those coupon 6 left in by and
				// after.
				locals.SetItemValue(new IntStringKey("by"),((PhpValue)((PhpArray)locals)["c5by"]).GetValue().DeepCopy());
				locals.SetItemValue(new IntStringKey("after"),((PhpValue)((PhpArray)locals)["c5after"]).GetValue().DeepCopy());
				// Barcode font is set again for each coupon, since the previous block finished in
				// a text font.
				FontCall08.Target(FontCall08,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"3of9barcode","",28L);
				PositionCall12.Target(PositionCall12,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Each coupon carries the same LOOKUPID barcode; only the slot, the dates and the
				// payment number vary between blocks.
				CellCall12.Target(CellCall12,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,2L,Join((Context)ctx,"*",((PhpArray)locals)["LOOKUPID"],"*"),0L,0L,"L");
				FontCall09.Target(FontCall09,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall13.Target(PositionCall13,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19L));
				CellCall13.Target(CellCall13,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Parcel # ",((PhpArray)locals)["ParcelPrintView"]),0L,0L,"L");
				PositionCall14.Target(PositionCall14,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),15.5));
				CellCall14.Target(CellCall14,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,2L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"NAME"},0L,0L,"L");
				PositionCall15.Target(PositionCall15,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),13L));
				CellCall15.Target(CellCall15,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"LOT1"},0L,0L,"L");
				FontCall10.Target(FontCall10,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",10L);
				PositionCall16.Target(PositionCall16,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19.5));
				// Prints "Payment Coupon # 5", taken from paymentno before it is decremented at
				// the end of this block.
				CellCall16.Target(CellCall16,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Payment Coupon # ",((PhpArray)locals)["paymentno"]),0L,0L,"R");
				FontCall11.Target(FontCall11,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",8L);
				PositionCall17.Target(PositionCall17,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				CellCall17.Target(CellCall17,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"Due By: ",((PhpArray)locals)["by"]));
				PositionCall18.Target(PositionCall18,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				CellCall18.Target(CellCall18,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"After:  ",((PhpArray)locals)["after"]));
				FontCall12.Target(FontCall12,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall19.Target(PositionCall19,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// Right-aligned per-payment amount at x + 70, 9.5 above the baseline.
				CellCall19.Target(CellCall19,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "FacePayments"),0L,0L,"R");
				PositionCall20.Target(PositionCall20,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Unlike coupon 6, this penalty amount is printed without checking after and uses
				// the PenaltyPayments string formatted at the top.
				CellCall20.Target(CellCall20,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "PenaltyPayments"),0L,0L,"R");
				FontCall13.Target(FontCall13,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",12L);
				PositionCall21.Target(PositionCall21,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),1.5));
				// Same notice text as the other coupons; only paymentno in it changes.
				CellCall21.Target(CellCall21,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,Join((Context)ctx,"* Use this coupon for payment plan, payment ",((PhpArray)locals)["paymentno"]," only *"),0L,0L,"C");
				FontCall14.Target(FontCall14,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrow","",10L);
				PositionCall22.Target(PositionCall22,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Add(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),2.5));
				CellCall22.Target(CellCall22,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,"Payment plan is NOT eligible for a discount",0L,0L,"C");
				// Passes control to the coupon 4 block by making paymentno equal 4.
				locals.SetItemValue(new IntStringKey("paymentno"),(PhpValue)PhpNumber.Sub(((PhpArray)locals)["paymentno"],1L));
			}
			// Coupon 4 occupies the left slot of the middle row: x 6, baseline y 52, which puts it
			// between the lines at y2 + 30 and y2 + 60.
			if ((((PhpArray)locals)["paymentno"] == (PhpValue)(4L)))
			{
				// This block loads by and after before setting x and y; the order does not matter,
				// since nothing is drawn until all four are set.
				locals.SetItemValue(new IntStringKey("by"),((PhpValue)((PhpArray)locals)["c4by"]).GetValue().DeepCopy());
				locals.SetItemValue(new IntStringKey("after"),((PhpValue)((PhpArray)locals)["c4after"]).GetValue().DeepCopy());
				locals.SetItemValue(CommonPhpArrayKeys.x,(PhpValue)(6L));
				// y 52 with y2 = 100 puts the barcode cell at 100 + 52 - 6 = 146.
				locals.SetItemValue(new IntStringKey("y"),(PhpValue)(52L));
				FontCall15.Target(FontCall15,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"3of9barcode","",28L);
				PositionCall23.Target(PositionCall23,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Barcode text built exactly as in the other coupons.
				CellCall23.Target(CellCall23,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,2L,Join((Context)ctx,"*",((PhpArray)locals)["LOOKUPID"],"*"),0L,0L,"L");
				FontCall16.Target(FontCall16,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall24.Target(PositionCall24,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19L));
				CellCall24.Target(CellCall24,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Parcel # ",((PhpArray)locals)["ParcelPrintView"]),0L,0L,"L");
				PositionCall25.Target(PositionCall25,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),15.5));
				CellCall25.Target(CellCall25,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,2L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"NAME"},0L,0L,"L");
				PositionCall26.Target(PositionCall26,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),13L));
				CellCall26.Target(CellCall26,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"LOT1"},0L,0L,"L");
				FontCall17.Target(FontCall17,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",10L);
				PositionCall27.Target(PositionCall27,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19.5));
				CellCall27.Target(CellCall27,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Payment Coupon # ",((PhpArray)locals)["paymentno"]),0L,0L,"R");
				FontCall18.Target(FontCall18,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",8L);
				PositionCall28.Target(PositionCall28,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				CellCall28.Target(CellCall28,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"Due By: ",((PhpArray)locals)["by"]));
				PositionCall29.Target(PositionCall29,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				CellCall29.Target(CellCall29,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"After:  ",((PhpArray)locals)["after"]));
				FontCall19.Target(FontCall19,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall30.Target(PositionCall30,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// First amount is the shared FacePayments string.
				CellCall30.Target(CellCall30,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "FacePayments"),0L,0L,"R");
				PositionCall31.Target(PositionCall31,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Second amount is the shared PenaltyPayments string, printed unconditionally.
				CellCall31.Target(CellCall31,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "PenaltyPayments"),0L,0L,"R");
				FontCall20.Target(FontCall20,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",12L);
				PositionCall32.Target(PositionCall32,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),1.5));
				CellCall32.Target(CellCall32,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,Join((Context)ctx,"* Use this coupon for payment plan, payment ",((PhpArray)locals)["paymentno"]," only *"),0L,0L,"C");
				FontCall21.Target(FontCall21,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrow","",10L);
				PositionCall33.Target(PositionCall33,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Add(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),2.5));
				CellCall33.Target(CellCall33,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,"Payment plan is NOT eligible for a discount",0L,0L,"C");
				// Passes control to the coupon 3 block.
				locals.SetItemValue(new IntStringKey("paymentno"),(PhpValue)PhpNumber.Sub(((PhpArray)locals)["paymentno"],1L));
			}
			// Coupon 3 always goes in the right slot of the middle row. When it is also the first
			// coupon, because payments is exactly 3, the left slot of that row is filled with
			// instructions instead.
			if ((((PhpArray)locals)["paymentno"] == (PhpValue)(3L)))
			{
				// by and after are loaded before the inner branch, although only the coupon drawn
				// after it prints them.
				locals.SetItemValue(new IntStringKey("by"),((PhpValue)((PhpArray)locals)["c3by"]).GetValue().DeepCopy());
				locals.SetItemValue(new IntStringKey("after"),((PhpValue)((PhpArray)locals)["c3after"]).GetValue().DeepCopy());
				// Only with exactly three payments is the left middle slot empty, since there is
				// no coupon 4; it receives three centered lines of text. For larger counts coupon
				// 4 has already drawn there.
				if ((((PhpArray)locals)["payments"] == (PhpValue)(3L)))
				{
					// x and y are set to the left slot here and then overwritten with the right
					// slot's values before the coupon is drawn.
					locals.SetItemValue(CommonPhpArrayKeys.x,(PhpValue)(6L));
					locals.SetItemValue(new IntStringKey("y"),(PhpValue)(52L));
					FontCall22.Target(FontCall22,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",12L);
					// The notice lines sit 13, 8 and 1 above the baseline; the first two use a
					// 12-point font and the third a 10-point font, each centered in a 95-wide
					// cell.
					PositionCall34.Target(PositionCall34,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),13L));
					// The escaped quotes print literal double quotes around the copy name.
					CellCall34.Target(CellCall34,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),95L,3L,"Pay in Full Using the \"Tax Collector Copy\" above",0L,0L,"C");
					PositionCall35.Target(PositionCall35,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),8L));
					CellCall35.Target(CellCall35,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),95L,3L,"OR use these OPTIONAL Installment Plan Coupons",0L,0L,"C");
					FontCall23.Target(FontCall23,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",10L);
					PositionCall36.Target(PositionCall36,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),1L));
					// Printed in the 10-point bold font set by the preceding font call.
					CellCall36.Target(CellCall36,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),95L,3L,">>> Installment Plan is NOT eligible for a discount <<<",0L,0L,"C");
				}
				// Right slot of the middle row, x 111, baseline y 52, for the coupon itself.
				locals.SetItemValue(CommonPhpArrayKeys.x,(PhpValue)(111L));
				locals.SetItemValue(new IntStringKey("y"),(PhpValue)(52L));
				FontCall24.Target(FontCall24,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"3of9barcode","",28L);
				PositionCall37.Target(PositionCall37,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Barcode drawn from the same LOOKUPID as the other coupons.
				CellCall37.Target(CellCall37,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,2L,Join((Context)ctx,"*",((PhpArray)locals)["LOOKUPID"],"*"),0L,0L,"L");
				FontCall25.Target(FontCall25,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall38.Target(PositionCall38,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19L));
				CellCall38.Target(CellCall38,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Parcel # ",((PhpArray)locals)["ParcelPrintView"]),0L,0L,"L");
				PositionCall39.Target(PositionCall39,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),15.5));
				CellCall39.Target(CellCall39,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,2L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"NAME"},0L,0L,"L");
				PositionCall40.Target(PositionCall40,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),13L));
				CellCall40.Target(CellCall40,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"LOT1"},0L,0L,"L");
				FontCall26.Target(FontCall26,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",10L);
				PositionCall41.Target(PositionCall41,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19.5));
				CellCall41.Target(CellCall41,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Payment Coupon # ",((PhpArray)locals)["paymentno"]),0L,0L,"R");
				FontCall27.Target(FontCall27,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",8L);
				PositionCall42.Target(PositionCall42,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				CellCall42.Target(CellCall42,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"Due By: ",((PhpArray)locals)["by"]));
				PositionCall43.Target(PositionCall43,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				CellCall43.Target(CellCall43,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"After:  ",((PhpArray)locals)["after"]));
				FontCall28.Target(FontCall28,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall44.Target(PositionCall44,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// First amount line reads FacePayments.
				CellCall44.Target(CellCall44,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "FacePayments"),0L,0L,"R");
				PositionCall45.Target(PositionCall45,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Second amount line reads PenaltyPayments, with no condition on after.
				CellCall45.Target(CellCall45,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "PenaltyPayments"),0L,0L,"R");
				FontCall29.Target(FontCall29,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",12L);
				PositionCall46.Target(PositionCall46,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),1.5));
				CellCall46.Target(CellCall46,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,Join((Context)ctx,"* Use this coupon for payment plan, payment ",((PhpArray)locals)["paymentno"]," only *"),0L,0L,"C");
				FontCall30.Target(FontCall30,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrow","",10L);
				PositionCall47.Target(PositionCall47,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Add(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),2.5));
				// Discount notice below the coupon, centered in a 90-wide cell.
				CellCall47.Target(CellCall47,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,"Payment plan is NOT eligible for a discount",0L,0L,"C");
				// Passes control to the coupon 2 block.
				locals.SetItemValue(new IntStringKey("paymentno"),(PhpValue)PhpNumber.Sub(((PhpArray)locals)["paymentno"],1L));
			}
			// Coupon 2 occupies the bottom-left slot: x 6, baseline y 82, below the line at y2 +
			// 60.
			if ((((PhpArray)locals)["paymentno"] == (PhpValue)(2L)))
			{
				locals.SetItemValue(CommonPhpArrayKeys.x,(PhpValue)(6L));
				// Bottom row baseline; with y2 = 100 the parcel line lands at 100 + 82 - 19 = 163.
				locals.SetItemValue(new IntStringKey("y"),(PhpValue)(82L));
				locals.SetItemValue(new IntStringKey("by"),((PhpValue)((PhpArray)locals)["c2by"]).GetValue().DeepCopy());
				locals.SetItemValue(new IntStringKey("after"),((PhpValue)((PhpArray)locals)["c2after"]).GetValue().DeepCopy());
				FontCall31.Target(FontCall31,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"3of9barcode","",28L);
				PositionCall48.Target(PositionCall48,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Barcode text built the same way as the blocks above.
				CellCall48.Target(CellCall48,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,2L,Join((Context)ctx,"*",((PhpArray)locals)["LOOKUPID"],"*"),0L,0L,"L");
				FontCall32.Target(FontCall32,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall49.Target(PositionCall49,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19L));
				CellCall49.Target(CellCall49,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Parcel # ",((PhpArray)locals)["ParcelPrintView"]),0L,0L,"L");
				PositionCall50.Target(PositionCall50,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),15.5));
				CellCall50.Target(CellCall50,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,2L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"NAME"},0L,0L,"L");
				PositionCall51.Target(PositionCall51,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),13L));
				CellCall51.Target(CellCall51,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"LOT1"},0L,0L,"L");
				FontCall33.Target(FontCall33,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",10L);
				PositionCall52.Target(PositionCall52,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19.5));
				CellCall52.Target(CellCall52,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Payment Coupon # ",((PhpArray)locals)["paymentno"]),0L,0L,"R");
				FontCall34.Target(FontCall34,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",8L);
				PositionCall53.Target(PositionCall53,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				CellCall53.Target(CellCall53,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"Due By: ",((PhpArray)locals)["by"]));
				PositionCall54.Target(PositionCall54,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				CellCall54.Target(CellCall54,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"After:  ",((PhpArray)locals)["after"]));
				FontCall35.Target(FontCall35,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall55.Target(PositionCall55,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// First amount is FacePayments.
				CellCall55.Target(CellCall55,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "FacePayments"),0L,0L,"R");
				PositionCall56.Target(PositionCall56,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Second amount is PenaltyPayments, unconditional, as in coupons 3 to 5.
				CellCall56.Target(CellCall56,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "PenaltyPayments"),0L,0L,"R");
				FontCall36.Target(FontCall36,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",12L);
				PositionCall57.Target(PositionCall57,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),1.5));
				CellCall57.Target(CellCall57,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,Join((Context)ctx,"* Use this coupon for payment plan, payment ",((PhpArray)locals)["paymentno"]," only *"),0L,0L,"C");
				FontCall37.Target(FontCall37,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrow","",10L);
				PositionCall58.Target(PositionCall58,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Add(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),2.5));
				CellCall58.Target(CellCall58,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,"Payment plan is NOT eligible for a discount",0L,0L,"C");
				// Passes control to the coupon 1 block.
				locals.SetItemValue(new IntStringKey("paymentno"),(PhpValue)PhpNumber.Sub(((PhpArray)locals)["paymentno"],1L));
			}
			// Coupon 1 occupies the bottom-right slot, but only when payments is above 1. A
			// single-payment plan reaches here with paymentno 1 yet draws no coupon, so that case
			// draws only the cut marks and lines above.
			if ((((PhpArray)locals)["paymentno"] == (PhpValue)(1L) && (Comparison.Compare(((PhpArray)locals)["payments"],1L) > 0)))
			{
				// x 111 and y 82 place this coupon to the right of coupon 2.
				locals.SetItemValue(CommonPhpArrayKeys.x,(PhpValue)(111L));
				locals.SetItemValue(new IntStringKey("y"),(PhpValue)(82L));
				// Loads coupon 1's own due and after values, replacing coupon 2's.
				locals.SetItemValue(new IntStringKey("by"),((PhpValue)((PhpArray)locals)["c1by"]).GetValue().DeepCopy());
				locals.SetItemValue(new IntStringKey("after"),((PhpValue)((PhpArray)locals)["c1after"]).GetValue().DeepCopy());
				FontCall38.Target(FontCall38,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"3of9barcode","",28L);
				PositionCall59.Target(PositionCall59,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
				// Barcode text built the same way as the other coupons.
				CellCall59.Target(CellCall59,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,2L,Join((Context)ctx,"*",((PhpArray)locals)["LOOKUPID"],"*"),0L,0L,"L");
				FontCall39.Target(FontCall39,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall60.Target(PositionCall60,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19L));
				CellCall60.Target(CellCall60,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Parcel # ",((PhpArray)locals)["ParcelPrintView"]),0L,0L,"L");
				PositionCall61.Target(PositionCall61,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),15.5));
				CellCall61.Target(CellCall61,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,2L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"NAME"},0L,0L,"L");
				PositionCall62.Target(PositionCall62,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],5L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),13L));
				CellCall62.Target(CellCall62,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,new IndirectLocal((PhpArray)locals, "row"),new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>(){Key = (PhpValue)"LOT1"},0L,0L,"L");
				FontCall40.Target(FontCall40,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",10L);
				PositionCall63.Target(PositionCall63,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),19.5));
				CellCall63.Target(CellCall63,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),20L,3L,Join((Context)ctx,"Payment Coupon # ",((PhpArray)locals)["paymentno"]),0L,0L,"R");
				FontCall41.Target(FontCall41,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",8L);
				PositionCall64.Target(PositionCall64,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// The due line always prints; the after line below depends on the value of after.
				CellCall64.Target(CellCall64,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"Due By: ",((PhpArray)locals)["by"]));
				// The after line is printed only when after compares greater than "!", so an empty
				// or null value leaves that line blank.
				if ((Comparison.Compare(((PhpArray)locals)["after"],(PhpValue)("!")) > 0))
				{
					PositionCall65.Target(PositionCall65,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],40L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),6L));
					// Same position and text format as the after line of the other coupons.
					CellCall65.Target(CellCall65,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),35L,3L,Join((Context)ctx,"After:  ",((PhpArray)locals)["after"]));
				}
				FontCall42.Target(FontCall42,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"CourierBold","",10L);
				PositionCall66.Target(PositionCall66,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),PhpNumber.Add(((PhpArray)locals)["x"],70L),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),9.5));
				// Coupon 1 has a single amount line, the formatted first_payment, where the other
				// coupons print FacePayments and a second amount.
				CellCall66.Target(CellCall66,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),24L,3L,new IndirectLocal((PhpArray)locals, "FirstPayment"),0L,0L,"R");
				FontCall43.Target(FontCall43,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrowBold","",12L);
				PositionCall67.Target(PositionCall67,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Sub(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),1.5));
				// Notice line naming payment 1.
				CellCall67.Target(CellCall67,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,Join((Context)ctx,"* Use this coupon for payment plan, payment ",((PhpArray)locals)["paymentno"]," only *"),0L,0L,"C");
				FontCall44.Target(FontCall44,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),"ArialNarrow","",10L);
				PositionCall68.Target(PositionCall68,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),new IndirectLocal((PhpArray)locals, "x"),PhpNumber.Add(PhpNumber.Add(((PhpArray)locals)["y2"],((PhpArray)locals)["y"]),2.5));
				CellCall68.Target(CellCall68,((PhpArray)locals)["pdf"],(Context)ctx,new Pchp.Core.Dynamic.CallerTypeParam(caller),90L,3L,"Payment plan is NOT eligible for a discount",0L,0L,"C");
				// Leaves paymentno at 0 in the caller's variables once all coupons are drawn.
				locals.SetItemValue(new IntStringKey("paymentno"),(PhpValue)PhpNumber.Sub(((PhpArray)locals)["paymentno"],1L));
			}
			// Returns 1, the value an included script yields when it ends without an explicit
			// return.
			return 1L;
		}

		/// <summary>
		/// Concatenates any number of values into one PhpString. Each value is appended with its
		/// string conversion taken from ctx, so numbers in the parts are converted as the context
		/// specifies.
		/// </summary>
		static PhpString Join(Context ctx, params PhpValue[] parts)
		{
			// Creates the blob with capacity for one chunk per part, so appending in the loop does
			// not have to grow it for the expected count.
			var blob = new PhpString.Blob(parts.Length);
			foreach (var part in parts)
			{
				// Parts are appended in argument order, so Join(ctx, "*", id, "*") yields the id
				// between two asterisks.
				blob.Add(part, ctx);
			}
			// Wraps the filled blob in a PhpString for the cell calls to print.
			return new PhpString(blob);
		}
	}
}
