/*
 * Prepares the display variables for one tax bill. SetVariables reads a source record from
 * arg["row"] and writes derived and formatted values back into arg under top-level keys, so arg is
 * both input and output. Fields the record leaves blank fall back to lookup tables also held in
 * arg: box1, box2, box5 and dates, or their pc-prefixed twins when the pconly flag is "Y". Order
 * matters throughout: flags such as pconly and DECM are set first and read by later steps, and
 * amounts are formatted only after every substitution into them. SetVariablesAsValue returns the
 * same result as a PHP value.
 */
using System;
using System.Runtime.CompilerServices;
using Pchp.Core;
using Pchp.Core.Utilities;
using Pchp.Library;
namespace d
{
    /// <summary>
    /// Ties the class to the script path it represents so the runtime can locate and include it.
    /// </summary>
    [Script("taxbill_set_variables.php", 637993172728860729L)]
    public abstract class taxbill_set_variables_php
    {
        /// <summary>
        /// Turns a null PHP string into PHP false, the value PHP string functions use for failure.
        /// substr results that come back null can then still be passed to sprintf, which prints
        /// false as an empty string.
        /// </summary>
        static PhpValue ValueOrFalse(PhpString value) => PhpString.IsNull(value) ? PhpValue.False : (PhpValue)value;

        /// <summary>
        /// Same mapping for a .NET string. Null becomes false, and anything else, including the
        /// empty string, passes through as a PHP string.
        /// </summary>
        static PhpValue ValueOrFalse(string value) => value != null ? (PhpValue)value : PhpValue.False;

