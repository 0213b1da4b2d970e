/*
 * Draws a payment-plan notice onto the object held in the PHP local "pdf". The notice has a
 * centred title, a no-discount line, a first-payment line, second and third installment lines, and
 * up to three optional installment lines. RenderPaymentPlanNotes does the work through the
 * caller's locals array: it reads "pdf", "y2" and the "row" array, and it writes "Y" and "sp",
 * which stay in that array after it returns. Each line is drawn by a positioning call and then a
 * text call, both dispatched at runtime through their own static call site. RowItem and
 * InstallmentNote build line text from "row" fields, and RenderPaymentPlanNotesValue wraps the
 * result as a PHP value.
 */
namespace CompiledScripts
{
    using Pchp.Core;

    /// <summary>
    /// The attribute ties the class to the script name "taxbill_installment_notes.php". The class
    /// is abstract and every member is static, so it has no instances and all state passes through
    /// the locals array.
    /// </summary>
    [Script("taxbill_installment_notes.php", 637915918077870915L)]
    public abstract class taxbill_installment_notes_php
    {
        /// <summary>
        /// Reads locals["row"] and indexes it by key with PHP item semantics, so "row" is expected
        /// to be an array of named fields. The false argument selects the non-quiet lookup rather
        /// than the quiet one.
        /// </summary>
        static PhpValue RowItem(PhpArray locals, string key) =>
            Operators.GetItemValue(locals[new IntStringKey("row")], (PhpValue)key, false);

        /// <summary>
        /// Builds the text for one installment line from the label, the row's "payment_amount",
        /// values read from the row under dueKey, and the value under penaltyKey after ", $". For
        /// example, the label "- 2nd Payment of $" puts the amount directly after the dollar sign.
        /// Callers pass "penalty_payment" for the 2nd to 5th lines and "last_penalty_payment" only
        /// for the 6th line.
        /// </summary>
        static PhpString InstallmentNote(Context context, PhpArray locals, string label, string dueKey, string penaltyKey)
        {
            // The blob gathers the literal pieces and row values in order and is turned into one
            // PhpString only at the end. The Add overloads that take the context convert each PHP
            // value to text under that context's rules.
            var note = new PhpString.Blob();
            note.Add(label);
            note.Add(RowItem(locals, "payment_amount"), context);
            note.Add(" due by ");
            note.Add(RowItem(locals, dueKey), context);
            note.Add(" after ");
            note.Add(RowItem(locals, dueKey), context);
            note.Add(", $");
            note.Add(RowItem(locals, penaltyKey), context);
            return new PhpString(note);
        }

