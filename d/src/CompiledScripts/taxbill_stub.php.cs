/*
 * Draws one tax bill block onto the object stored under "pdf" in the locals array. All positions
 * are measured from the vertical offset in locals["y2"]. RenderTaxBill reads its data from that
 * array and calls cached dynamic call sites on the pdf value: moveTo, font, writeCell, fillColor,
 * textColor, drawRect and drawLine. It draws shaded boxes, box rows, column headings, dates,
 * amounts, up to eight tax lines, the mailing address, the lot lines and the lookup id, then the
 * ruling lines. Working values such as cellsize, cellheight, x, y, sp, boxrow, bx6 and skip2 are
 * written back into locals, so the caller can still see them after the call returns.
 */
using System;

namespace CompiledScripts
{
	#region taxbill_stub_php

	[Pchp.Core.Script("taxbill_stub.php", 637993152279945347L)]
	public abstract partial class taxbill_stub_php
	{
		/// <summary>
		/// Builds a one-step array-item chain whose only step is the given key. At each call it is
		/// passed right after an IndirectLocal, so the call site receives an element of a local
		/// rather than the whole local. For example, the pair IndirectLocal(locals, "boxrow") with
		/// ArrayKey(5L) names locals["boxrow"][5], and the pair IndirectLocal(locals, "row") with
		/// ArrayKey("H1") names locals["row"]["H1"].
		/// </summary>
		static Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd> ArrayKey(Pchp.Core.PhpValue key)
		{
			// A default struct value has no key set yet, so the key is assigned on the next line
			// before the item is returned by value.
			var item = default(Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>);
			item.Key = key;
			return item;
		}

