/*
 * Draws a block of text rows onto the object held in the "pdf" entry of the caller's locals, and
 * reads and writes all its working variables through that shared PhpArray. It first places the
 * cursor and a starting font. It then walks either the pcboxR or the boxR rows, depending on
 * whether pconly equals "Y". For each row it sets a position and a font, then draws one or more
 * cells whose widths come from GetStringWidth or from a running width budget that starts at
 * cellsize. Each pdf method is reached through a cached dynamic call site held in a static field,
 * and each call of the routine returns 1.
 */
using System;
using System.IO;
using Pchp.Core;

#pragma warning disable 109

namespace d
{
	#region taxbill_back_text

	/// <summary>
	/// The attribute registers this class with the Peachpie runtime as the script
	/// taxbill_back_text.php. The class is abstract and holds only static members, so it is never
	/// instantiated.
	/// </summary>
	[Pchp.Core.ScriptAttribute("taxbill_back_text.php", 637910120767012786L)]
	public abstract class taxbill_back_text_php
	{
		/// <summary>
		/// Runs the script body against the caller's locals. pdf, y2, pconly and the chosen row
		/// array are read from that array. y, x, sp, cellsize, cellheight, boxrow, textcell and
		/// thiscell are written into it, so they stay visible to the caller afterwards and replace
		/// any earlier values of those names. caller is passed to each call site and to the
		/// enumerator as the calling type context.
		/// </summary>
		public static long RenderBackText(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle caller)
		{
			// Records in the context that this script has been included, before any drawing
			// happens.
			ctx.OnInclude<taxbill_back_text_php>();
			// Places the pdf cursor at x 4 and y 4 + y2, where y2 is the vertical offset of the
			// whole block; with y2 = 100 the cursor starts at 104. PhpNumber.Add applies PHP
			// numeric rules, so a numeric string in y2 also adds correctly.
			setXYInitial.Target(setXYInitial, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), 4L, Pchp.Core.PhpNumber.Add(4L, (PhpValue)locals["y2"]));
			// Starting font is ArialNarrow, empty style, size 9. Each row overrides it with its
			// own SetFont call before anything is drawn.
			setFontInitial.Target(setFontInitial, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), "ArialNarrow", "", 9L);
			// y is the row offset below y2 and starts at 5, so the first row sits at y2 + 5 rather
			// than at the initial cursor position of y2 + 4.
			locals.SetItemValue(new Pchp.Core.IntStringKey("y"), (PhpValue)5L);
			// x is the left edge of every row, 4.5, half a unit right of the initial cursor x of
			// 4. Neither loop changes it.
			locals.SetItemValue(Pchp.Core.CommonPhpArrayKeys.x, (PhpValue)4.5);
			// sp is the vertical step added to y after each row; starting from 5, rows land at y2
			// + 5, y2 + 9, y2 + 13 and so on.
			locals.SetItemValue(new Pchp.Core.IntStringKey("sp"), (PhpValue)4L);
			// cellsize is stored as the string "205". PHP arithmetic turns it into a number when
			// widths are subtracted from textcell, so it acts as the full width budget of a row.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellsize"), (PhpValue)"205");
			// cellheight "3" is the height passed to every cell call, so each segment is 3 units
			// tall and the 4-unit step leaves 1 unit between rows.
			locals.SetItemValue(new Pchp.Core.IntStringKey("cellheight"), (PhpValue)"3");
			{
			// foreach:
			IPhpEnumerator enumerator0;
			// value0 only holds the current element briefly while it is copied into boxrow, and it
			// is reused as scratch when textcell is reset.
			PhpValue value0;

			// Only the value "Y" in pconly selects pcboxR; any other value falls through to the
			// boxR branch.
			if (locals["pconly"] == "Y")
			{
				// Iterates pcboxR by value (the false argument), so assigning to boxrow inside the
				// loop does not write back into pcboxR.
				enumerator0 = Operators.GetForeachEnumerator((PhpValue)locals["pcboxR"], false, caller);
				// The try/finally disposes the enumerator even when a pdf call throws partway
				// through the rows.
				try
				{
					while (enumerator0.MoveNext())
					{
						// Each element is dereferenced with GetValue and stored as boxrow, which
						// every later step reads by key. Keys 2, 3 and 4 go to SetFont in the
						// places used for family, style and size. Key 7 is the main text and key 5
						// the last cell argument of a single-cell row. Keys 6, 11 and 15 are
						// optional texts, with 8–10 and 12–14 as their font triples.
						locals.SetItemValue(new Pchp.Core.IntStringKey("boxrow"), (value0 = enumerator0.CurrentValue).GetValue());
						// Moves to the row start at x, y2 + y; with y2 = 100, the second row is
						// placed at 4.5, 109.
						setXYPcBox.Target(setXYPcBox, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add((PhpValue)locals["y2"], (PhpValue)locals["y"]));
						// Sets the row's base font from keys 2 and 3, with key 4 minus 0.25 as
						// size. A row asking for size 9 is drawn at 8.75, and the subtraction
						// makes the size a double, matching the call site's last parameter type.
						setFontPcBox.Target(setFontPcBox, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
						{
							Key = (PhpValue)2L
						}, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
						{
							Key = (PhpValue)3L
						}, Pchp.Core.PhpNumber.Sub(Operators.GetItemValue((PhpValue)locals["boxrow"], (PhpValue)4L, quiet: false), 0.25));
						// Resets textcell to cellsize on every row, so widths subtracted for one
						// row never carry into the next; the budget starts at 205 each time.
						locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (value0 = locals["cellsize"]).GetValue().DeepCopy());
						// When key 6 is present, its text is drawn first in a fixed 6-unit-wide
						// cell with 0, 0 and "L" as the trailing arguments.
						if (Operators.offsetExists((PhpValue)locals["boxrow"], (PhpValue)6L))
						{
							cellPcPrefix.Target(cellPcPrefix, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), 6L, new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)6L
							}, 0L, 0L, "L");
							// The prefix's fixed 6 units come off the remaining width, so 205
							// becomes 199.
							locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (PhpValue)Pchp.Core.PhpNumber.Sub(locals["textcell"], 6L));
						}
						// Key 11 decides between the multi-run layout, with two or three pieces of
						// text in different fonts, and the single cell in the else branch. The
						// first run, key 7, is measured while the row's base font is still active.
						if (Operators.offsetExists((PhpValue)locals["boxrow"], (PhpValue)11L))
						{
							// GetStringWidth measures key 7 in the current font, so the first cell
							// is exactly as wide as its text. This must follow the SetFont above
							// so the measurement matches what cell draws.
							locals.SetItemValue(new Pchp.Core.IntStringKey("thiscell"), getWidthPcFirst.Target(getWidthPcFirst, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)7L
							}));
							// Subtracts the first run's width from the budget; with a prefix and a
							// 30-unit first run, 199 becomes 169.
							locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (PhpValue)Pchp.Core.PhpNumber.Sub(locals["textcell"], locals["thiscell"]));
							// Draws key 7 in a cell of its measured width, so the next run begins
							// directly after it on the same line.
							cellPcFirst.Target(cellPcFirst, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "thiscell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)7L
							}, 0L, 0L, "L");
							// Switches to the second run's font, keys 8 and 9 with key 10 minus
							// 0.25 as size. It must come before the next GetStringWidth so that
							// key 11 is measured in the font it is drawn in.
							setFontPcSecond.Target(setFontPcSecond, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)8L
							}, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)9L
							}, Pchp.Core.PhpNumber.Sub(Operators.GetItemValue((PhpValue)locals["boxrow"], (PhpValue)10L, quiet: false), 0.25));
							// thiscell is overwritten with key 11's width. This width is used only
							// for the second cell and is not taken off textcell.
							locals.SetItemValue(new Pchp.Core.IntStringKey("thiscell"), getWidthPcSecond.Target(getWidthPcSecond, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)11L
							}));
							// Draws key 11 in a cell exactly as wide as its measured text,
							// continuing the line after the first run.
							cellPcSecond.Target(cellPcSecond, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "thiscell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)11L
							}, 0L, 0L, "L");
							// Key 15 is the optional third run; without it the row ends after the
							// second run and the remaining budget in textcell goes unused.
							if (Operators.offsetExists((PhpValue)locals["boxrow"], (PhpValue)15L))
							{
								// Third run's font comes from keys 12 and 13, with key 14 minus
								// 0.25 as size, set before measuring so the width fits the drawn
								// font.
								setFontPcThird.Target(setFontPcThird, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)12L
								}, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)13L
								}, Pchp.Core.PhpNumber.Sub(Operators.GetItemValue((PhpValue)locals["boxrow"], (PhpValue)14L, quiet: false), 0.25));
								// Measures key 15 in the third run's font.
								locals.SetItemValue(new Pchp.Core.IntStringKey("thiscell"), getWidthPcThird.Target(getWidthPcThird, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)15L
								}));
								// textcell now equals cellsize minus the prefix if any, the first
								// run and the third run's own width. For a 30-unit first run and a
								// 40-unit third run, that is 205 - 6 - 30 - 40 = 129.
								locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (PhpValue)Pchp.Core.PhpNumber.Sub(locals["textcell"], locals["thiscell"]));
								// The third run is drawn in a cell of width textcell, not its
								// measured width, so it takes the whole remaining budget: 129 in
								// that example.
								cellPcThird.Target(cellPcThird, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "textcell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)15L
								}, 0L, 0L, "L");
							}
						}
						else
						{
							// Without key 11, the whole row is one cell of width textcell holding
							// key 7: 205, or 199 after a prefix. Key 5 of the row is passed in the
							// place where the other cells pass "L", and no width is measured here.
							cellPcText.Target(cellPcText, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "textcell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)7L
							}, 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)5L
							});
						}

						// Advances y by sp after the row is drawn, whichever branch ran, so the
						// next setxy lands 4 units lower. The final y remains in locals after the
						// loop.
						locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add((PhpValue)locals["y"], (PhpValue)locals["sp"]));
					}
				}
				finally
				{
					// Releases the enumerator once the rows are done or a call has thrown.
					enumerator0.Dispose();
				}
			}
			else
			{
				// Same layout as the pconly branch but iterating boxR. Each step goes through its
				// own Box call-site fields instead of the Pc ones, so any layout change has to be
				// made in both loops for the two row sets to keep rendering alike.
				enumerator0 = Operators.GetForeachEnumerator((PhpValue)locals["boxR"], false, caller);
				try
				{
					while (enumerator0.MoveNext())
					{
						// As in the pcboxR loop, the element becomes boxrow by value and is read
						// with the same key layout.
						locals.SetItemValue(new Pchp.Core.IntStringKey("boxrow"), (value0 = enumerator0.CurrentValue).GetValue());
						// Row start at x, y2 + y, through the setXYBox site.
						setXYBox.Target(setXYBox, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "x"), Pchp.Core.PhpNumber.Add((PhpValue)locals["y2"], (PhpValue)locals["y"]));
						// Base font from keys 2 and 3, with size key 4 less 0.25, for example 10
						// becomes 9.75.
						setFontBox.Target(setFontBox, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
						{
							Key = (PhpValue)2L
						}, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
						{
							Key = (PhpValue)3L
						}, Pchp.Core.PhpNumber.Sub(Operators.GetItemValue((PhpValue)locals["boxrow"], (PhpValue)4L, quiet: false), 0.25));
						// textcell restarts at 205 for every boxR row.
						locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (value0 = locals["cellsize"]).GetValue().DeepCopy());
						// Optional fixed 6-unit prefix from key 6, drawn through cellBoxPrefix.
						if (Operators.offsetExists((PhpValue)locals["boxrow"], (PhpValue)6L))
						{
							cellBoxPrefix.Target(cellBoxPrefix, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), 6L, new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)6L
							}, 0L, 0L, "L");
							// 205 becomes 199 when a prefix was drawn.
							locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (PhpValue)Pchp.Core.PhpNumber.Sub(locals["textcell"], 6L));
						}
						// Multi-run layout when key 11 exists; otherwise the single cell in the
						// else branch.
						if (Operators.offsetExists((PhpValue)locals["boxrow"], (PhpValue)11L))
						{
							// Width of key 7, measured in the row's base font.
							locals.SetItemValue(new Pchp.Core.IntStringKey("thiscell"), getWidthBoxFirst.Target(getWidthBoxFirst, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)7L
							}));
							// The first run's width is taken from the budget, for example 199 - 30
							// = 169.
							locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (PhpValue)Pchp.Core.PhpNumber.Sub(locals["textcell"], locals["thiscell"]));
							// First run drawn at exactly its measured width.
							cellBoxFirst.Target(cellBoxFirst, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "thiscell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)7L
							}, 0L, 0L, "L");
							// Second-run font from keys 8–10, set before key 11 is measured.
							setFontBoxSecond.Target(setFontBoxSecond, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)8L
							}, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)9L
							}, Pchp.Core.PhpNumber.Sub(Operators.GetItemValue((PhpValue)locals["boxrow"], (PhpValue)10L, quiet: false), 0.25));
							// The second run's width replaces thiscell and is not subtracted from
							// textcell.
							locals.SetItemValue(new Pchp.Core.IntStringKey("thiscell"), getWidthBoxSecond.Target(getWidthBoxSecond, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)11L
							}));
							// Second run drawn at its measured width.
							cellBoxSecond.Target(cellBoxSecond, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "thiscell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)11L
							}, 0L, 0L, "L");
							// The third run is drawn only when key 15 exists.
							if (Operators.offsetExists((PhpValue)locals["boxrow"], (PhpValue)15L))
							{
								// Third-run font from keys 12–14, size reduced by 0.25.
								setFontBoxThird.Target(setFontBoxThird, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)12L
								}, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)13L
								}, Pchp.Core.PhpNumber.Sub(Operators.GetItemValue((PhpValue)locals["boxrow"], (PhpValue)14L, quiet: false), 0.25));
								// Measures key 15 in the third font.
								locals.SetItemValue(new Pchp.Core.IntStringKey("thiscell"), getWidthBoxThird.Target(getWidthBoxThird, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)15L
								}));
								// Remaining budget after the third width, for example 169 - 40 =
								// 129.
								locals.SetItemValue(new Pchp.Core.IntStringKey("textcell"), (PhpValue)Pchp.Core.PhpNumber.Sub(locals["textcell"], locals["thiscell"]));
								// The third run fills the remaining budget rather than its
								// measured width.
								cellBoxThird.Target(cellBoxThird, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "textcell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
								{
									Key = (PhpValue)15L
								}, 0L, 0L, "L");
							}
						}
						else
						{
							// Single cell of width textcell holding key 7, with key 5 as its last
							// argument.
							cellBoxText.Target(cellBoxText, (PhpValue)locals["pdf"], ctx, new Pchp.Core.Dynamic.CallerTypeParam(caller), new Pchp.Core.IndirectLocal(locals, "textcell"), new Pchp.Core.IndirectLocal(locals, "cellheight"), new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)7L
							}, 0L, 0L, new Pchp.Core.IndirectLocal(locals, "boxrow"), new Pchp.Core.Dynamic.RuntimeChain.ArrayItem<Pchp.Core.Dynamic.RuntimeChain.ChainEnd>
							{
								Key = (PhpValue)5L
							});
						}

						// The next boxR row is placed sp units lower.
						locals.SetItemValue(new Pchp.Core.IntStringKey("y"), Pchp.Core.PhpNumber.Add((PhpValue)locals["y"], (PhpValue)locals["sp"]));
					}
				}
				finally
				{
					// Disposes the boxR enumerator on every exit from the loop.
					enumerator0.Dispose();
				}
			}

			// Returns 1 after either branch, including when the chosen row array yields no rows.
			// The caller gets only this constant; the drawing and the updated locals are the real
			// effect.
			return 1L;
			}
		}
		/// <summary>
		/// Each static field is a dynamic call site created once for the class and reused on every
		/// run. It binds the named instance method (setxy, SetFont, cell or GetStringWidth) at run
		/// time on whatever object pdf holds. Its generic signature fixes the argument types of
		/// that one call, and a void result type means any return value is dropped.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>> setXYInitial = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, Pchp.Core.PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// SetFont site for the fixed starting font: two literal strings and a long size.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontInitial = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// setxy site taking x as an IndirectLocal and y as a computed PhpValue. It differs from
		/// setXYInitial because the argument types differ.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, PhpValue>> setXYPcBox = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// SetFont site for per-row fonts: two array-item chains into boxrow plus a double size,
		/// the double coming from the 0.25 subtraction.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>> setFontPcBox = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// cell site whose first argument is the literal long 6, used for the fixed-width prefix.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellPcPrefix = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// GetStringWidth site returning PhpValue, which is stored straight into thiscell and then
		/// used in subtraction and as a cell width.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>> getWidthPcFirst = global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("GetStringWidth", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(PhpValue).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellPcFirst = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>> setFontPcSecond = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>> getWidthPcSecond = global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("GetStringWidth", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(PhpValue).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellPcSecond = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>> setFontPcThird = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>> getWidthPcThird = global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("GetStringWidth", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(PhpValue).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellPcThird = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// cell site with an array-item chain in last place, used for single-cell rows where key 5
		/// of the row replaces "L".
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>>> cellPcText = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// From here on, the Box sites mirror the Pc sites one for one, and each is used only by
		/// the boxR loop.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, PhpValue>> setXYBox = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>> setFontBox = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellBoxPrefix = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>> getWidthBoxFirst = global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("GetStringWidth", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(PhpValue).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellBoxFirst = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>> setFontBoxSecond = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>> getWidthBoxSecond = global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("GetStringWidth", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(PhpValue).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellBoxSecond = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>> setFontBoxThird = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, double>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>> getWidthBoxThird = global::System.Runtime.CompilerServices.CallSite<Func<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("GetStringWidth", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(PhpValue).TypeHandle));
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>> cellBoxThird = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// Single-cell site for boxR rows, with the same argument shape as cellPcText.
		/// </summary>
		private static readonly global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>>> cellBoxText = global::System.Runtime.CompilerServices.CallSite<Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>, long, long, global::Pchp.Core.IndirectLocal, global::Pchp.Core.Dynamic.RuntimeChain.ArrayItem<global::Pchp.Core.Dynamic.RuntimeChain.ChainEnd>>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
		/// <summary>
		/// Same run as RenderBackText, with identical effects on locals and pdf, but the constant 1
		/// is returned converted to PhpValue.
		/// </summary>
		public static PhpValue RenderBackTextResult(Context ctx, PhpArray locals, object @this, RuntimeTypeHandle caller) => RenderBackText(ctx, locals, @this, caller);
	}

	#endregion
}