        /// <summary>
        /// Renders the whole notice, one line at a time, moving down the page. The vertical offset
        /// "Y" starts at 15 and grows by "sp" (7) after every line that is drawn, so a skipped
        /// optional line leaves no gap. The object in "pdf" must support SetFont, setxy and cell,
        /// and "y2" must be a value PHP can add to. The return value is always 1.
        /// </summary>
        public static long RenderPaymentPlanNotes(Context context, PhpArray locals, object @this, global::System.RuntimeTypeHandle callerType)
        {
            // Registers this script with the context as included before anything is drawn.
            context.OnInclude<taxbill_installment_notes_php>();
            // Every dynamic call passes callerType in a CallerTypeParam, so member access on the
            // "pdf" object is resolved from the caller's class context. The title uses size 16,
            // and the body switches to 12 further down.
            setFontTitle.Target(setFontTitle, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), "ArialNarrow", "", (long)16);
            // The title sits at x 1 and at y2 plus 5, computed with PHP numeric addition; for
            // example, a y2 of 100 gives 105. This line and the body offsets all count from "y2",
            // so the caller decides where the block starts.
            moveToTitle.Target(moveToTitle, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)1, PhpNumber.Add(locals[new IntStringKey("y2")], (long)5));
            // The title is centred ("C") with 206 as its first numeric argument, wider than the
            // 196 used for body lines, which start at x 15.
            cellTitle.Target(cellTitle, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)206, (long)3, @"** School Tax Payment Plan Option **", (long)0, (long)0, @"C");
            // These two locals drive the body layout. "Y" is the running offset below y2, and "sp"
            // is the step added after each drawn line.
            locals.SetItemValue(new IntStringKey("Y"), (PhpValue)(long)15);
            locals.SetItemValue(new IntStringKey("sp"), (PhpValue)(long)7);
            setFontBody.Target(setFontBody, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), "ArialNarrow", "", (long)12);
            // The discount line is drawn at y2 + 15.
            moveToDiscount.Target(moveToDiscount, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)15, PhpNumber.Add(locals[new IntStringKey("y2")], locals[new IntStringKey("Y")]));
            cellDiscount.Target(cellDiscount, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)196, (long)3, @"- Discount is not offered on Payment Plan", (long)0, (long)0, @"L");
            // This is the first step, so Y goes from 15 to 22 and the first-payment line lands at
            // y2 + 22.
            locals.SetItemValue(new IntStringKey("Y"), PhpNumber.Add(locals[new IntStringKey("Y")], locals[new IntStringKey("sp")]));
            moveToFirstPayment.Target(moveToFirstPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)15, PhpNumber.Add(locals[new IntStringKey("y2")], locals[new IntStringKey("Y")]));
            // The first-payment text is built here rather than through InstallmentNote because it
            // uses the row fields "first_payment" and "c1by" instead of "payment_amount", and it
            // ends with a fixed closing phrase.
            var firstNote = new PhpString.Blob();
            firstNote.Add(@"- Return Top Stub with box checked and payment of $");
            firstNote.Add(RowItem(locals, "first_payment"), context);
            firstNote.Add(@" by ");
            firstNote.Add(RowItem(locals, "c1by"), context);
            firstNote.Add(@" to be eligible");
            cellFirstPayment.Target(cellFirstPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)196, (long)3, new PhpString(firstNote), (long)0, (long)0, @"L");
            // Y goes to 29, so the second installment line is drawn at y2 + 29.
            locals.SetItemValue(new IntStringKey("Y"), PhpNumber.Add(locals[new IntStringKey("Y")], locals[new IntStringKey("sp")]));
            moveToSecondPayment.Target(moveToSecondPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)15, PhpNumber.Add(locals[new IntStringKey("y2")], locals[new IntStringKey("Y")]));
            // The second and third lines are always drawn. Their dates come from "c2by" and
            // "c3by", and both use "penalty_payment".
            cellSecondPayment.Target(cellSecondPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)196, (long)3, InstallmentNote(context, locals, @"- 2nd Payment of $", "c2by", "penalty_payment"), (long)0, (long)0, @"L");
            // Y goes to 36 after the second line and, after the next step, to 43. That is the
            // position the first optional line gets.
            locals.SetItemValue(new IntStringKey("Y"), PhpNumber.Add(locals[new IntStringKey("Y")], locals[new IntStringKey("sp")]));
            moveToThirdPayment.Target(moveToThirdPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)15, PhpNumber.Add(locals[new IntStringKey("y2")], locals[new IntStringKey("Y")]));
            cellThirdPayment.Target(cellThirdPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)196, (long)3, InstallmentNote(context, locals, @"- 3rd Payment of $", "c3by", "penalty_payment"), (long)0, (long)0, @"L");
            locals.SetItemValue(new IntStringKey("Y"), PhpNumber.Add(locals[new IntStringKey("Y")], locals[new IntStringKey("sp")]));
            // The 4th line is drawn only when the row's "c4by" compares greater than "!" under PHP
            // comparison rules. An empty string sorts before "!", so an empty date skips the line
            // and leaves Y unchanged.
            if (Comparison.Compare(RowItem(locals, "c4by"), (PhpValue)@"!") > 0)
            {
                moveToFourthPayment.Target(moveToFourthPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)15, PhpNumber.Add(locals[new IntStringKey("y2")], locals[new IntStringKey("Y")]));
                cellFourthPayment.Target(cellFourthPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)196, (long)3, InstallmentNote(context, locals, @"- 4th Payment of $", "c4by", "penalty_payment"), (long)0, (long)0, @"L");
                // The step happens only inside the branch, so the vertical offset grows only when
                // the line was actually drawn.
                locals.SetItemValue(new IntStringKey("Y"), PhpNumber.Add(locals[new IntStringKey("Y")], locals[new IntStringKey("sp")]));
            }
            // The 5th line follows the same test. If the 4th was skipped, this line takes its
            // place at y2 + 43 instead of y2 + 50.
            if (Comparison.Compare(RowItem(locals, "c5by"), (PhpValue)@"!") > 0)
            {
                moveToFifthPayment.Target(moveToFifthPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)15, PhpNumber.Add(locals[new IntStringKey("y2")], locals[new IntStringKey("Y")]));
                cellFifthPayment.Target(cellFifthPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)196, (long)3, InstallmentNote(context, locals, @"- 5th Payment of $", "c5by", "penalty_payment"), (long)0, (long)0, @"L");
                locals.SetItemValue(new IntStringKey("Y"), PhpNumber.Add(locals[new IntStringKey("Y")], locals[new IntStringKey("sp")]));
            }
            // The 6th line is the only one that reads "last_penalty_payment". With all six
            // installments present it lands at y2 + 57, and Y finishes at 64.
            if (Comparison.Compare(RowItem(locals, "c6by"), (PhpValue)@"!") > 0)
            {
                moveToSixthPayment.Target(moveToSixthPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)15, PhpNumber.Add(locals[new IntStringKey("y2")], locals[new IntStringKey("Y")]));
                cellSixthPayment.Target(cellSixthPayment, locals[new IntStringKey("pdf")], context, new global::Pchp.Core.Dynamic.CallerTypeParam(callerType), (long)196, (long)3, InstallmentNote(context, locals, @"- 6th Payment of $", "c6by", "last_penalty_payment"), (long)0, (long)0, @"L");
                locals.SetItemValue(new IntStringKey("Y"), PhpNumber.Add(locals[new IntStringKey("Y")], locals[new IntStringKey("sp")]));
            }
            // The caller gets 1 however many optional lines were drawn. The final "Y" is left in
            // the locals array.
            return (long)1;
        }

        /// <summary>
        /// Each call site binds a method name to be looked up on the "pdf" object at runtime,
        /// returning void. It is invoked as site.Target(site, ...), the usual dynamic call-site
        /// pattern, and it keeps its own cached binding.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontTitle = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// This site takes a PhpNumber y coordinate, matching the PhpNumber.Add result passed for
        /// the title position. The body positioning sites below take a PhpValue instead.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpNumber>> moveToTitle = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpNumber>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// This "cell" site takes the text as a plain string because the title and the discount
        /// line are fixed literals.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>> cellTitle = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// This is a second "SetFont" site with the same signature as setFontTitle. It is used only
        /// for the body font.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>> setFontBody = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, string, string, long>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("SetFont", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>> moveToDiscount = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>> cellDiscount = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, string, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// This is one of the "setxy" sites, one per body line. Each takes a fixed x and a PhpValue
        /// y of y2 plus the current Y.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>> moveToFirstPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// Installment text sites take a PhpString, because the text comes from a blob or from
        /// InstallmentNote rather than a literal.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>> cellFirstPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>> moveToSecondPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>> cellSecondPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>> moveToThirdPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>> cellThirdPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        /// <summary>
        /// The positioning and text sites for the 4th to 6th lines are invoked only when their date
        /// test passes.
        /// </summary>
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>> moveToFourthPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>> cellFourthPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>> moveToFifthPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>> cellFifthPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>> moveToSixthPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, PhpValue>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("setxy", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));
        static readonly global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>> cellSixthPayment = global::System.Runtime.CompilerServices.CallSite<global::System.Action<global::System.Runtime.CompilerServices.CallSite, PhpValue, global::Pchp.Core.Context, global::Pchp.Core.Dynamic.CallerTypeParam, long, long, PhpString, long, long, string>>.Create(global::Pchp.Core.Dynamic.BinderFactory.InstanceFunction("cell", global::Pchp.Core.Utilities.Helpers.EmptyRuntimeTypeHandle, typeof(void).TypeHandle));

        /// <summary>
        /// Runs RenderPaymentPlanNotes with the same arguments and converts its long result into a
        /// PhpValue for callers that expect a PHP value.
        /// </summary>
        public static PhpValue RenderPaymentPlanNotesValue(Context context, PhpArray locals, object @this, global::System.RuntimeTypeHandle callerType) =>
            (PhpValue)RenderPaymentPlanNotes(context, locals, @this, callerType);
    }
}