		public static long RenderTaxBill(Pchp.Core.Context ctx, Pchp.Core.PhpArray locals, object @this, System.RuntimeTypeHandle @static)
		{
			// Registers this script as included in ctx before any drawing happens, so the runtime
			// sees it as loaded even though the method was called directly.
			ctx.OnInclude<taxbill_stub_php>();
			// The first call on the pdf value passes the literal pair 0, 0. It is the only moveTo
			// in the method that does not use an offset based on y2.
			moveToCall1.Target((System.Runtime.CompilerServices.CallSite)moveToCall1, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 0L, 0L);
			// This is a loose comparison against "N". A missing "blackbox" entry reads as null,
			// which is not equal to "N", so this branch is taken. Only an explicit "N" selects the
			// else branch.
			if (((Pchp.Core.PhpHashtable)locals)["blackbox"] != "N")
			{
				// Sets fill colour 216, then draws a 208-by-22 rectangle at x 4 and y y2+4 with
				// style "F". For example, with y2 = 100 the rectangle starts at y 104.
				fillColorCall2.Target((System.Runtime.CompilerServices.CallSite)fillColorCall2, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 216L);
				drawRectCall3.Target((System.Runtime.CompilerServices.CallSite)drawRectCall3, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 4L), 208L, 22L, "F");
			}
			else
			{
				// When blackbox is "N", this branch draws a rectangle of the same size and
				// position, but with fill colour 255 and style "D" instead of "F".
				fillColorCall4.Target((System.Runtime.CompilerServices.CallSite)fillColorCall4, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 255L);
				drawRectCall5.Target((System.Runtime.CompilerServices.CallSite)drawRectCall5, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 4L), 208L, 22L, "D");
			}
			// Resets the fill colour to 0 before the second, smaller rectangle. That rectangle
			// shares the top-left corner of the large box.
			fillColorCall6.Target((System.Runtime.CompilerServices.CallSite)fillColorCall6, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 0L);
			// The same blackbox test runs again, so each branch here pairs with the matching
			// branch above. A change to one test must be made to the other as well.
			if (((Pchp.Core.PhpHashtable)locals)["blackbox"] != "N")
			{
				// Sets the text colour to 255,255,255, then fills a 36-by-6 rectangle at the same
				// corner, x 4 and y y2+4. The text colour stays in effect until it is reset to
				// 0,0,0 after the first box row is written.
				textColorCall7.Target((System.Runtime.CompilerServices.CallSite)textColorCall7, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 255L, 255L, 255L);
				drawRectCall8.Target((System.Runtime.CompilerServices.CallSite)drawRectCall8, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 4L), 36L, 6L, "F");
			}
			else
			{
				// Without blackbox, the 36-by-6 rectangle is drawn with style "D", and the text
				// colour stays at whatever it was before this method ran.
				drawRectCall9.Target((System.Runtime.CompilerServices.CallSite)drawRectCall9, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 4L), 36L, 6L, "D");
			}
			// Sets fill colour 216 and positions at x 4, y y2+4. The box1 cell below moves again
			// before it writes anything.
			fillColorCall10.Target((System.Runtime.CompilerServices.CallSite)fillColorCall10, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 216L);
			moveToCall11.Target((System.Runtime.CompilerServices.CallSite)moveToCall11, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 4L));
			// The cell dimensions are stored as the numeric strings "36" and "6", not as integers.
			// They reach the call sites through IndirectLocal, so a caller reading locals
			// afterwards sees strings.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"36");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"6");
			// x and y are written into locals because the following calls read them back by name,
			// through IndirectLocal or through an index lookup. They are not held in C# variables.
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)4L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)4L);
			Pchp.Core.PhpValue temp;
			// When pconly is exactly "Y", element 0 of pcbox1 is used. Any other value, including
			// a missing entry, selects element 0 of box1.
			if (((Pchp.Core.PhpHashtable)locals)["pconly"] == "Y")
			{
				var arr = locals;
				Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
				temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["pcbox1"], (Pchp.Core.PhpValue)0L, false);
				temp = temp.GetValue();
				// The chosen element is dereferenced and then deep-copied into locals["boxrow"].
				// Every later boxrow[n] reference in this block reads that copy.
				arr.SetItemValue(key, temp.DeepCopy());
			}
			else
			{
				var arr = locals;
				Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
				temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["box1"], (Pchp.Core.PhpValue)0L, false);
				temp = temp.GetValue();
				arr.SetItemValue(key, temp.DeepCopy());
			}
			// Moves to x and y2+y, where x and y are read from locals. With x = 4, y = 4 and y2 =
			// 100, this gives (4, 104), the same corner as the small rectangle.
			moveToCall12.Target((System.Runtime.CompilerServices.CallSite)moveToCall12, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			// Elements 2, 3 and 4 of the current box row are passed to the font call site. Each
			// box row therefore carries its own font settings in those three slots.
			fontCall13.Target((System.Runtime.CompilerServices.CallSite)fontCall13, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			// The cell text comes from the local BOX1A, not from the box row. Element 5 of the box
			// row is passed as the last argument, after the two zeros.
			writeCellCall14.Target((System.Runtime.CompilerServices.CallSite)writeCellCall14, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "BOX1A"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			// Resets the text colour to black, which undoes the white set in the blackbox branch,
			// before the box3h heading is drawn.
			textColorCall15.Target((System.Runtime.CompilerServices.CallSite)textColorCall15, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 0L, 0L, 0L);
			// Element 0 of pcbox3h or box3h is chosen with the same pconly rule used for box1.
			if (((Pchp.Core.PhpHashtable)locals)["pconly"] == "Y")
			{
				var arr = locals;
				Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
				temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["pcbox3h"], (Pchp.Core.PhpValue)0L, false);
				temp = temp.GetValue();
				arr.SetItemValue(key, temp.DeepCopy());
			}
			else
			{
				var arr = locals;
				Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
				temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["box3h"], (Pchp.Core.PhpValue)0L, false);
				temp = temp.GetValue();
				arr.SetItemValue(key, temp.DeepCopy());
			}
			fontCall16.Target((System.Runtime.CompilerServices.CallSite)fontCall16, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			// This cell uses a fixed position, x 6 and y y2+10, instead of the shared x and y
			// values. It prints element 7 of the box row in a 34-by-4 cell with 1 and "L" as the
			// last two arguments.
			moveToCall17.Target((System.Runtime.CompilerServices.CallSite)moveToCall17, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 6L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 10L));
			writeCellCall18.Target((System.Runtime.CompilerServices.CallSite)writeCellCall18, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 34L, 4L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(7L), 0L, 1L, "L");
			// Sets the layout for the box2 rows: cells "135" by "3", starting at x 41 and y 5,
			// with each row placed sp = 3 below the previous one.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"135");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"3");
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)41L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)5L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)3L);
			// pconly chooses between pcbox2 and box2 only for the first box2 row. The second row
			// is handled differently, as shown below.
			if (((Pchp.Core.PhpHashtable)locals)["pconly"] == "Y")
			{
				var arr = locals;
				Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
				temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["pcbox2"], (Pchp.Core.PhpValue)0L, false);
				temp = temp.GetValue();
				arr.SetItemValue(key, temp.DeepCopy());
			}
			else
			{
				var arr = locals;
				Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
				temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["box2"], (Pchp.Core.PhpValue)0L, false);
				temp = temp.GetValue();
				arr.SetItemValue(key, temp.DeepCopy());
			}
			moveToCall19.Target((System.Runtime.CompilerServices.CallSite)moveToCall19, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			fontCall20.Target((System.Runtime.CompilerServices.CallSite)fontCall20, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			// The text is taken from the local BOX2A. The box row supplies only the font, through
			// elements 2 to 4, and the element 5 argument.
			writeCellCall21.Target((System.Runtime.CompilerServices.CallSite)writeCellCall21, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "BOX2A"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			// Advances y by sp. Here 5 + 3 = 8, so the second row is drawn at y2+8.
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
			var arr1 = locals;
			Pchp.Core.IntStringKey key1 = new Pchp.Core.IntStringKey("boxrow");
			// Element 1 is always read from box2, whatever the value of pconly.
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["box2"], (Pchp.Core.PhpValue)1L, false);
			temp = temp.GetValue();
			arr1.SetItemValue(key1, temp.DeepCopy());
			moveToCall22.Target((System.Runtime.CompilerServices.CallSite)moveToCall22, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			fontCall23.Target((System.Runtime.CompilerServices.CallSite)fontCall23, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			// The second box2 cell takes its text from the local BOX2B and uses the same cellsize
			// and cellheight as the first.
			writeCellCall24.Target((System.Runtime.CompilerServices.CallSite)writeCellCall24, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "BOX2B"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
			// Sets the layout for the box3 column: cells "32" by "2" at x 178, starting at y 5
			// with a step of 2. Each element of the chosen array becomes one row.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"32");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"2");
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)178L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)5L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)2L);
			// A single enumerator variable is reused by each of the five foreach loops below. Each
			// loop assigns it fresh and disposes of it in its own finally block.
			Pchp.Core.IPhpEnumerator enumerator;
			// With pconly "Y" every element of pcbox3 is drawn. Otherwise every element of box3 is
			// drawn. Either way, an empty array draws nothing and leaves y at 5.
			if (((Pchp.Core.PhpHashtable)locals)["pconly"] == "Y")
			{
				// Gets a PHP foreach enumerator over the chosen value. The false argument is the
				// second parameter, which the other loops in this method also pass.
				enumerator = Pchp.Core.Operators.GetForeachEnumerator(((Pchp.Core.PhpHashtable)locals)["pcbox3"], false, @static);
				try
				{
					// Each pass copies the current element into boxrow, draws it at x and y2+y,
					// and then adds sp to y. With y2 = 100, successive rows start at y 105, 107,
					// 109 and so on.
					while (enumerator.MoveNext())
					{
						var arr = locals;
						Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
						// In the loops, the element value is stored in boxrow directly, with no
						// DeepCopy, unlike the single-row blocks above.
						temp = enumerator.CurrentValue;
						arr.SetItemValue(key, temp.GetValue());
						moveToCall25.Target((System.Runtime.CompilerServices.CallSite)moveToCall25, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
						fontCall26.Target((System.Runtime.CompilerServices.CallSite)fontCall26, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
						// In the loops, the cell text is boxrow[7], not a named local. Each array
						// element must therefore hold its text at index 7, its font values at 2 to
						// 4 and the last argument at 5.
						writeCellCall27.Target((System.Runtime.CompilerServices.CallSite)writeCellCall27, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(7L), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
						locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
					}
				}
				finally
				{
					((System.IDisposable)enumerator).Dispose();
				}
			}
			else
			{
				// When pconly is not "Y", box3 is drawn with the same per-row steps and the same
				// dispose in finally.
				enumerator = Pchp.Core.Operators.GetForeachEnumerator(((Pchp.Core.PhpHashtable)locals)["box3"], false, @static);
				try
				{
					while (enumerator.MoveNext())
					{
						var arr = locals;
						Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
						temp = enumerator.CurrentValue;
						arr.SetItemValue(key, temp.GetValue());
						moveToCall28.Target((System.Runtime.CompilerServices.CallSite)moveToCall28, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
						fontCall29.Target((System.Runtime.CompilerServices.CallSite)fontCall29, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
						writeCellCall30.Target((System.Runtime.CompilerServices.CallSite)writeCellCall30, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(7L), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
						locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
					}
				}
				finally
				{
					((System.IDisposable)enumerator).Dispose();
				}
			}
			// Sets the layout for the box4 rows: cells "205" by "3" at x 7, starting at y 14 with
			// a step of 3. For example, three elements are drawn at y2+14, y2+17 and y2+20.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"205");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"3");
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)7L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)14L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)3L);
			// box4 has no pconly variant. Every element of box4 is drawn whatever the value of
			// pconly.
			enumerator = Pchp.Core.Operators.GetForeachEnumerator(((Pchp.Core.PhpHashtable)locals)["box4"], false, @static);
			try
			{
				while (enumerator.MoveNext())
				{
					var arr = locals;
					Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
					temp = enumerator.CurrentValue;
					arr.SetItemValue(key, temp.GetValue());
					moveToCall31.Target((System.Runtime.CompilerServices.CallSite)moveToCall31, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
					fontCall32.Target((System.Runtime.CompilerServices.CallSite)fontCall32, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
					writeCellCall33.Target((System.Runtime.CompilerServices.CallSite)writeCellCall33, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(7L), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			finally
			{
				((System.IDisposable)enumerator).Dispose();
			}
			// Sets the layout for the three box5 rows: cells "84" by "4" at x 63, starting at y 14
			// with a step of 4. The rows land at y2+14, y2+18 and y2+22.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"84");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"4");
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)63L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)14L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)4L);
			var arr2 = locals;
			Pchp.Core.IntStringKey key2 = new Pchp.Core.IntStringKey("boxrow");
			// Elements 0, 1 and 2 of box5 are read by fixed index. Each is deep-copied into boxrow
			// in turn, and box5 has no pconly variant.
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["box5"], (Pchp.Core.PhpValue)0L, false);
			temp = temp.GetValue();
			arr2.SetItemValue(key2, temp.DeepCopy());
			moveToCall34.Target((System.Runtime.CompilerServices.CallSite)moveToCall34, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			fontCall35.Target((System.Runtime.CompilerServices.CallSite)fontCall35, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			// The three box5 cells take their text from the locals BOX5A, BOX5B and BOX5C. The box
			// row supplies only the font and the element 5 argument.
			writeCellCall36.Target((System.Runtime.CompilerServices.CallSite)writeCellCall36, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "BOX5A"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
			var arr3 = locals;
			Pchp.Core.IntStringKey key3 = new Pchp.Core.IntStringKey("boxrow");
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["box5"], (Pchp.Core.PhpValue)1L, false);
			temp = temp.GetValue();
			arr3.SetItemValue(key3, temp.DeepCopy());
			moveToCall37.Target((System.Runtime.CompilerServices.CallSite)moveToCall37, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			fontCall38.Target((System.Runtime.CompilerServices.CallSite)fontCall38, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall39.Target((System.Runtime.CompilerServices.CallSite)writeCellCall39, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "BOX5B"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
			var arr4 = locals;
			Pchp.Core.IntStringKey key4 = new Pchp.Core.IntStringKey("boxrow");
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["box5"], (Pchp.Core.PhpValue)2L, false);
			temp = temp.GetValue();
			arr4.SetItemValue(key4, temp.DeepCopy());
			moveToCall40.Target((System.Runtime.CompilerServices.CallSite)moveToCall40, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			fontCall41.Target((System.Runtime.CompilerServices.CallSite)fontCall41, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall42.Target((System.Runtime.CompilerServices.CallSite)writeCellCall42, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "BOX5C"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
			// Sets the layout for the bx6 rows: cells "20" by "3" at x 190, starting at y 56 with
			// a step of 3.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"20");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"3");
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)190L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)56L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)3L);
			// bx6 is first set to a new empty array. It is then replaced with a deep copy of box6,
			// and with a copy of pcbox6 instead when pconly is "Y".
			locals.SetItemValue(new Pchp.Core.IntStringKey("bx6"), (Pchp.Core.PhpValue)Pchp.Core.PhpArray.NewEmpty());
			var arr5 = locals;
			Pchp.Core.IntStringKey key5 = new Pchp.Core.IntStringKey("bx6");
			temp = ((Pchp.Core.PhpHashtable)locals)["box6"];
			temp = temp.GetValue();
			arr5.SetItemValue(key5, temp.DeepCopy());
			if (((Pchp.Core.PhpHashtable)locals)["pconly"] == "Y")
			{
				var arr = locals;
				Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("bx6");
				temp = ((Pchp.Core.PhpHashtable)locals)["pcbox6"];
				temp = temp.GetValue();
				arr.SetItemValue(key, temp.DeepCopy());
			}
			// Loops over bx6, whichever array it ended up holding, using the same per-row steps as
			// the box3 and box4 loops.
			enumerator = Pchp.Core.Operators.GetForeachEnumerator(((Pchp.Core.PhpHashtable)locals)["bx6"], false, @static);
			try
			{
				while (enumerator.MoveNext())
				{
					var arr = locals;
					Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
					temp = enumerator.CurrentValue;
					arr.SetItemValue(key, temp.GetValue());
					moveToCall43.Target((System.Runtime.CompilerServices.CallSite)moveToCall43, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
					fontCall44.Target((System.Runtime.CompilerServices.CallSite)fontCall44, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
					writeCellCall45.Target((System.Runtime.CompilerServices.CallSite)writeCellCall45, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(7L), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			finally
			{
				((System.IDisposable)enumerator).Dispose();
			}
			// Sets the layout for the box7 rows: cells "80" by "3" at x 135, starting at y 63 with
			// a step of 3. All box7 elements are drawn, and there is no pconly variant.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"80");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"3");
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)135L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)63L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)3L);
			enumerator = Pchp.Core.Operators.GetForeachEnumerator(((Pchp.Core.PhpHashtable)locals)["box7"], false, @static);
			try
			{
				while (enumerator.MoveNext())
				{
					var arr = locals;
					Pchp.Core.IntStringKey key = new Pchp.Core.IntStringKey("boxrow");
					temp = enumerator.CurrentValue;
					arr.SetItemValue(key, temp.GetValue());
					moveToCall46.Target((System.Runtime.CompilerServices.CallSite)moveToCall46, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
					fontCall47.Target((System.Runtime.CompilerServices.CallSite)fontCall47, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
					writeCellCall48.Target((System.Runtime.CompilerServices.CallSite)writeCellCall48, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(7L), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			finally
			{
				((System.IDisposable)enumerator).Dispose();
			}
			// The column headings use the font ArialNarrowBold at size 8. Each heading is placed
			// with an absolute x and the fixed row y2+28, then written with 1 and "L" as the last
			// two arguments.
			fontCall49.Target((System.Runtime.CompilerServices.CallSite)fontCall49, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "ArialNarrowBold", "", 8L);
			moveToCall50.Target((System.Runtime.CompilerServices.CallSite)moveToCall50, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L));
			writeCellCall51.Target((System.Runtime.CompilerServices.CallSite)writeCellCall51, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 4L, "Type of Tax", 0L, 1L, "L");
			moveToCall52.Target((System.Runtime.CompilerServices.CallSite)moveToCall52, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 43L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L));
			writeCellCall53.Target((System.Runtime.CompilerServices.CallSite)writeCellCall53, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 22L, 4L, "Millage or Rate", 0L, 1L, "L");
			moveToCall54.Target((System.Runtime.CompilerServices.CallSite)moveToCall54, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 73L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L));
			writeCellCall55.Target((System.Runtime.CompilerServices.CallSite)writeCellCall55, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 4L, "Amount of Tax", 0L, 1L, "L");
			moveToCall56.Target((System.Runtime.CompilerServices.CallSite)moveToCall56, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 96L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L));
			writeCellCall57.Target((System.Runtime.CompilerServices.CallSite)writeCellCall57, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 4L, "Discount Amount", 0L, 1L, "L");
			moveToCall58.Target((System.Runtime.CompilerServices.CallSite)moveToCall58, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 127L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L));
			writeCellCall59.Target((System.Runtime.CompilerServices.CallSite)writeCellCall59, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 4L, "Penalty Amount", 0L, 1L, "L");
			// The last two headings switch to size 7 and are placed at x 160 and x 185 on the same
			// y2+28 line.
			fontCall60.Target((System.Runtime.CompilerServices.CallSite)fontCall60, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "ArialNarrowBold", "", 7L);
			moveToCall61.Target((System.Runtime.CompilerServices.CallSite)moveToCall61, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 160L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L));
			writeCellCall62.Target((System.Runtime.CompilerServices.CallSite)writeCellCall62, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 4L, "If Payment Received", 0L, 1L, "L");
			moveToCall63.Target((System.Runtime.CompilerServices.CallSite)moveToCall63, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 185L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L));
			writeCellCall64.Target((System.Runtime.CompilerServices.CallSite)writeCellCall64, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 4L, "Total Amount All Taxes", 0L, 1L, "L");
			// Size 7.5 is passed as a double, while the other font sizes are integers. These
			// labels form a stack at x 138 with "R" as the last argument, at y offsets 33, 36, 41,
			// 44, 49 and 52.
			fontCall65.Target((System.Runtime.CompilerServices.CallSite)fontCall65, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "ArialNarrow", "", 7.5);
			moveToCall66.Target((System.Runtime.CompilerServices.CallSite)moveToCall66, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 138L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 33L));
			writeCellCall67.Target((System.Runtime.CompilerServices.CallSite)writeCellCall67, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, "Discount", 0L, 1L, "R");
			moveToCall68.Target((System.Runtime.CompilerServices.CallSite)moveToCall68, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 138L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 36L));
			// Prints discountpct from the row multiplied by 100, followed by "%". For example, 0.5
			// gives 50 and is printed as "50%".
			writeCellCall69.Target((System.Runtime.CompilerServices.CallSite)writeCellCall69, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, Pchp.Core.PhpNumber.Multiply(Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"discountpct", false), 100L).ToString() + "%", 0L, 1L, "R");
			moveToCall70.Target((System.Runtime.CompilerServices.CallSite)moveToCall70, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 138L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 41L));
			writeCellCall71.Target((System.Runtime.CompilerServices.CallSite)writeCellCall71, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, "Face", 0L, 1L, "R");
			moveToCall72.Target((System.Runtime.CompilerServices.CallSite)moveToCall72, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 138L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 44L));
			writeCellCall73.Target((System.Runtime.CompilerServices.CallSite)writeCellCall73, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, "Amount", 0L, 1L, "R");
			moveToCall74.Target((System.Runtime.CompilerServices.CallSite)moveToCall74, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 138L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 49L));
			writeCellCall75.Target((System.Runtime.CompilerServices.CallSite)writeCellCall75, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, "Penalty", 0L, 1L, "R");
			moveToCall76.Target((System.Runtime.CompilerServices.CallSite)moveToCall76, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 138L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 52L));
			// Prints penaltypct in the same way: a row value of 0.25 gives 25, printed as "25%".
			writeCellCall77.Target((System.Runtime.CompilerServices.CallSite)writeCellCall77, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, Pchp.Core.PhpNumber.Multiply(Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"penaltypct", false), 100L).ToString() + "%", 0L, 1L, "R");
			// Sets the layout for the date column: cells "20" by "3" at x 160. The values y = 33
			// and sp = 3 are stored, but each date below is placed with its own fixed offset.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (Pchp.Core.PhpValue)"20");
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (Pchp.Core.PhpValue)"3");
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)160L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)33L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)3L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("skip2"), (Pchp.Core.PhpValue)0L);
			var arr6 = locals;
			Pchp.Core.IntStringKey key6 = new Pchp.Core.IntStringKey("boxrow");
			// The six date blocks each deep-copy dates[n], for n from 0 to 5, into boxrow for the
			// font and the element 5 argument. The text comes from the locals DT1 to DT6.
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["dates"], (Pchp.Core.PhpValue)0L, false);
			temp = temp.GetValue();
			arr6.SetItemValue(key6, temp.DeepCopy());
			// The date y offsets are fixed at 33, 36, 41, 44, 49 and 52, matching the label stack
			// at x 138. They do not advance y by sp.
			moveToCall78.Target((System.Runtime.CompilerServices.CallSite)moveToCall78, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 33L));
			fontCall79.Target((System.Runtime.CompilerServices.CallSite)fontCall79, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall80.Target((System.Runtime.CompilerServices.CallSite)writeCellCall80, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "DT1"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			var arr7 = locals;
			Pchp.Core.IntStringKey key7 = new Pchp.Core.IntStringKey("boxrow");
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["dates"], (Pchp.Core.PhpValue)1L, false);
			temp = temp.GetValue();
			arr7.SetItemValue(key7, temp.DeepCopy());
			moveToCall81.Target((System.Runtime.CompilerServices.CallSite)moveToCall81, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 36L));
			fontCall82.Target((System.Runtime.CompilerServices.CallSite)fontCall82, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall83.Target((System.Runtime.CompilerServices.CallSite)writeCellCall83, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "DT2"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			var arr8 = locals;
			Pchp.Core.IntStringKey key8 = new Pchp.Core.IntStringKey("boxrow");
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["dates"], (Pchp.Core.PhpValue)2L, false);
			temp = temp.GetValue();
			arr8.SetItemValue(key8, temp.DeepCopy());
			moveToCall84.Target((System.Runtime.CompilerServices.CallSite)moveToCall84, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 41L));
			fontCall85.Target((System.Runtime.CompilerServices.CallSite)fontCall85, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall86.Target((System.Runtime.CompilerServices.CallSite)writeCellCall86, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "DT3"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			var arr9 = locals;
			Pchp.Core.IntStringKey key9 = new Pchp.Core.IntStringKey("boxrow");
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["dates"], (Pchp.Core.PhpValue)3L, false);
			temp = temp.GetValue();
			arr9.SetItemValue(key9, temp.DeepCopy());
			moveToCall87.Target((System.Runtime.CompilerServices.CallSite)moveToCall87, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 44L));
			fontCall88.Target((System.Runtime.CompilerServices.CallSite)fontCall88, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall89.Target((System.Runtime.CompilerServices.CallSite)writeCellCall89, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "DT4"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			var arr10 = locals;
			Pchp.Core.IntStringKey key10 = new Pchp.Core.IntStringKey("boxrow");
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["dates"], (Pchp.Core.PhpValue)4L, false);
			temp = temp.GetValue();
			arr10.SetItemValue(key10, temp.DeepCopy());
			moveToCall90.Target((System.Runtime.CompilerServices.CallSite)moveToCall90, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 49L));
			fontCall91.Target((System.Runtime.CompilerServices.CallSite)fontCall91, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall92.Target((System.Runtime.CompilerServices.CallSite)writeCellCall92, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "DT5"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			var arr11 = locals;
			Pchp.Core.IntStringKey key11 = new Pchp.Core.IntStringKey("boxrow");
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["dates"], (Pchp.Core.PhpValue)5L, false);
			temp = temp.GetValue();
			arr11.SetItemValue(key11, temp.DeepCopy());
			moveToCall93.Target((System.Runtime.CompilerServices.CallSite)moveToCall93, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 52L));
			fontCall94.Target((System.Runtime.CompilerServices.CallSite)fontCall94, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(2L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(3L), new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(4L));
			writeCellCall95.Target((System.Runtime.CompilerServices.CallSite)writeCellCall95, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "cellsize"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "DT6"), 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), ArrayKey(5L));
			// The amounts use CourierBold at size 8 in 20-by-3 cells at x 190, with "R" as the
			// last argument. Their y offsets are 34, 42 and 50.
			fontCall96.Target((System.Runtime.CompilerServices.CallSite)fontCall96, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 8L);
			moveToCall97.Target((System.Runtime.CompilerServices.CallSite)moveToCall97, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 34L));
			// The row's Discount, Face and Penalty values are each converted to a double and
			// formatted with number_format using two decimals, a "." decimal point and ","
			// thousands separator. For example, 1234.5 becomes "1,234.50".
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"Discount", false);
			writeCellCall98.Target((System.Runtime.CompilerServices.CallSite)writeCellCall98, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, Pchp.Library.Strings.number_format(temp.ToDouble(), 2, ".", ","), 0L, 1L, "R");
			moveToCall99.Target((System.Runtime.CompilerServices.CallSite)moveToCall99, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 42L));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"Face", false);
			writeCellCall100.Target((System.Runtime.CompilerServices.CallSite)writeCellCall100, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, Pchp.Library.Strings.number_format(temp.ToDouble(), 2, ".", ","), 0L, 1L, "R");
			moveToCall101.Target((System.Runtime.CompilerServices.CallSite)moveToCall101, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 50L));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"Penalty", false);
			writeCellCall102.Target((System.Runtime.CompilerServices.CallSite)writeCellCall102, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, Pchp.Library.Strings.number_format(temp.ToDouble(), 2, ".", ","), 0L, 1L, "R");
			// Switches to CourierBold size 9 for the ParcelHead label at x 148 and the
			// ParcelPrintView value at x 190, both on the line y2+14.
			fontCall103.Target((System.Runtime.CompilerServices.CallSite)fontCall103, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 9L);
			moveToCall104.Target((System.Runtime.CompilerServices.CallSite)moveToCall104, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 148L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 14L));
			writeCellCall105.Target((System.Runtime.CompilerServices.CallSite)writeCellCall105, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 3L, new Pchp.Core.IndirectLocal(locals, "ParcelHead"), 0L, 1L, "L");
			moveToCall106.Target((System.Runtime.CompilerServices.CallSite)moveToCall106, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 14L));
			// This value cell passes 0 as the fifth argument, unlike the label before it, which
			// passes 1.
			writeCellCall107.Target((System.Runtime.CompilerServices.CallSite)writeCellCall107, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, new Pchp.Core.IndirectLocal(locals, "ParcelPrintView"), 0L, 0L, "R");
			// The three HASSM blocks follow the same pattern. Each trims the local's string form
			// and draws only when the result compares greater than "!". A missing or blank value
			// trims to an empty string, which sorts below "!", so the block is skipped.
			temp = ((Pchp.Core.PhpHashtable)locals)["HASSM1"];
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				// When shown, the label is drawn in size 8 at x 148, and the matching ASSM value
				// is drawn in size 9 at x 190. The lines are at y2+17, y2+20 and y2+23.
				fontCall108.Target((System.Runtime.CompilerServices.CallSite)fontCall108, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 8L);
				moveToCall109.Target((System.Runtime.CompilerServices.CallSite)moveToCall109, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 148L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 17L));
				writeCellCall110.Target((System.Runtime.CompilerServices.CallSite)writeCellCall110, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 3L, new Pchp.Core.IndirectLocal(locals, "HASSM1"), 0L, 1L, "L");
				fontCall111.Target((System.Runtime.CompilerServices.CallSite)fontCall111, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 9L);
				moveToCall112.Target((System.Runtime.CompilerServices.CallSite)moveToCall112, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 17L));
				writeCellCall113.Target((System.Runtime.CompilerServices.CallSite)writeCellCall113, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, new Pchp.Core.IndirectLocal(locals, "ASSM1"), 0L, 0L, "R");
			}
			// HASSM2 is tested the same way as HASSM1. Its label and ASSM2 value go on the line
			// y2+20.
			temp = ((Pchp.Core.PhpHashtable)locals)["HASSM2"];
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				fontCall114.Target((System.Runtime.CompilerServices.CallSite)fontCall114, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 8L);
				moveToCall115.Target((System.Runtime.CompilerServices.CallSite)moveToCall115, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 148L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 20L));
				writeCellCall116.Target((System.Runtime.CompilerServices.CallSite)writeCellCall116, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 3L, new Pchp.Core.IndirectLocal(locals, "HASSM2"), 0L, 1L, "L");
				fontCall117.Target((System.Runtime.CompilerServices.CallSite)fontCall117, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 9L);
				moveToCall118.Target((System.Runtime.CompilerServices.CallSite)moveToCall118, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 20L));
				writeCellCall119.Target((System.Runtime.CompilerServices.CallSite)writeCellCall119, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, new Pchp.Core.IndirectLocal(locals, "ASSM2"), 0L, 0L, "R");
			}
			// HASSM3 is tested the same way. Its label and ASSM3 value go on the line y2+23.
			temp = ((Pchp.Core.PhpHashtable)locals)["HASSM3"];
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				fontCall120.Target((System.Runtime.CompilerServices.CallSite)fontCall120, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 8L);
				moveToCall121.Target((System.Runtime.CompilerServices.CallSite)moveToCall121, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 148L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 23L));
				writeCellCall122.Target((System.Runtime.CompilerServices.CallSite)writeCellCall122, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 3L, new Pchp.Core.IndirectLocal(locals, "HASSM3"), 0L, 1L, "L");
				fontCall123.Target((System.Runtime.CompilerServices.CallSite)fontCall123, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 9L);
				moveToCall124.Target((System.Runtime.CompilerServices.CallSite)moveToCall124, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 23L));
				writeCellCall125.Target((System.Runtime.CompilerServices.CallSite)writeCellCall125, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, new Pchp.Core.IndirectLocal(locals, "ASSM3"), 0L, 0L, "R");
			}
			// Sets font size 8 for the tax lines. Each line starts from y = 32 and moves down by
			// sp = 3, but only when that line is printed.
			fontCall126.Target((System.Runtime.CompilerServices.CallSite)fontCall126, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 8L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (Pchp.Core.PhpValue)3L);
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)32L);
			// Before each tax line the position is reset to x 5 and y2+y. When a line is skipped,
			// y stays the same, so the next printed line takes its place.
			moveToCall127.Target((System.Runtime.CompilerServices.CallSite)moveToCall127, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			// A tax line n, for n from 1 to 8, needs row["Hn"] to trim to something above "!" as
			// well as a loose test. That test passes when row["An"] is not equal to 0 or when
			// row["PZn"] is "Y".
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H1", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				// For example, A1 = "12.50" prints the line. A1 = "0" with PZ1 = "N" skips it and
				// leaves y at 32.
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A1", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ1", false) == "Y")
				{
					// The heading text comes from row["H1"]. The four number cells that follow
					// come from the locals M1, A1, D1 and P1, not from the row. Their widths are
					// 16, 30, 25 and 30.
					writeCellCall128.Target((System.Runtime.CompilerServices.CallSite)writeCellCall128, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H1"), 0L, 0L, "L");
					writeCellCall129.Target((System.Runtime.CompilerServices.CallSite)writeCellCall129, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M1"), 0L, 0L, "R");
					writeCellCall130.Target((System.Runtime.CompilerServices.CallSite)writeCellCall130, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A1"), 0L, 0L, "R");
					writeCellCall131.Target((System.Runtime.CompilerServices.CallSite)writeCellCall131, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D1"), 0L, 0L, "R");
					// The last cell of each tax line passes 1 as the fifth argument. The others
					// pass 0, so the five cells are laid out on the same line.
					writeCellCall132.Target((System.Runtime.CompilerServices.CallSite)writeCellCall132, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P1"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			moveToCall133.Target((System.Runtime.CompilerServices.CallSite)moveToCall133, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H2", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A2", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ2", false) == "Y")
				{
					writeCellCall134.Target((System.Runtime.CompilerServices.CallSite)writeCellCall134, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H2"), 0L, 0L, "L");
					writeCellCall135.Target((System.Runtime.CompilerServices.CallSite)writeCellCall135, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M2"), 0L, 0L, "R");
					writeCellCall136.Target((System.Runtime.CompilerServices.CallSite)writeCellCall136, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A2"), 0L, 0L, "R");
					writeCellCall137.Target((System.Runtime.CompilerServices.CallSite)writeCellCall137, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D2"), 0L, 0L, "R");
					writeCellCall138.Target((System.Runtime.CompilerServices.CallSite)writeCellCall138, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P2"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			moveToCall139.Target((System.Runtime.CompilerServices.CallSite)moveToCall139, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H3", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A3", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ3", false) == "Y")
				{
					writeCellCall140.Target((System.Runtime.CompilerServices.CallSite)writeCellCall140, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H3"), 0L, 0L, "L");
					writeCellCall141.Target((System.Runtime.CompilerServices.CallSite)writeCellCall141, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M3"), 0L, 0L, "R");
					writeCellCall142.Target((System.Runtime.CompilerServices.CallSite)writeCellCall142, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A3"), 0L, 0L, "R");
					writeCellCall143.Target((System.Runtime.CompilerServices.CallSite)writeCellCall143, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D3"), 0L, 0L, "R");
					writeCellCall144.Target((System.Runtime.CompilerServices.CallSite)writeCellCall144, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P3"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			moveToCall145.Target((System.Runtime.CompilerServices.CallSite)moveToCall145, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H4", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A4", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ4", false) == "Y")
				{
					writeCellCall146.Target((System.Runtime.CompilerServices.CallSite)writeCellCall146, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H4"), 0L, 0L, "L");
					writeCellCall147.Target((System.Runtime.CompilerServices.CallSite)writeCellCall147, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M4"), 0L, 0L, "R");
					writeCellCall148.Target((System.Runtime.CompilerServices.CallSite)writeCellCall148, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A4"), 0L, 0L, "R");
					writeCellCall149.Target((System.Runtime.CompilerServices.CallSite)writeCellCall149, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D4"), 0L, 0L, "R");
					writeCellCall150.Target((System.Runtime.CompilerServices.CallSite)writeCellCall150, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P4"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			moveToCall151.Target((System.Runtime.CompilerServices.CallSite)moveToCall151, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H5", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A5", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ5", false) == "Y")
				{
					writeCellCall152.Target((System.Runtime.CompilerServices.CallSite)writeCellCall152, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H5"), 0L, 0L, "L");
					writeCellCall153.Target((System.Runtime.CompilerServices.CallSite)writeCellCall153, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M5"), 0L, 0L, "R");
					writeCellCall154.Target((System.Runtime.CompilerServices.CallSite)writeCellCall154, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A5"), 0L, 0L, "R");
					writeCellCall155.Target((System.Runtime.CompilerServices.CallSite)writeCellCall155, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D5"), 0L, 0L, "R");
					writeCellCall156.Target((System.Runtime.CompilerServices.CallSite)writeCellCall156, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P5"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			moveToCall157.Target((System.Runtime.CompilerServices.CallSite)moveToCall157, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H6", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A6", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ6", false) == "Y")
				{
					writeCellCall158.Target((System.Runtime.CompilerServices.CallSite)writeCellCall158, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H6"), 0L, 0L, "L");
					writeCellCall159.Target((System.Runtime.CompilerServices.CallSite)writeCellCall159, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M6"), 0L, 0L, "R");
					writeCellCall160.Target((System.Runtime.CompilerServices.CallSite)writeCellCall160, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A6"), 0L, 0L, "R");
					writeCellCall161.Target((System.Runtime.CompilerServices.CallSite)writeCellCall161, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D6"), 0L, 0L, "R");
					writeCellCall162.Target((System.Runtime.CompilerServices.CallSite)writeCellCall162, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P6"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			moveToCall163.Target((System.Runtime.CompilerServices.CallSite)moveToCall163, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H7", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A7", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ7", false) == "Y")
				{
					writeCellCall164.Target((System.Runtime.CompilerServices.CallSite)writeCellCall164, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H7"), 0L, 0L, "L");
					writeCellCall165.Target((System.Runtime.CompilerServices.CallSite)writeCellCall165, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M7"), 0L, 0L, "R");
					writeCellCall166.Target((System.Runtime.CompilerServices.CallSite)writeCellCall166, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A7"), 0L, 0L, "R");
					writeCellCall167.Target((System.Runtime.CompilerServices.CallSite)writeCellCall167, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D7"), 0L, 0L, "R");
					writeCellCall168.Target((System.Runtime.CompilerServices.CallSite)writeCellCall168, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P7"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			moveToCall169.Target((System.Runtime.CompilerServices.CallSite)moveToCall169, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			temp = Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"H8", false);
			if (Pchp.Core.Comparison.Compare(Pchp.Library.Strings.trim(temp.AsString(ctx)), "!") > 0)
			{
				if (Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"A8", false) != (Pchp.Core.PhpValue)0L || Pchp.Core.Operators.GetItemValue(((Pchp.Core.PhpHashtable)locals)["row"], (Pchp.Core.PhpValue)"PZ8", false) == "Y")
				{
					writeCellCall170.Target((System.Runtime.CompilerServices.CallSite)writeCellCall170, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 41L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("H8"), 0L, 0L, "L");
					writeCellCall171.Target((System.Runtime.CompilerServices.CallSite)writeCellCall171, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 16L, 3L, new Pchp.Core.IndirectLocal(locals, "M8"), 0L, 0L, "R");
					writeCellCall172.Target((System.Runtime.CompilerServices.CallSite)writeCellCall172, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "A8"), 0L, 0L, "R");
					writeCellCall173.Target((System.Runtime.CompilerServices.CallSite)writeCellCall173, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, 3L, new Pchp.Core.IndirectLocal(locals, "D8"), 0L, 0L, "R");
					writeCellCall174.Target((System.Runtime.CompilerServices.CallSite)writeCellCall174, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 30L, 3L, new Pchp.Core.IndirectLocal(locals, "P8"), 0L, 1L, "R");
					locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y"], ((Pchp.Core.PhpHashtable)locals)["sp"]));
				}
			}
			// Writes the batch local in ArialNarrow size 8 at x 190 and y2+82.
			fontCall175.Target((System.Runtime.CompilerServices.CallSite)fontCall175, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "ArialNarrow", "", 8L);
			moveToCall176.Target((System.Runtime.CompilerServices.CallSite)moveToCall176, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 190L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 82L));
			writeCellCall177.Target((System.Runtime.CompilerServices.CallSite)writeCellCall177, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 20L, 3L, new Pchp.Core.IndirectLocal(locals, "batch"), 0L, 1L, "R");
			fontCall178.Target((System.Runtime.CompilerServices.CallSite)fontCall178, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "Arial", "", 8L);
			// The name and the four address lines from row use Arial size 8 in 60-by-2 cells at x
			// 25. They step down by 3, from y2+66 to y2+78.
			moveToCall179.Target((System.Runtime.CompilerServices.CallSite)moveToCall179, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 66L));
			writeCellCall180.Target((System.Runtime.CompilerServices.CallSite)writeCellCall180, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("NAME"), 0L, 1L, "L");
			moveToCall181.Target((System.Runtime.CompilerServices.CallSite)moveToCall181, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 69L));
			writeCellCall182.Target((System.Runtime.CompilerServices.CallSite)writeCellCall182, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("ADD1"), 0L, 1L, "L");
			moveToCall183.Target((System.Runtime.CompilerServices.CallSite)moveToCall183, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 72L));
			writeCellCall184.Target((System.Runtime.CompilerServices.CallSite)writeCellCall184, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("ADD2"), 0L, 1L, "L");
			moveToCall185.Target((System.Runtime.CompilerServices.CallSite)moveToCall185, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 75L));
			writeCellCall186.Target((System.Runtime.CompilerServices.CallSite)writeCellCall186, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("ADD3"), 0L, 1L, "L");
			moveToCall187.Target((System.Runtime.CompilerServices.CallSite)moveToCall187, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 25L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 78L));
			writeCellCall188.Target((System.Runtime.CompilerServices.CallSite)writeCellCall188, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 2L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("ADD4"), 0L, 1L, "L");
			fontCall189.Target((System.Runtime.CompilerServices.CallSite)fontCall189, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "ArialNarrow", "", 8L);
			// Writes traysort in ArialNarrow size 8 at x 105 and y2+75, which is the same line as
			// ADD3.
			moveToCall190.Target((System.Runtime.CompilerServices.CallSite)moveToCall190, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 105L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 75L));
			writeCellCall191.Target((System.Runtime.CompilerServices.CallSite)writeCellCall191, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 60L, 2L, new Pchp.Core.IndirectLocal(locals, "traysort"), 0L, 1L, "L");
			fontCall192.Target((System.Runtime.CompilerServices.CallSite)fontCall192, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "CourierBold", "", 11L);
			// The three LOT lines from row use CourierBold size 11 at x 125, at y offsets 81, 84
			// and 87.
			moveToCall193.Target((System.Runtime.CompilerServices.CallSite)moveToCall193, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 125L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 81L));
			writeCellCall194.Target((System.Runtime.CompilerServices.CallSite)writeCellCall194, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("LOT1"), 0L, 1L, "L");
			moveToCall195.Target((System.Runtime.CompilerServices.CallSite)moveToCall195, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 125L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 84L));
			writeCellCall196.Target((System.Runtime.CompilerServices.CallSite)writeCellCall196, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("LOT2"), 0L, 1L, "L");
			moveToCall197.Target((System.Runtime.CompilerServices.CallSite)moveToCall197, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 125L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 87L));
			writeCellCall198.Target((System.Runtime.CompilerServices.CallSite)writeCellCall198, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 35L, 3L, new Pchp.Core.IndirectLocal(locals, "row"), ArrayKey("LOT3"), 0L, 1L, "L");
			fontCall199.Target((System.Runtime.CompilerServices.CallSite)fontCall199, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "ArialNarrow", "", 10L);
			moveToCall200.Target((System.Runtime.CompilerServices.CallSite)moveToCall200, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 5L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 89L));
			// The Blob joins LOOKUPID, a space and INTERIM into one string. Each locals value is
			// converted to a string through ctx as it is added.
			var lookupLine = new Pchp.Core.PhpString.Blob(3);
			lookupLine.Add(((Pchp.Core.PhpHashtable)locals)["LOOKUPID"], ctx);
			lookupLine.Add(" ");
			lookupLine.Add(((Pchp.Core.PhpHashtable)locals)["INTERIM"], ctx);
			writeCellCall201.Target((System.Runtime.CompilerServices.CallSite)writeCellCall201, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 32L, 3L, new Pchp.Core.PhpString(lookupLine), 0L, 0L, "L");
			// LOOKUPID is written between two asterisks in the font named "3of9barcode" at size
			// 28, at x 6 and y2+84. The plain-text lookup line is written separately at y2+89.
			fontCall202.Target((System.Runtime.CompilerServices.CallSite)fontCall202, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "3of9barcode", "", 28L);
			moveToCall203.Target((System.Runtime.CompilerServices.CallSite)moveToCall203, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 6L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 84L));
			var barcodeText = new Pchp.Core.PhpString.Blob(3);
			barcodeText.Add("*");
			barcodeText.Add(((Pchp.Core.PhpHashtable)locals)["LOOKUPID"], ctx);
			barcodeText.Add("*");
			writeCellCall204.Target((System.Runtime.CompilerServices.CallSite)writeCellCall204, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 35L, 3L, new Pchp.Core.PhpString(barcodeText), 0L, 0L, "L");
			fontCall205.Target((System.Runtime.CompilerServices.CallSite)fontCall205, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), "ArialNarrow", "", 8L);
			// The "Date:" and "Received By:" captions are drawn at y2+89. The two lines drawn at
			// y2+88 sit just above them.
			moveToCall206.Target((System.Runtime.CompilerServices.CallSite)moveToCall206, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 84L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 89L));
			writeCellCall207.Target((System.Runtime.CompilerServices.CallSite)writeCellCall207, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 35L, 3L, "Date:", 0L, 0L, "L");
			moveToCall208.Target((System.Runtime.CompilerServices.CallSite)moveToCall208, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 46L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 89L));
			writeCellCall209.Target((System.Runtime.CompilerServices.CallSite)writeCellCall209, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 35L, 3L, "Received By:", 0L, 0L, "L");
			// y is set to 88 before each of the two lines, which run from x 46 to 80 and from x 84
			// to 120. Each line has the same y at both ends.
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)88L);
			drawLineCall210.Target((System.Runtime.CompilerServices.CallSite)drawLineCall210, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 46L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 80L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)88L);
			drawLineCall211.Target((System.Runtime.CompilerServices.CallSite)drawLineCall211, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 84L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 120L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			// Ruling lines follow. Horizontal lines use y2+y, with y set just before each call,
			// and vertical lines use x, with x set just before each call.
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)13L);
			// The horizontal line at y2+13 runs from x 40 to 212, not from x 4. Together with the
			// verticals at x 40 and x 178, from y2+4 to y2+13, it closes off the box1 area.
			drawLineCall212.Target((System.Runtime.CompilerServices.CallSite)drawLineCall212, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 40L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 212L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)40L);
			drawLineCall213.Target((System.Runtime.CompilerServices.CallSite)drawLineCall213, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 4L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 13L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)178L);
			drawLineCall214.Target((System.Runtime.CompilerServices.CallSite)drawLineCall214, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 4L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 13L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)62L);
			// Verticals at x 62 and x 147 run from y2+13 to y2+26, beside the box5 rows.
			drawLineCall215.Target((System.Runtime.CompilerServices.CallSite)drawLineCall215, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 13L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 26L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)147L);
			drawLineCall216.Target((System.Runtime.CompilerServices.CallSite)drawLineCall216, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 13L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 26L));
			// Full-width lines from x 4 to 212 are drawn at y2+28 and y2+32, framing the heading
			// row.
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)28L);
			drawLineCall217.Target((System.Runtime.CompilerServices.CallSite)drawLineCall217, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 212L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)32L);
			drawLineCall218.Target((System.Runtime.CompilerServices.CallSite)drawLineCall218, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 212L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)40L);
			// The lines at y2+40 and y2+48 run only from x 147 to 212, splitting the date and
			// amount column.
			drawLineCall219.Target((System.Runtime.CompilerServices.CallSite)drawLineCall219, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 147L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 212L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)48L);
			drawLineCall220.Target((System.Runtime.CompilerServices.CallSite)drawLineCall220, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 147L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 212L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (Pchp.Core.PhpValue)56L);
			// The full-width line at y2+56 closes the tax-line table. Verticals at x 62, 92, 118,
			// 147, 158 and 185 then run from y2+28 to y2+56.
			drawLineCall221.Target((System.Runtime.CompilerServices.CallSite)drawLineCall221, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), 4L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]), 212L, Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], ((Pchp.Core.PhpHashtable)locals)["y"]));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)62L);
			drawLineCall222.Target((System.Runtime.CompilerServices.CallSite)drawLineCall222, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 56L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)92L);
			drawLineCall223.Target((System.Runtime.CompilerServices.CallSite)drawLineCall223, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 56L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)118L);
			drawLineCall224.Target((System.Runtime.CompilerServices.CallSite)drawLineCall224, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 56L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)147L);
			drawLineCall225.Target((System.Runtime.CompilerServices.CallSite)drawLineCall225, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 56L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)158L);
			drawLineCall226.Target((System.Runtime.CompilerServices.CallSite)drawLineCall226, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 56L));
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (Pchp.Core.PhpValue)185L);
			drawLineCall227.Target((System.Runtime.CompilerServices.CallSite)drawLineCall227, ((Pchp.Core.PhpHashtable)locals)["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(@static), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 28L), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add(((Pchp.Core.PhpHashtable)locals)["y2"], 56L));
			// Returns 1 when all drawing steps finish. An exception thrown by any call site ends
			// the method without reaching this line.
			return 1L;
		}
	}
	#endregion

}