        public static long SetVariables(Context ctx, PhpArray arg, object @this, global::System.RuntimeTypeHandle @static)
        {
            // Marks this script as included in ctx before any variable work; this happens again on
            // every call.
            ctx.OnInclude<taxbill_set_variables_php>();
            // Default heading for the parcel line; the pconly branch further down replaces it with
            // the invoice heading.
            arg.SetItemValue(new IntStringKey("ParcelHead"), (PhpValue)("Parcel #"));
            // Straight copies from the record into top-level keys. Later checks read these
            // top-level copies, not the record.
            arg.SetItemValue(new IntStringKey("blackbox"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("blackbox"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("backpage"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("backpage"), false).GetValue().DeepCopy());
            // The record's percapitaonly field is stored under the shorter key pconly, which every
            // later branch between the two table families reads.
            arg.SetItemValue(new IntStringKey("pconly"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("percapitaonly"), false).GetValue().DeepCopy());
            // Stored as installment, singular, and normalized on the next step.
            arg.SetItemValue(new IntStringKey("installment"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("installments"), false).GetValue().DeepCopy());
            // Loose comparison against the two accepted codes. Anything else, including null or a
            // missing field, is replaced by "N", so installment ends up as "Y", "B" or "N".
            if (((PhpHashtable)((PhpArray)arg))["installment"] != "Y" && ((PhpHashtable)((PhpArray)arg))["installment"] != "B")
            {
                arg.SetItemValue(new IntStringKey("installment"), (PhpValue)("N"));
            }
            arg.SetItemValue(new IntStringKey("imbarcode"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("imbarcode"), false).GetValue().DeepCopy());
            // Builds traysort from three pieces: SEQ, two spaces, then the record's traysort. For
            // SEQ 12 and traysort A3 the stored value is "12  A3". The blob is sized for those
            // three pieces.
            var traysort = new PhpString.Blob(3);
            traysort.Add(Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("SEQ"), false), ctx);
            traysort.Add("  ");
            traysort.Add(Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("traysort"), false), ctx);
            arg.SetItemValue(new IntStringKey("traysort"), (PhpValue)(new PhpString(traysort)));
            // LOOKUPID defaults to the record's LOOKUP value; when pconly is "Y" it is overwritten
            // from the parcel below.
            arg.SetItemValue(new IntStringKey("LOOKUPID"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("LOOKUP"), false).GetValue().DeepCopy());
            // Removes every dash from the record's parcel, so "12-34-56789-01-2" is stored as
            // "123456789012". The slicing on the next lines works on this dash-free form.
            arg.SetItemValue(new IntStringKey("parcel"), Strings.str_replace(ctx, (PhpValue)("-"), (PhpValue)(""), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("parcel"), false)));
            // Rebuilds a dashed view from fixed slices of the stripped parcel: offsets 0, 2, 4, 9
            // and 11 with lengths 2, 2, 5, 2 and 1, so "123456789012" prints as
            // "12-34-56789-01-2". Characters past the twelfth are dropped. A shorter parcel yields
            // empty slices through ValueOrFalse, so "12345" gives "12-34-5--".
            arg.SetItemValue(new IntStringKey("ParcelPrintView"), ValueOrFalse(Strings.sprintf(ctx, "%s-%s-%s-%s-%s", new PhpValue[] { ValueOrFalse(Strings.substr(Pchp.Core.Convert.ToPhpString(((PhpHashtable)((PhpArray)arg))["parcel"], ctx), 0, 2)), ValueOrFalse(Strings.substr(Pchp.Core.Convert.ToPhpString(((PhpHashtable)((PhpArray)arg))["parcel"], ctx), 2, 2)), ValueOrFalse(Strings.substr(Pchp.Core.Convert.ToPhpString(((PhpHashtable)((PhpArray)arg))["parcel"], ctx), 4, 5)), ValueOrFalse(Strings.substr(Pchp.Core.Convert.ToPhpString(((PhpHashtable)((PhpArray)arg))["parcel"], ctx), 9, 2)), ValueOrFalse(Strings.substr(Pchp.Core.Convert.ToPhpString(((PhpHashtable)((PhpArray)arg))["parcel"], ctx), 11, 1)) })));
            // pconly is compared loosely with "Y". Only in that case are the parcel view and
            // lookup id cut down and the heading switched.
            if (((PhpHashtable)arg)["pconly"] == "Y")
            {
                // Both keys take the six characters starting at offset 6 of the stripped parcel,
                // so "123456789012" gives "789012". This overwrites the dashed view and the LOOKUP
                // copy set above.
                arg.SetItemValue(new IntStringKey("ParcelPrintView"), ValueOrFalse(Strings.substr(Pchp.Core.Convert.ToPhpString(((PhpHashtable)((PhpArray)arg))["parcel"], ctx), 6, 6)));
                arg.SetItemValue(new IntStringKey("LOOKUPID"), ValueOrFalse(Strings.substr(Pchp.Core.Convert.ToPhpString(((PhpHashtable)((PhpArray)arg))["parcel"], ctx), 6, 6)));
                arg.SetItemValue(new IntStringKey("ParcelHead"), (PhpValue)("Invoice #"));
            }
            // Headings for the three assessment lines; a blank first or second heading may receive
            // a default label further down.
            arg.SetItemValue(new IntStringKey("HASSM1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("HASSM1"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("HASSM2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("HASSM2"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("HASSM3"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("HASSM3"), false).GetValue().DeepCopy());
            // DECM starts as "N" and turns "Y" if any of the three raw assessments has a
            // fractional part. It later selects either two decimals or none for all three amounts
            // together.
            arg.SetItemValue(new IntStringKey("DECM"), (PhpValue)("N"));
            arg.SetItemValue(new IntStringKey("ASSM1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("ASSM1"), false).GetValue().DeepCopy());
            // intval drops the fraction, so a loose mismatch means a non-integer value. "1500.50"
            // gives 1500, which differs from 1500.5, so DECM becomes "Y"; "1500" and "1500.00"
            // compare equal and leave it alone. These checks run on the record's own values,
            // before the Assessment and reduced_assessment substitutions below, so substituted
            // amounts never influence DECM.
            if (Comparison.Compare(Variables.intval(((PhpHashtable)arg)["ASSM1"]), ((PhpHashtable)arg)["ASSM1"]) != 0)
            {
                arg.SetItemValue(new IntStringKey("DECM"), (PhpValue)("Y"));
            }
            arg.SetItemValue(new IntStringKey("ASSM2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("ASSM2"), false).GetValue().DeepCopy());
            if (Comparison.Compare(Variables.intval(((PhpHashtable)arg)["ASSM2"]), ((PhpHashtable)arg)["ASSM2"]) != 0)
            {
                arg.SetItemValue(new IntStringKey("DECM"), (PhpValue)("Y"));
            }
            arg.SetItemValue(new IntStringKey("ASSM3"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("ASSM3"), false).GetValue().DeepCopy());
            if (Comparison.Compare(Variables.intval(((PhpHashtable)arg)["ASSM3"]), ((PhpHashtable)arg)["ASSM3"]) != 0)
            {
                arg.SetItemValue(new IntStringKey("DECM"), (PhpValue)("Y"));
            }
            // INTERIM is copied raw; it gains a prefix below only when it is non-blank.
            arg.SetItemValue(new IntStringKey("INTERIM"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("INTERIM"), false).GetValue().DeepCopy());
            // Comparing the trimmed text with "!" works as a blank test: the empty string, and
            // anything starting with a character ordered before "!", sorts lower. A blank first
            // heading gets a default label.
            if (Comparison.Compare(Strings.trim(((PhpHashtable)arg)["HASSM1"].AsString(ctx)), "!") < 0)
            {
                arg.SetItemValue(new IntStringKey("HASSM1"), (PhpValue)("COUNTY ASSESSMENT"));
                // The fallback to the record's Assessment applies only when ASSM1 also loosely
                // equals 0, so a non-zero ASSM1 under a blank heading keeps its own amount.
                if (((PhpHashtable)arg)["ASSM1"] == (PhpValue)(0L))
                {
                    arg.SetItemValue(new IntStringKey("ASSM1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("Assessment"), false).GetValue().DeepCopy());
                }
            }
            // A blank second heading is filled only when reduced_assessment differs loosely from
            // Assessment; if the two are equal, HASSM2 stays blank and ASSM2 keeps the record's
            // value.
            if (Comparison.Compare(Strings.trim(((PhpHashtable)arg)["HASSM2"].AsString(ctx)), "!") < 0 && Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("reduced_assessment"), false) != Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("Assessment"), false))
            {
                arg.SetItemValue(new IntStringKey("HASSM2"), (PhpValue)("HOMESTEAD REDUCTION"));
                // Unlike the first line, ASSM2 is replaced regardless of what the record held
                // there.
                arg.SetItemValue(new IntStringKey("ASSM2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("reduced_assessment"), false).GetValue().DeepCopy());
            }
            // The reverse test, greater than "!", means non-blank, so INTERIM "3" becomes "- #3".
            // A value of exactly "!" is neither prefixed nor treated as blank.
            if (Comparison.Compare(Strings.trim(((PhpHashtable)arg)["INTERIM"].AsString(ctx)), "!") > 0)
            {
                var interim = new PhpString.Blob(2);
                interim.Add("- #");
                interim.Add(((PhpHashtable)arg)["INTERIM"], ctx);
                arg.SetItemValue(new IntStringKey("INTERIM"), (PhpValue)(new PhpString(interim)));
            }
            // Formats all three amounts the same way, with "." as the decimal point and no
            // thousands separator. When DECM is "Y", 125000 becomes "125000.00"; otherwise values
            // are rounded to whole units, so 125000.4 becomes "125000". Null or empty amounts
            // convert to 0 and print as "0" or "0.00".
            if (((PhpHashtable)arg)["DECM"] == "Y")
            {
                arg.SetItemValue(new IntStringKey("ASSM1"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["ASSM1"].ToDouble(), 2, ".", "")));
                arg.SetItemValue(new IntStringKey("ASSM2"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["ASSM2"].ToDouble(), 2, ".", "")));
                arg.SetItemValue(new IntStringKey("ASSM3"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["ASSM3"].ToDouble(), 2, ".", "")));
            }
            else
            {
                arg.SetItemValue(new IntStringKey("ASSM1"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["ASSM1"].ToDouble(), 0, ".", "")));
                arg.SetItemValue(new IntStringKey("ASSM2"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["ASSM2"].ToDouble(), 0, ".", "")));
                arg.SetItemValue(new IntStringKey("ASSM3"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["ASSM3"].ToDouble(), 0, ".", "")));
            }
            // ASSM1 is now a formatted string, but "0" and "0.00" still loosely equal 0 as numeric
            // strings. A zero first amount therefore clears its heading, while the amount text
            // itself stays.
            if (((PhpHashtable)arg)["ASSM1"] == (PhpValue)(0L))
            {
                arg.SetItemValue(new IntStringKey("HASSM1"), (PhpValue)(""));
            }
            // BOX1A comes from the record. When it is blank it falls back to element 7 of entry 0
            // in box1.
            arg.SetItemValue(new IntStringKey("BOX1A"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("BOX1A"), false).GetValue().DeepCopy());
            if (Comparison.Compare(Strings.trim(((PhpHashtable)arg)["BOX1A"].AsString(ctx)), "!") < 0)
            {
                arg.SetItemValue(new IntStringKey("BOX1A"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["box1"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                // For pconly bills the pcbox1 value is written second and overrides the box1 value
                // just set; box1 is still read in that case.
                if (((PhpHashtable)arg)["pconly"] == "Y")
                {
                    arg.SetItemValue(new IntStringKey("BOX1A"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcbox1"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                }
            }
            arg.SetItemValue(new IntStringKey("BOX2A"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("BOX2A"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("BOX2B"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("BOX2B"), false).GetValue().DeepCopy());
            // BOX2A and BOX2B must both be blank before either is replaced, so a record that fills
            // only one of them keeps the other blank.
            if (Comparison.Compare(Strings.trim(((PhpHashtable)arg)["BOX2A"].AsString(ctx)), "!") < 0 && Comparison.Compare(Strings.trim(((PhpHashtable)arg)["BOX2B"].AsString(ctx)), "!") < 0)
            {
                // The replacements come from entries 0 and 1, element 7 each, of pcbox2 for pconly
                // bills and of box2 otherwise.
                if (((PhpHashtable)arg)["pconly"] == "Y")
                {
                    arg.SetItemValue(new IntStringKey("BOX2A"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcbox2"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("BOX2B"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcbox2"], (PhpValue)(1L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                }
                else
                {
                    arg.SetItemValue(new IntStringKey("BOX2A"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["box2"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("BOX2B"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["box2"], (PhpValue)(1L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                }
            }
            arg.SetItemValue(new IntStringKey("BOX5A"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("BOX5A"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("BOX5B"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("BOX5B"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("BOX5C"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("BOX5C"), false).GetValue().DeepCopy());
            // Only BOX5A and BOX5B are tested. Whenever both are blank, BOX5C is also replaced
            // from entry 2, even if the record had filled it.
            if (Comparison.Compare(Strings.trim(((PhpHashtable)arg)["BOX5A"].AsString(ctx)), "!") < 0 && Comparison.Compare(Strings.trim(((PhpHashtable)arg)["BOX5B"].AsString(ctx)), "!") < 0)
            {
                if (((PhpHashtable)arg)["pconly"] == "Y")
                {
                    arg.SetItemValue(new IntStringKey("BOX5A"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcbox5"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("BOX5B"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcbox5"], (PhpValue)(1L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("BOX5C"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcbox5"], (PhpValue)(2L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                }
                else
                {
                    arg.SetItemValue(new IntStringKey("BOX5A"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["box5"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("BOX5B"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["box5"], (PhpValue)(1L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("BOX5C"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["box5"], (PhpValue)(2L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                }
            }
            // payments is taken from the record.
            arg.SetItemValue(new IntStringKey("payments"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("payments"), false).GetValue().DeepCopy());
            // payments is forced to 1 when payment_amount loosely equals 0 or loosely equals Face;
            // otherwise the record's value stands.
            if (Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("payment_amount"), false) == (PhpValue)(0L) || Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("payment_amount"), false) == Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("Face"), false))
            {
                arg.SetItemValue(new IntStringKey("payments"), (PhpValue)(1L));
            }
            // The six date fields are copied now and replaced only further down, after all the
            // amounts, if every one of them is blank.
            arg.SetItemValue(new IntStringKey("DT1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("DT1"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("DT2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("DT2"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("DT3"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("DT3"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("DT4"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("DT4"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("DT5"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("DT5"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("DT6"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("DT6"), false).GetValue().DeepCopy());
            // The eight M values are formatted with four decimals below. The P, D and A groups
            // that follow use the same copy-then-format pattern with two decimals.
            arg.SetItemValue(new IntStringKey("M1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M1"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("M2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M2"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("M3"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M3"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("M4"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M4"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("M5"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M5"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("M6"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M6"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("M7"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M7"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("M8"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("M8"), false).GetValue().DeepCopy());
            // A value is formatted only when it compares greater than the empty string, so null
            // and empty values are left as they are. "1234.5" becomes "1,234.5000", with ","
            // grouping the thousands. A non-numeric string also passes the test and is formatted
            // from its double conversion, so "abc" becomes "0.0000".
            if (Comparison.Compare(((PhpHashtable)arg)["M1"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M1"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M1"].ToDouble(), 4, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["M2"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M2"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M2"].ToDouble(), 4, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["M3"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M3"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M3"].ToDouble(), 4, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["M4"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M4"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M4"].ToDouble(), 4, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["M5"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M5"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M5"].ToDouble(), 4, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["M6"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M6"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M6"].ToDouble(), 4, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["M7"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M7"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M7"].ToDouble(), 4, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["M8"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("M8"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["M8"].ToDouble(), 4, ".", ",")));
            }
            // P values are copied first so the formatting steps below read the top-level copies.
            arg.SetItemValue(new IntStringKey("P1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P1"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("P2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P2"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("P3"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P3"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("P4"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P4"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("P5"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P5"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("P6"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P6"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("P7"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P7"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("P8"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("P8"), false).GetValue().DeepCopy());
            // Two decimals with thousands grouping: "1234.5" becomes "1,234.50" and 1000000
            // becomes "1,000,000.00". The same greater-than-empty test decides which values are
            // touched.
            if (Comparison.Compare(((PhpHashtable)arg)["P1"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P1"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P1"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["P2"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P2"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P2"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["P3"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P3"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P3"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["P4"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P4"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P4"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["P5"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P5"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P5"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["P6"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P6"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P6"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["P7"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P7"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P7"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["P8"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("P8"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["P8"].ToDouble(), 2, ".", ",")));
            }
            // D values follow the same copy-then-format steps as the P group.
            arg.SetItemValue(new IntStringKey("D1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D1"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("D2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D2"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("D3"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D3"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("D4"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D4"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("D5"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D5"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("D6"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D6"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("D7"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D7"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("D8"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("D8"), false).GetValue().DeepCopy());
            // Same rule and format as P: only values above the empty string become two-decimal,
            // comma-grouped text.
            if (Comparison.Compare(((PhpHashtable)arg)["D1"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D1"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D1"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["D2"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D2"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D2"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["D3"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D3"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D3"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["D4"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D4"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D4"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["D5"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D5"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D5"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["D6"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D6"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D6"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["D7"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D7"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D7"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["D8"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("D8"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["D8"].ToDouble(), 2, ".", ",")));
            }
            // A values follow the same copy-then-format steps as the P group.
            arg.SetItemValue(new IntStringKey("A1"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A1"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("A2"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A2"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("A3"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A3"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("A4"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A4"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("A5"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A5"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("A6"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A6"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("A7"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A7"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("A8"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("A8"), false).GetValue().DeepCopy());
            // Same rule and format as P, applied to the A group.
            if (Comparison.Compare(((PhpHashtable)arg)["A1"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A1"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A1"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["A2"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A2"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A2"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["A3"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A3"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A3"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["A4"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A4"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A4"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["A5"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A5"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A5"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["A6"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A6"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A6"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["A7"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A7"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A7"].ToDouble(), 2, ".", ",")));
            }
            if (Comparison.Compare(((PhpHashtable)arg)["A8"], (PhpValue)("")) > 0)
            {
                arg.SetItemValue(new IntStringKey("A8"), (PhpValue)(Strings.number_format(((PhpHashtable)((PhpArray)arg))["A8"].ToDouble(), 2, ".", ",")));
            }
            // All six dates must be blank for any of them to be replaced. If even one date is
            // filled, the record's six values are kept as they are, blanks included.
            if (Comparison.Compare(Strings.trim(((PhpHashtable)arg)["DT1"].AsString(ctx)), "!") < 0 && Comparison.Compare(Strings.trim(((PhpHashtable)arg)["DT2"].AsString(ctx)), "!") < 0 && Comparison.Compare(Strings.trim(((PhpHashtable)arg)["DT3"].AsString(ctx)), "!") < 0 && Comparison.Compare(Strings.trim(((PhpHashtable)arg)["DT4"].AsString(ctx)), "!") < 0 && Comparison.Compare(Strings.trim(((PhpHashtable)arg)["DT5"].AsString(ctx)), "!") < 0 && Comparison.Compare(Strings.trim(((PhpHashtable)arg)["DT6"].AsString(ctx)), "!") < 0)
            {
                // Entries 0 to 5 of the chosen table feed DT1 to DT6 in order, each from element
                // 7, using pcdates for pconly bills and dates otherwise.
                if (((PhpHashtable)arg)["pconly"] == "Y")
                {
                    arg.SetItemValue(new IntStringKey("DT1"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcdates"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT2"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcdates"], (PhpValue)(1L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT3"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcdates"], (PhpValue)(2L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT4"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcdates"], (PhpValue)(3L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT5"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcdates"], (PhpValue)(4L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT6"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["pcdates"], (PhpValue)(5L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                }
                else
                {
                    arg.SetItemValue(new IntStringKey("DT1"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["dates"], (PhpValue)(0L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT2"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["dates"], (PhpValue)(1L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT3"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["dates"], (PhpValue)(2L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT4"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["dates"], (PhpValue)(3L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT5"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["dates"], (PhpValue)(4L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                    arg.SetItemValue(new IntStringKey("DT6"), Operators.GetItemValue(Operators.GetItemValue(((PhpHashtable)arg)["dates"], (PhpValue)(5L), false), (PhpValue)(7L), false).GetValue().DeepCopy());
                }
            }
            // The c1by through c6after pairs are copied unchanged, with no blank test or fallback.
            arg.SetItemValue(new IntStringKey("c1by"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c1by"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c1after"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c1after"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c2by"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c2by"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c2after"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c2after"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c3by"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c3by"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c3after"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c3after"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c4by"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c4by"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c4after"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c4after"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c5by"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c5by"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c5after"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c5after"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c6by"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c6by"), false).GetValue().DeepCopy());
            arg.SetItemValue(new IntStringKey("c6after"), Operators.GetItemValue(((PhpHashtable)arg)["row"], (PhpValue)("c6after"), false).GetValue().DeepCopy());
            // The result is fixed at 1, so a caller cannot learn from it which branches ran.
            return 1;
        }
        /// <summary>
        /// Calls SetVariables and boxes its long result as a PHP value.
        /// </summary>
        public static PhpValue SetVariablesAsValue(Context ctx, PhpArray arg, object @this, RuntimeTypeHandle @static) => (PhpValue)SetVariables(ctx, arg, @this, @static);
    }
}
