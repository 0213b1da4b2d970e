/*
 * Draws one tax payment stub onto the PDF object held in the caller's local `pdf`, adding the
 * local `y2` to every vertical coordinate so the same stub can sit at any height on a page.
 * RenderStub runs from top to bottom: a shaded header band, then text boxes styled by the arrays
 * box1 to box7 and dates, then a tax table filled from the record in `row`, then mailing and
 * barcode blocks, and last the ruling lines. Its small local functions read and write the shared
 * locals array, so the cursors x, y and sp and the style row boxrow are left in that array when
 * the method returns. Each drawing call goes through its own call-site field, which is passed
 * itself, the pdf object, the context and the caller type.
 */
#pragma warning disable 1591

using Pchp.Core;
using Pchp.Core.Dynamic;
using ChainItem = Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>;

namespace d
{
	#region TaxStubPage

	/// <summary>
	/// tax-stub.php
	/// </summary>
	#region Attributes

	[global::Pchp.Core.ScriptAttribute("tax-stub.php", 637815000894780164L)]

	#endregion
	public abstract partial class TaxStubPage
	{
		#region Script Members

		/// <summary>
		/// Main script routine.
		/// </summary>
		/// <param name="ctx">Current runtime context.</param>
		/// <param name="locals">Local variables.</param>
		/// <param name="this">Reference to <c>this</c> or <c>null</c> if code is not in an instance context.</param>
		/// <param name="static">Called class runtime type handle.</param>
		public static long RenderStub(Context ctx, PhpArray locals, object @this, System.RuntimeTypeHandle @static)
		{
			// Records in the context that this script has been included, before anything is drawn.
			ctx.OnInclude<TaxStubPage>();
			// Built once from the called-class handle and passed to every drawing call so that the
			// pdf methods are resolved against that class.
			var caller = new CallerTypeParam(@static);

			// Reads a variable from the caller's scope by name. Every coordinate and data value
			// below comes through here, so each name must match a variable set by the including
			// script.
			PhpValue Local(string name) => ((PhpHashtable)locals)[name];
			PhpValue Pdf() => Local("pdf");
			// Writes back into the same locals array. Values set here (x, y, sp, cellsize,
			// cellheight, boxrow) therefore stay visible to the including script after this method
			// returns.
			void SetLocal(string name, PhpValue value) => locals.SetItemValue(new IntStringKey(name), value);
			// Passes a variable by name rather than as a copied value, so a SetLocal made just
			// before a call changes what that call receives.
			IndirectLocal Ref(string name) => new IndirectLocal(locals, name);
			// Follows a Ref to pick one element. For example, Ref("boxrow") followed by Item(2L)
			// makes a single argument, boxrow[2].
			ChainItem Item(PhpValue key) => new ChainItem { Key = key };
			// Moves the row cursor down by one step. With y 5 and sp 3, the two rows of box 2 land
			// at y2+5 and y2+8, and y ends at 11.
			void AdvanceY() => SetLocal("y", PhpNumber.Add(Local("y"), Local("sp")));
			// Copies element `index` of the named style array into boxrow. GetValue unwraps a
			// reference stored in that slot, and DeepCopy gives boxrow its own array, so later
			// changes to boxrow do not reach box1, box2, box5 or dates.
			void LoadBoxRow(string source, long index)
			{
				var value = Operators.GetItemValue(Local(source), (PhpValue)index, false);
				value = value.GetValue();
				SetLocal("boxrow", value.DeepCopy());
			}
			// Looks up one field of the current record in `row`, such as "Face" or "A3".
			PhpValue RowItem(string key) => Operators.GetItemValue(Local("row"), (PhpValue)key, false);
			// Formats a number with "." for decimals and "," for thousands. For example, 1234.5
			// with 2 decimals gives "1,234.50", 0.0123 with 4 gives "0.0123", and 45678.9 with 0
			// gives "45,679".
			string Format(PhpValue value, int decimals) => Pchp.Library.Strings.number_format(value.ToDouble(), decimals, ".", ",");
			// Trims the text and tests whether it sorts after "!". Blank or whitespace-only values
			// fail. Ordinary text passes, including "0" or "0.00", so a zero amount is still
			// printed.
			bool HasText(PhpValue value) => Comparison.Compare(Pchp.Library.Strings.trim(value.AsString(ctx)), "!") > 0;

			// header band
			SetPositionCall01.Target(SetPositionCall01, Pdf(), ctx, caller, 0L, 0L);
			// A single gray level of 216 is used for the filled 208 by 22 band that spans the top
			// of the stub from (4, y2+4).
			SetFillColorCall02.Target(SetFillColorCall02, Pdf(), ctx, caller, 216L);
			RectangleCall03.Target(RectangleCall03, Pdf(), ctx, caller, 4L, PhpNumber.Add(Local("y2"), 4L), 208L, 22L, "F");
			// Switches to white fill and black text, so the 36 by 6 rectangle at the same corner
			// is cut out of the gray band where box 1's text goes.
			SetFillColorCall04.Target(SetFillColorCall04, Pdf(), ctx, caller, 255L);
			SetTextColorCall05.Target(SetTextColorCall05, Pdf(), ctx, caller, 0L, 0L, 0L);
			RectangleCall06.Target(RectangleCall06, Pdf(), ctx, caller, 4L, PhpNumber.Add(Local("y2"), 4L), 36L, 6L, "F");
			// Restores the gray fill after the white cut-out, so the fill colour is 216 for
			// whatever draws next.
			SetFillColorCall07.Target(SetFillColorCall07, Pdf(), ctx, caller, 216L);
			SetPositionCall08.Target(SetPositionCall08, Pdf(), ctx, caller, 4L, PhpNumber.Add(Local("y2"), 4L));

			// box 1
			SetLocal("cellsize", "36");
			SetLocal("cellheight", "6");
			// x and y are layout cursors kept in locals; each row is placed at (x, y2 + y).
			SetLocal("x", 4L);
			SetLocal("y", 4L);
			// Row 0 of box1 supplies only the styling. Its elements 2 to 4 become the SetFont
			// arguments, and element 5 fills the last Cell slot, which takes "L" or "R" in the
			// fixed cells.
			LoadBoxRow("box1", 0L);
			// x is passed by name, so the call reads the 4 set just above. The vertical position
			// is y2+4, the top of the white cut-out.
			SetPositionCall09.Target(SetPositionCall09, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
			// Each Ref/Item pair is one argument, so this passes boxrow[2], boxrow[3] and
			// boxrow[4] as the three font parameters.
			SetFontCall10.Target(SetFontCall10, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			// The text comes from BOX1A. The cell is 36 wide, matching the white cut-out drawn in
			// the header band.
			CellCall11.Target(CellCall11, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("BOX1A"), 0L, 0L, Ref("boxrow"), Item(5L));
			SetTextColorCall12.Target(SetTextColorCall12, Pdf(), ctx, caller, 0L, 0L, 0L);
			// Sets a fixed font for the caption, so it does not depend on box1's styling.
			SetFontCall13.Target(SetFontCall13, Pdf(), ctx, caller, "Arial", "B", 9L);
			// The caption sits at y2+10, directly below the 6-high box 1 cell that starts at y2+4.
			SetPositionCall14.Target(SetPositionCall14, Pdf(), ctx, caller, 4L, PhpNumber.Add(Local("y2"), 10L));
			CellCall15.Target(CellCall15, Pdf(), ctx, caller, 34L, 4L, "Payable and Mail to:", 0L, 1L, "L");

			// box 2
			SetLocal("cellsize", "135");
			SetLocal("cellheight", "3");
			// Box 2 starts at x 41, just right of the vertical rule at x 40 drawn in the ruling
			// section.
			SetLocal("x", 41L);
			SetLocal("y", 5L);
			SetLocal("sp", 3L);
			// Both rows of box 2 take their style from box2 rows 0 and 1, but their text comes
			// from BOX2A and BOX2B.
			LoadBoxRow("box2", 0L);
			SetPositionCall16.Target(SetPositionCall16, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
			SetFontCall17.Target(SetFontCall17, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall18.Target(CellCall18, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("BOX2A"), 0L, 0L, Ref("boxrow"), Item(5L));
			AdvanceY();
			LoadBoxRow("box2", 1L);
			SetPositionCall19.Target(SetPositionCall19, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
			SetFontCall20.Target(SetFontCall20, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall21.Target(CellCall21, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("BOX2B"), 0L, 0L, Ref("boxrow"), Item(5L));
			// Leaves y at 11. y is set again before box 3, so this last step does not affect any
			// placement.
			AdvanceY();

			// box 3
			SetLocal("cellsize", "32");
			SetLocal("cellheight", "2");
			SetLocal("x", 178L);
			SetLocal("y", 5L);
			SetLocal("sp", 2L);
			// Unlike boxes 1, 2 and 5, box 3 takes both style and text from each element of box3,
			// so the number of rows follows that array. With y 5 and sp 2, rows fall at y2+5,
			// y2+7, y2+9 and so on, and an empty array draws nothing.
			var rows = Operators.GetForeachEnumerator(Local("box3"), false, @static);
			// The finally block disposes of the enumerator even if a drawing call throws partway
			// through the rows.
			try
			{
				while (((System.Collections.IEnumerator)rows).MoveNext())
				{
					SetLocal("boxrow", rows.CurrentValue.GetValue());
					SetPositionCall22.Target(SetPositionCall22, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
					SetFontCall23.Target(SetFontCall23, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
					// Element 7 of each row is the text; elements 2 to 5 carry the same styling as
					// the rows read by LoadBoxRow.
					CellCall24.Target(CellCall24, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("boxrow"), Item(7L), 0L, 0L, Ref("boxrow"), Item(5L));
					AdvanceY();
				}
			}
			finally
			{
				((System.IDisposable)rows).Dispose();
			}

			// box 4
			SetLocal("cellsize", "205");
			SetLocal("cellheight", "3");
			SetLocal("x", 7L);
			// Box 4 rows start at y2+14 from x 7 and step down by 3 for as many elements as box4
			// holds.
			SetLocal("y", 14L);
			SetLocal("sp", 3L);
			// Reuses the enumerator variable; the previous enumerator was already disposed in its
			// finally block.
			rows = Operators.GetForeachEnumerator(Local("box4"), false, @static);
			try
			{
				while (((System.Collections.IEnumerator)rows).MoveNext())
				{
					SetLocal("boxrow", rows.CurrentValue.GetValue());
					SetPositionCall25.Target(SetPositionCall25, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
					SetFontCall26.Target(SetFontCall26, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
					CellCall27.Target(CellCall27, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("boxrow"), Item(7L), 0L, 0L, Ref("boxrow"), Item(5L));
					AdvanceY();
				}
			}
			finally
			{
				((System.IDisposable)rows).Dispose();
			}

			// box 5
			SetLocal("cellsize", "84");
			SetLocal("cellheight", "4");
			SetLocal("x", 63L);
			SetLocal("y", 14L);
			// Three fixed rows at y2+14, 18 and 22, from x 63 with width 84. The vertical rules at
			// x 62 and 147 bracket this box.
			SetLocal("sp", 4L);
			// Styles come from box5 rows 0 to 2, and the texts from BOX5A, BOX5B and BOX5C.
			LoadBoxRow("box5", 0L);
			SetPositionCall28.Target(SetPositionCall28, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
			SetFontCall29.Target(SetFontCall29, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall30.Target(CellCall30, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("BOX5A"), 0L, 0L, Ref("boxrow"), Item(5L));
			AdvanceY();
			LoadBoxRow("box5", 1L);
			SetPositionCall31.Target(SetPositionCall31, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
			SetFontCall32.Target(SetFontCall32, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall33.Target(CellCall33, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("BOX5B"), 0L, 0L, Ref("boxrow"), Item(5L));
			AdvanceY();
			LoadBoxRow("box5", 2L);
			SetPositionCall34.Target(SetPositionCall34, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
			SetFontCall35.Target(SetFontCall35, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall36.Target(CellCall36, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("BOX5C"), 0L, 0L, Ref("boxrow"), Item(5L));
			AdvanceY();

			// box 6
			SetLocal("cellsize", "20");
			SetLocal("cellheight", "3");
			SetLocal("x", 190L);
			// Box 6 rows begin at y2+56, the bottom rule of the tax table, at x 190 near the right
			// edge, and step down by 3.
			SetLocal("y", 56L);
			SetLocal("sp", 3L);
			rows = Operators.GetForeachEnumerator(Local("box6"), false, @static);
			try
			{
				while (((System.Collections.IEnumerator)rows).MoveNext())
				{
					SetLocal("boxrow", rows.CurrentValue.GetValue());
					SetPositionCall37.Target(SetPositionCall37, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
					SetFontCall38.Target(SetFontCall38, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
					CellCall39.Target(CellCall39, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("boxrow"), Item(7L), 0L, 0L, Ref("boxrow"), Item(5L));
					AdvanceY();
				}
			}
			finally
			{
				((System.IDisposable)rows).Dispose();
			}

			// box 7
			SetLocal("cellsize", "80");
			SetLocal("cellheight", "3");
			SetLocal("x", 135L);
			// Box 7 rows begin at y2+63 at x 135 and step down by 3, below the first row of box 6.
			SetLocal("y", 63L);
			SetLocal("sp", 3L);
			rows = Operators.GetForeachEnumerator(Local("box7"), false, @static);
			try
			{
				while (((System.Collections.IEnumerator)rows).MoveNext())
				{
					SetLocal("boxrow", rows.CurrentValue.GetValue());
					SetPositionCall40.Target(SetPositionCall40, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), Local("y")));
					SetFontCall41.Target(SetFontCall41, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
					CellCall42.Target(CellCall42, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("boxrow"), Item(7L), 0L, 0L, Ref("boxrow"), Item(5L));
					AdvanceY();
				}
			}
			finally
			{
				((System.IDisposable)rows).Dispose();
			}

			// tax table headings
			SetFontCall43.Target(SetFontCall43, Pdf(), ctx, caller, "ArialNarrowBold", "", 8L);
			// Each heading is positioned on its own at y2+28, between the rules drawn later at
			// y2+28 and y2+32, so a heading's width never shifts the headings after it.
			SetPositionCall44.Target(SetPositionCall44, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 28L));
			CellCall45.Target(CellCall45, Pdf(), ctx, caller, 25L, 4L, "Type of Tax", 0L, 1L, "L");
			SetPositionCall46.Target(SetPositionCall46, Pdf(), ctx, caller, 40L, PhpNumber.Add(Local("y2"), 28L));
			CellCall47.Target(CellCall47, Pdf(), ctx, caller, 22L, 4L, "Millage or Rate", 0L, 1L, "L");
			SetPositionCall48.Target(SetPositionCall48, Pdf(), ctx, caller, 68L, PhpNumber.Add(Local("y2"), 28L));
			CellCall49.Target(CellCall49, Pdf(), ctx, caller, 20L, 4L, "Amount of Tax", 0L, 1L, "L");
			SetPositionCall50.Target(SetPositionCall50, Pdf(), ctx, caller, 93L, PhpNumber.Add(Local("y2"), 28L));
			CellCall51.Target(CellCall51, Pdf(), ctx, caller, 20L, 4L, "Discount Amount", 0L, 1L, "L");
			SetPositionCall52.Target(SetPositionCall52, Pdf(), ctx, caller, 122L, PhpNumber.Add(Local("y2"), 28L));
			CellCall53.Target(CellCall53, Pdf(), ctx, caller, 20L, 4L, "Penalty Amount", 0L, 1L, "L");
			// The last two headings drop to 7 points to fit their longer text into 20-wide cells.
			SetFontCall54.Target(SetFontCall54, Pdf(), ctx, caller, "ArialNarrowBold", "", 7L);
			SetPositionCall55.Target(SetPositionCall55, Pdf(), ctx, caller, 160L, PhpNumber.Add(Local("y2"), 28L));
			CellCall56.Target(CellCall56, Pdf(), ctx, caller, 20L, 4L, "If Payment Received", 0L, 1L, "L");
			SetPositionCall57.Target(SetPositionCall57, Pdf(), ctx, caller, 185L, PhpNumber.Add(Local("y2"), 28L));
			CellCall58.Target(CellCall58, Pdf(), ctx, caller, 20L, 4L, "Total Amount All Taxes", 0L, 1L, "L");

			// due amount labels
			SetFontCall59.Target(SetFontCall59, Pdf(), ctx, caller, "ArialNarrow", "", 7.5);
			// Labels come in pairs three units apart: Discount and 2% at 33 and 36, Face and
			// Amount at 41 and 44, Penalty and 10% at 49 and 52. Each pair sits between the rules
			// at 32, 40, 48 and 56, right-aligned to end at the column rule x 158.
			SetPositionCall60.Target(SetPositionCall60, Pdf(), ctx, caller, 138L, PhpNumber.Add(Local("y2"), 33L));
			CellCall61.Target(CellCall61, Pdf(), ctx, caller, 20L, 3L, "Discount", 0L, 1L, "R");
			SetPositionCall62.Target(SetPositionCall62, Pdf(), ctx, caller, 138L, PhpNumber.Add(Local("y2"), 36L));
			CellCall63.Target(CellCall63, Pdf(), ctx, caller, 20L, 3L, "2%", 0L, 1L, "R");
			SetPositionCall64.Target(SetPositionCall64, Pdf(), ctx, caller, 138L, PhpNumber.Add(Local("y2"), 41L));
			CellCall65.Target(CellCall65, Pdf(), ctx, caller, 20L, 3L, "Face", 0L, 1L, "R");
			SetPositionCall66.Target(SetPositionCall66, Pdf(), ctx, caller, 138L, PhpNumber.Add(Local("y2"), 44L));
			CellCall67.Target(CellCall67, Pdf(), ctx, caller, 20L, 3L, "Amount", 0L, 1L, "R");
			SetPositionCall68.Target(SetPositionCall68, Pdf(), ctx, caller, 138L, PhpNumber.Add(Local("y2"), 49L));
			CellCall69.Target(CellCall69, Pdf(), ctx, caller, 20L, 3L, "Penalty", 0L, 1L, "R");
			SetPositionCall70.Target(SetPositionCall70, Pdf(), ctx, caller, 138L, PhpNumber.Add(Local("y2"), 52L));
			CellCall71.Target(CellCall71, Pdf(), ctx, caller, 20L, 3L, "10%", 0L, 1L, "R");

			// payment dates
			SetLocal("cellsize", "20");
			SetLocal("cellheight", "3");
			SetLocal("x", 160L);
			SetLocal("y", 33L);
			SetLocal("sp", 3L);
			SetLocal("skip2", 0L);
			// dates styles six date cells whose text comes from DT1 to DT6. The positions below
			// use literal offsets that match the label rows, so the y set above is not read here.
			LoadBoxRow("dates", 0L);
			SetPositionCall72.Target(SetPositionCall72, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 33L));
			SetFontCall73.Target(SetFontCall73, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall74.Target(CellCall74, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("DT1"), 0L, 0L, Ref("boxrow"), Item(5L));
			LoadBoxRow("dates", 1L);
			SetPositionCall75.Target(SetPositionCall75, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 36L));
			SetFontCall76.Target(SetFontCall76, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall77.Target(CellCall77, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("DT2"), 0L, 0L, Ref("boxrow"), Item(5L));
			LoadBoxRow("dates", 2L);
			SetPositionCall78.Target(SetPositionCall78, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 41L));
			SetFontCall79.Target(SetFontCall79, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall80.Target(CellCall80, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("DT3"), 0L, 0L, Ref("boxrow"), Item(5L));
			LoadBoxRow("dates", 3L);
			SetPositionCall81.Target(SetPositionCall81, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 44L));
			SetFontCall82.Target(SetFontCall82, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall83.Target(CellCall83, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("DT4"), 0L, 0L, Ref("boxrow"), Item(5L));
			LoadBoxRow("dates", 4L);
			SetPositionCall84.Target(SetPositionCall84, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 49L));
			SetFontCall85.Target(SetFontCall85, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall86.Target(CellCall86, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("DT5"), 0L, 0L, Ref("boxrow"), Item(5L));
			LoadBoxRow("dates", 5L);
			SetPositionCall87.Target(SetPositionCall87, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 52L));
			SetFontCall88.Target(SetFontCall88, Pdf(), ctx, caller, Ref("boxrow"), Item(2L), Ref("boxrow"), Item(3L), Ref("boxrow"), Item(4L));
			CellCall89.Target(CellCall89, Pdf(), ctx, caller, Ref("cellsize"), Ref("cellheight"), Ref("DT6"), 0L, 0L, Ref("boxrow"), Item(5L));

			// due amounts
			SetFontCall90.Target(SetFontCall90, Pdf(), ctx, caller, "CourierBold", "", 8L);
			// Each amount is right-aligned at x 190 on a row between its two labels: Discount at
			// 34 (labels 33 and 36), Face at 42 and Penalty at 50.
			SetPositionCall91.Target(SetPositionCall91, Pdf(), ctx, caller, 190L, PhpNumber.Add(Local("y2"), 34L));
			CellCall92.Target(CellCall92, Pdf(), ctx, caller, 20L, 3L, Format(RowItem("Discount"), 2), 0L, 1L, "R");
			SetPositionCall93.Target(SetPositionCall93, Pdf(), ctx, caller, 190L, PhpNumber.Add(Local("y2"), 42L));
			CellCall94.Target(CellCall94, Pdf(), ctx, caller, 20L, 3L, Format(RowItem("Face"), 2), 0L, 1L, "R");
			SetPositionCall95.Target(SetPositionCall95, Pdf(), ctx, caller, 190L, PhpNumber.Add(Local("y2"), 50L));
			CellCall96.Target(CellCall96, Pdf(), ctx, caller, 20L, 3L, Format(RowItem("Penalty"), 2), 0L, 1L, "R");

			// parcel and assessments
			SetFontCall97.Target(SetFontCall97, Pdf(), ctx, caller, "CourierBold", "", 9L);
			SetPositionCall98.Target(SetPositionCall98, Pdf(), ctx, caller, 148L, PhpNumber.Add(Local("y2"), 14L));
			CellCall99.Target(CellCall99, Pdf(), ctx, caller, 60L, 3L, "PARCEL # ", 0L, 1L, "L");
			SetPositionCall100.Target(SetPositionCall100, Pdf(), ctx, caller, 190L, PhpNumber.Add(Local("y2"), 14L));
			// ParcelPrintView is printed as it is, without Format, right-aligned in the 20-wide
			// cell that ends at x 210.
			CellCall101.Target(CellCall101, Pdf(), ctx, caller, 20L, 3L, Ref("ParcelPrintView"), 0L, 0L, "R");
			SetFontCall102.Target(SetFontCall102, Pdf(), ctx, caller, "CourierBold", "", 8L);
			SetPositionCall103.Target(SetPositionCall103, Pdf(), ctx, caller, 148L, PhpNumber.Add(Local("y2"), 17L));
			CellCall104.Target(CellCall104, Pdf(), ctx, caller, 60L, 3L, Ref("HASSM1"), 0L, 1L, "L");
			SetFontCall105.Target(SetFontCall105, Pdf(), ctx, caller, "CourierBold", "", 9L);
			SetPositionCall106.Target(SetPositionCall106, Pdf(), ctx, caller, 190L, PhpNumber.Add(Local("y2"), 17L));
			// Zero decimals, so each assessment is rounded to a whole number with thousands
			// separators.
			CellCall107.Target(CellCall107, Pdf(), ctx, caller, 20L, 3L, Format(Local("ASSM1"), 0), 0L, 0L, "R");
			// The second and third assessment lines, at y2+20 and y2+23, are drawn only when their
			// caption HASSM2 or HASSM3 has text. Only the caption is tested, and the HASSM1/ASSM1
			// line is always drawn.
			if (HasText(Local("HASSM2")))
			{
				// The font is set inside each block because captions use 8 points and values use
				// 9, and the call before each block leaves the font at 9.
				SetFontCall108.Target(SetFontCall108, Pdf(), ctx, caller, "CourierBold", "", 8L);
				SetPositionCall109.Target(SetPositionCall109, Pdf(), ctx, caller, 148L, PhpNumber.Add(Local("y2"), 20L));
				CellCall110.Target(CellCall110, Pdf(), ctx, caller, 60L, 3L, Ref("HASSM2"), 0L, 1L, "L");
				SetFontCall111.Target(SetFontCall111, Pdf(), ctx, caller, "CourierBold", "", 9L);
				SetPositionCall112.Target(SetPositionCall112, Pdf(), ctx, caller, 190L, PhpNumber.Add(Local("y2"), 20L));
				CellCall113.Target(CellCall113, Pdf(), ctx, caller, 20L, 3L, Format(Local("ASSM2"), 0), 0L, 0L, "R");
			}
			if (HasText(Local("HASSM3")))
			{
				SetFontCall114.Target(SetFontCall114, Pdf(), ctx, caller, "CourierBold", "", 8L);
				SetPositionCall115.Target(SetPositionCall115, Pdf(), ctx, caller, 148L, PhpNumber.Add(Local("y2"), 23L));
				CellCall116.Target(CellCall116, Pdf(), ctx, caller, 60L, 3L, Ref("HASSM3"), 0L, 1L, "L");
				SetFontCall117.Target(SetFontCall117, Pdf(), ctx, caller, "CourierBold", "", 9L);
				SetPositionCall118.Target(SetPositionCall118, Pdf(), ctx, caller, 190L, PhpNumber.Add(Local("y2"), 23L));
				CellCall119.Target(CellCall119, Pdf(), ctx, caller, 20L, 3L, Format(Local("ASSM3"), 0), 0L, 0L, "R");
			}

			// tax lines
			SetFontCall120.Target(SetFontCall120, Pdf(), ctx, caller, "CourierBold", "", 8L);
			// Up to eight tax lines are drawn from y2+32 to y2+53, three units apart. Each line is
			// positioned before its check, so a skipped line leaves a blank row instead of moving
			// later lines up.
			SetPositionCall121.Target(SetPositionCall121, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 32L));
			// A line is drawn only when its amount field A1 to A8 has text. Only the first cell is
			// positioned; the other four follow because each Cell moves the cursor right by its
			// width, so the line spans 35+15+35+25+30 = 140 units from x 5.
			if (HasText(RowItem("A1")))
			{
				CellCall122.Target(CellCall122, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H1"), 0L, 0L, "L");
				// The millage column gets four decimals, while the amount, discount and penalty
				// columns get two.
				CellCall123.Target(CellCall123, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M1"), 4), 0L, 0L, "R");
				CellCall124.Target(CellCall124, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A1"), 2), 0L, 0L, "R");
				CellCall125.Target(CellCall125, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D1"), 2), 0L, 0L, "R");
				CellCall126.Target(CellCall126, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P1"), 2), 0L, 1L, "R");
			}
			SetPositionCall127.Target(SetPositionCall127, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 35L));
			if (HasText(RowItem("A2")))
			{
				CellCall128.Target(CellCall128, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H2"), 0L, 0L, "L");
				CellCall129.Target(CellCall129, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M2"), 4), 0L, 0L, "R");
				CellCall130.Target(CellCall130, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A2"), 2), 0L, 0L, "R");
				CellCall131.Target(CellCall131, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D2"), 2), 0L, 0L, "R");
				CellCall132.Target(CellCall132, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P2"), 2), 0L, 1L, "R");
			}
			SetPositionCall133.Target(SetPositionCall133, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 38L));
			if (HasText(RowItem("A3")))
			{
				CellCall134.Target(CellCall134, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H3"), 0L, 0L, "L");
				CellCall135.Target(CellCall135, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M3"), 4), 0L, 0L, "R");
				CellCall136.Target(CellCall136, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A3"), 2), 0L, 0L, "R");
				CellCall137.Target(CellCall137, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D3"), 2), 0L, 0L, "R");
				CellCall138.Target(CellCall138, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P3"), 2), 0L, 1L, "R");
			}
			SetPositionCall139.Target(SetPositionCall139, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 41L));
			if (HasText(RowItem("A4")))
			{
				CellCall140.Target(CellCall140, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H4"), 0L, 0L, "L");
				CellCall141.Target(CellCall141, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M4"), 4), 0L, 0L, "R");
				CellCall142.Target(CellCall142, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A4"), 2), 0L, 0L, "R");
				CellCall143.Target(CellCall143, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D4"), 2), 0L, 0L, "R");
				CellCall144.Target(CellCall144, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P4"), 2), 0L, 1L, "R");
			}
			SetPositionCall145.Target(SetPositionCall145, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 44L));
			if (HasText(RowItem("A5")))
			{
				CellCall146.Target(CellCall146, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H5"), 0L, 0L, "L");
				CellCall147.Target(CellCall147, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M5"), 4), 0L, 0L, "R");
				CellCall148.Target(CellCall148, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A5"), 2), 0L, 0L, "R");
				CellCall149.Target(CellCall149, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D5"), 2), 0L, 0L, "R");
				CellCall150.Target(CellCall150, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P5"), 2), 0L, 1L, "R");
			}
			SetPositionCall151.Target(SetPositionCall151, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 47L));
			if (HasText(RowItem("A6")))
			{
				CellCall152.Target(CellCall152, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H6"), 0L, 0L, "L");
				CellCall153.Target(CellCall153, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M6"), 4), 0L, 0L, "R");
				CellCall154.Target(CellCall154, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A6"), 2), 0L, 0L, "R");
				CellCall155.Target(CellCall155, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D6"), 2), 0L, 0L, "R");
				CellCall156.Target(CellCall156, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P6"), 2), 0L, 1L, "R");
			}
			SetPositionCall157.Target(SetPositionCall157, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 50L));
			if (HasText(RowItem("A7")))
			{
				CellCall158.Target(CellCall158, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H7"), 0L, 0L, "L");
				CellCall159.Target(CellCall159, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M7"), 4), 0L, 0L, "R");
				CellCall160.Target(CellCall160, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A7"), 2), 0L, 0L, "R");
				CellCall161.Target(CellCall161, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D7"), 2), 0L, 0L, "R");
				CellCall162.Target(CellCall162, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P7"), 2), 0L, 1L, "R");
			}
			SetPositionCall163.Target(SetPositionCall163, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 53L));
			if (HasText(RowItem("A8")))
			{
				CellCall164.Target(CellCall164, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("H8"), 0L, 0L, "L");
				CellCall165.Target(CellCall165, Pdf(), ctx, caller, 15L, 3L, Format(RowItem("M8"), 4), 0L, 0L, "R");
				CellCall166.Target(CellCall166, Pdf(), ctx, caller, 35L, 3L, Format(RowItem("A8"), 2), 0L, 0L, "R");
				CellCall167.Target(CellCall167, Pdf(), ctx, caller, 25L, 3L, Format(RowItem("D8"), 2), 0L, 0L, "R");
				CellCall168.Target(CellCall168, Pdf(), ctx, caller, 30L, 3L, Format(RowItem("P8"), 2), 0L, 1L, "R");
			}

			// mailing block
			SetFontCall169.Target(SetFontCall169, Pdf(), ctx, caller, "ArialNarrow", "", 10L);
			SetPositionCall170.Target(SetPositionCall170, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 57L));
			// The batch text goes at y2+57, just under the table's bottom rule at 56.
			CellCall171.Target(CellCall171, Pdf(), ctx, caller, 35L, 3L, Ref("batch"), 0L, 1L, "L");
			SetFontCall172.Target(SetFontCall172, Pdf(), ctx, caller, "IMb", "", 16L);
			SetPositionCall173.Target(SetPositionCall173, Pdf(), ctx, caller, 25L, PhpNumber.Add(Local("y2"), 60L));
			CellCall174.Target(CellCall174, Pdf(), ctx, caller, 60L, 2L, Ref("imbarcode"), 0L, 1L, "L");
			SetFontCall175.Target(SetFontCall175, Pdf(), ctx, caller, "Arial", "", 8L);
			SetPositionCall176.Target(SetPositionCall176, Pdf(), ctx, caller, 25L, PhpNumber.Add(Local("y2"), 66L));
			// Name and three address lines are printed at y2+66, 69, 72 and 75, three units apart
			// below the barcode line at y2+60.
			CellCall177.Target(CellCall177, Pdf(), ctx, caller, 60L, 2L, Ref("row"), Item("NAME"), 0L, 1L, "L");
			SetPositionCall178.Target(SetPositionCall178, Pdf(), ctx, caller, 25L, PhpNumber.Add(Local("y2"), 69L));
			CellCall179.Target(CellCall179, Pdf(), ctx, caller, 60L, 2L, Ref("row"), Item("ADD1"), 0L, 1L, "L");
			SetPositionCall180.Target(SetPositionCall180, Pdf(), ctx, caller, 25L, PhpNumber.Add(Local("y2"), 72L));
			CellCall181.Target(CellCall181, Pdf(), ctx, caller, 60L, 2L, Ref("row"), Item("ADD2"), 0L, 1L, "L");
			SetPositionCall182.Target(SetPositionCall182, Pdf(), ctx, caller, 25L, PhpNumber.Add(Local("y2"), 75L));
			CellCall183.Target(CellCall183, Pdf(), ctx, caller, 60L, 2L, Ref("row"), Item("ADD3"), 0L, 1L, "L");
			SetFontCall184.Target(SetFontCall184, Pdf(), ctx, caller, "ArialNarrow", "", 8L);
			SetPositionCall185.Target(SetPositionCall185, Pdf(), ctx, caller, 105L, PhpNumber.Add(Local("y2"), 75L));
			// Joins SEQ, two spaces and traysort into one string, each part turned to text through
			// ctx. For example, SEQ 12 and traysort "T3" give "12  T3".
			var sequenceText = new PhpString.Blob(3);
			sequenceText.Add(RowItem("SEQ"), ctx);
			sequenceText.Add("  ");
			sequenceText.Add(RowItem("traysort"), ctx);
			CellCall186.Target(CellCall186, Pdf(), ctx, caller, 60L, 2L, new PhpString(sequenceText), 0L, 1L, "L");

			// lots
			SetFontCall187.Target(SetFontCall187, Pdf(), ctx, caller, "CourierBold", "", 11L);
			// Three lot lines at x 125, at y2+81, 84 and 87, in 11-point CourierBold.
			SetPositionCall188.Target(SetPositionCall188, Pdf(), ctx, caller, 125L, PhpNumber.Add(Local("y2"), 81L));
			CellCall189.Target(CellCall189, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("LOT1"), 0L, 1L, "L");
			SetPositionCall190.Target(SetPositionCall190, Pdf(), ctx, caller, 125L, PhpNumber.Add(Local("y2"), 84L));
			CellCall191.Target(CellCall191, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("LOT2"), 0L, 1L, "L");
			SetPositionCall192.Target(SetPositionCall192, Pdf(), ctx, caller, 125L, PhpNumber.Add(Local("y2"), 87L));
			CellCall193.Target(CellCall193, Pdf(), ctx, caller, 35L, 3L, Ref("row"), Item("LOT3"), 0L, 1L, "L");

			// lookup code and barcode
			SetFontCall194.Target(SetFontCall194, Pdf(), ctx, caller, "ArialNarrow", "", 10L);
			SetPositionCall195.Target(SetPositionCall195, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 89L));
			// The readable lookup line is LOOKUP, a space, then INTERIM, printed at y2+89 below
			// the barcode.
			var lookupText = new PhpString.Blob(3);
			lookupText.Add(RowItem("LOOKUP"), ctx);
			lookupText.Add(" ");
			lookupText.Add(Local("INTERIM"), ctx);
			CellCall196.Target(CellCall196, Pdf(), ctx, caller, 32L, 3L, new PhpString(lookupText), 0L, 0L, "L");
			SetFontCall197.Target(SetFontCall197, Pdf(), ctx, caller, "3of9barcode", "", 28L);
			SetPositionCall198.Target(SetPositionCall198, Pdf(), ctx, caller, 5L, PhpNumber.Add(Local("y2"), 84L));
			// Code 39 marks the start and end of its data with "*", so LOOKUP is wrapped in
			// asterisks before it is drawn in the 3of9barcode font. For example, 12345 becomes
			// "*12345*".
			var barcodeText = new PhpString.Blob(3);
			barcodeText.Add("*");
			barcodeText.Add(RowItem("LOOKUP"), ctx);
			barcodeText.Add("*");
			CellCall199.Target(CellCall199, Pdf(), ctx, caller, 35L, 3L, new PhpString(barcodeText), 0L, 0L, "L");

			// receipt fields
			SetFontCall200.Target(SetFontCall200, Pdf(), ctx, caller, "ArialNarrow", "", 8L);
			// The two captions at y2+89 sit just under the signature rules drawn at y2+88: "Date:"
			// under the rule from x 83 to 120, and "Received By:" under the rule from 45 to 80.
			SetPositionCall201.Target(SetPositionCall201, Pdf(), ctx, caller, 83L, PhpNumber.Add(Local("y2"), 89L));
			CellCall202.Target(CellCall202, Pdf(), ctx, caller, 35L, 3L, "Date:", 0L, 0L, "L");
			SetPositionCall203.Target(SetPositionCall203, Pdf(), ctx, caller, 45L, PhpNumber.Add(Local("y2"), 89L));
			CellCall204.Target(CellCall204, Pdf(), ctx, caller, 35L, 3L, "Received By:", 0L, 0L, "L");

			// ruling lines
			SetLocal("y", 88L);
			LineCall205.Target(LineCall205, Pdf(), ctx, caller, 45L, PhpNumber.Add(Local("y2"), Local("y")), 80L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("y", 88L);
			LineCall206.Target(LineCall206, Pdf(), ctx, caller, 83L, PhpNumber.Add(Local("y2"), Local("y")), 120L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("y", 13L);
			// A rule at y2+13 from x 40 to 212 runs under boxes 2 and 3. The verticals at x 40 and
			// 178, from y2+4 to 13, divide boxes 1, 2 and 3.
			LineCall207.Target(LineCall207, Pdf(), ctx, caller, 40L, PhpNumber.Add(Local("y2"), Local("y")), 212L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("x", 40L);
			LineCall208.Target(LineCall208, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 4L), Ref("x"), PhpNumber.Add(Local("y2"), 13L));
			SetLocal("x", 178L);
			LineCall209.Target(LineCall209, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 4L), Ref("x"), PhpNumber.Add(Local("y2"), 13L));
			SetLocal("x", 62L);
			// Verticals at x 62 and 147, from y2+13 to 26, bracket box 5, which starts at x 63 and
			// is 84 wide.
			LineCall210.Target(LineCall210, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 13L), Ref("x"), PhpNumber.Add(Local("y2"), 26L));
			SetLocal("x", 147L);
			LineCall211.Target(LineCall211, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 13L), Ref("x"), PhpNumber.Add(Local("y2"), 26L));
			SetLocal("y", 28L);
			// Full-width rules at y2+28 and 32 enclose the heading row. The rules at 40 and 48 run
			// only from x 147 and separate the Discount, Face and Penalty groups, and the rule at
			// 56 closes the table.
			LineCall212.Target(LineCall212, Pdf(), ctx, caller, 4L, PhpNumber.Add(Local("y2"), Local("y")), 212L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("y", 32L);
			LineCall213.Target(LineCall213, Pdf(), ctx, caller, 4L, PhpNumber.Add(Local("y2"), Local("y")), 212L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("y", 40L);
			LineCall214.Target(LineCall214, Pdf(), ctx, caller, 147L, PhpNumber.Add(Local("y2"), Local("y")), 212L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("y", 48L);
			LineCall215.Target(LineCall215, Pdf(), ctx, caller, 147L, PhpNumber.Add(Local("y2"), Local("y")), 212L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("y", 56L);
			LineCall216.Target(LineCall216, Pdf(), ctx, caller, 4L, PhpNumber.Add(Local("y2"), Local("y")), 212L, PhpNumber.Add(Local("y2"), Local("y")));
			SetLocal("x", 62L);
			// Column rules run from y2+28 to 56: 62, 92 and 118 between the tax columns, 147
			// before the labels, and 158 and 185 before the date and total columns.
			LineCall217.Target(LineCall217, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 28L), Ref("x"), PhpNumber.Add(Local("y2"), 56L));
			SetLocal("x", 92L);
			LineCall218.Target(LineCall218, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 28L), Ref("x"), PhpNumber.Add(Local("y2"), 56L));
			SetLocal("x", 118L);
			LineCall219.Target(LineCall219, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 28L), Ref("x"), PhpNumber.Add(Local("y2"), 56L));
			SetLocal("x", 147L);
			LineCall220.Target(LineCall220, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 28L), Ref("x"), PhpNumber.Add(Local("y2"), 56L));
			SetLocal("x", 158L);
			LineCall221.Target(LineCall221, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 28L), Ref("x"), PhpNumber.Add(Local("y2"), 56L));
			SetLocal("x", 185L);
			LineCall222.Target(LineCall222, Pdf(), ctx, caller, Ref("x"), PhpNumber.Add(Local("y2"), 28L), Ref("x"), PhpNumber.Add(Local("y2"), 56L));
			// Returns 1, the value a PHP script yields when it ends without an explicit return.
			return 1L;
		}

		#endregion
	}
	#endregion
}

#pragma warning restore 1591
