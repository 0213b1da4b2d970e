/*
 * Checks the PHP value rules that the compiled scripts depend on: array key normalisation and copy
 * independence, PHP 8 loose comparison, numeric-string arithmetic and float printing, and
 * number_format, round, sprintf and substr results.
 */
using Pchp.Core;
using Pchp.Library;
using Xunit;

namespace d.Tests
{
    /// <summary>The PHP rules of the runtime stand-in that the scripts rest on.</summary>
    public class RuntimeRulesTests
    {
        [Fact]
        public void ArrayKeysFollowPhp()
        {
            var a = new PhpArray();
            // The string "7" becomes integer key 7, but "07" stays a string key because of its
            // leading zero, so Add appends at 8.
            a.SetItemValue("7", "seven");
            a.SetItemValue("07", "oh seven");
            a.Add("next");
            Assert.Equal("seven", a[7L].ToString());
            Assert.Equal("oh seven", a["07"].ToString());
            Assert.Equal("next", a[8L].ToString());
            Assert.True(Operators.GetItemValue(a, "missing", false).IsNull);
            Assert.False(Operators.offsetExists(a, "missing"));
            // Editing the deep copy must leave the source array unchanged.
            var copy = PhpValue.Create(a).DeepCopy().ArrayOrNull();
            copy.SetItemValue(7L, "changed");
            Assert.Equal("seven", a[7L].ToString());
        }

        [Fact]
        public void LooseComparisonIsPhp8()
        {
            // Under PHP 8, "" and "abc" are non-numeric, so they are compared as strings with "0"
            // and do not equal 0.
            Assert.True((PhpValue)"" != (PhpValue)0L);
            Assert.True((PhpValue)"0.00" == (PhpValue)0L);
            Assert.False((PhpValue)"abc" == (PhpValue)0L);
            // Null converts to "", so it equals "" but not "0".
            Assert.True(PhpValue.Null == "");
            Assert.False(PhpValue.Null == "0");
            Assert.True((PhpValue)"1e1" == "10");
            Assert.True(Comparison.Compare((PhpValue)"10", (PhpValue)"9") > 0);
            Assert.True(Comparison.Compare("", "!") < 0);
            // Non-numeric strings compare byte by byte, and '0' (48) sorts above '!' (33).
            Assert.True(Comparison.Compare("07/31/2023", "!") > 0);
            // intval truncates "1500.50" to 1500, which differs from the numeric value 1500.5.
            Assert.NotEqual(0, Comparison.Compare(Variables.intval("1500.50"), (PhpValue)"1500.50"));
        }

        [Fact]
        public void ArithmeticReadsNumericStrings()
        {
            Assert.Equal("13", PhpNumber.Add((PhpValue)"11", 2L).ToString());
            Assert.Equal("2.5", PhpNumber.Add((PhpValue)"1.5", (PhpValue)"1").ToString());
            // Only the leading numeric prefix "1" is read, because the comma ends the number.
            Assert.Equal("1", PhpNumber.Add((PhpValue)"1,234.56", 0L).ToString());
            Assert.Equal("250", PhpNumber.Multiply((PhpValue)"2.5", 100L).ToString());
            Assert.Equal(33333.333333333336, (double)(PhpNumber.Multiply((PhpValue)"1000", 100L) / (PhpValue)"3"));
            // Floats print with 14 significant digits, as the stub's discount percentage ("0.07" * 100) needs.
            Assert.Equal("7", PhpNumber.Multiply((PhpValue)"0.07", 100L).ToString());
            // With 14-digit precision, 0.1 + 0.2 prints as 0.3, and exponent form starts at 1e15
            // and below 0.0001.
            Assert.Equal(new[] { "0.3", "1500.5", "1.0E+15", "0.0001", "-1.0E-5" },
                new[] { ((PhpValue)(0.1 + 0.2)).ToString(), ((PhpValue)1500.5).ToString(), ((PhpValue)1e15).ToString(), ((PhpValue)0.0001).ToString(), ((PhpValue)(-0.00001)).ToString() });
        }

        [Fact]
        public void NumberFormatAndSprintfFormatAsPhp()
        {
            Assert.Equal("1,234.50", Strings.number_format(1234.5, 2, ".", ","));
            Assert.Equal("1.01", Strings.number_format(1.005, 2, ".", ","));
            // A value that rounds to zero prints without a minus sign.
            Assert.Equal("0.00", Strings.number_format(-0.001, 2, ".", ","));
            Assert.Equal("1234568", Strings.number_format(1234567.5, 0, ".", ""));
            // 333.33 * 1.1 is about 366.663, which rounds to 366.66.
            Assert.Equal(366.66, PhpMath.round(333.33 * 1.1, 2, PhpMath.RoundMode.HalfUp));
            // False formats as an empty string under %s.
            Assert.Equal("12-34-", Strings.sprintf(null, "%s-%s-%s", "12", "34", false));
            // A start past the end gives an empty string, while a length past the end is clipped.
            Assert.Equal("", Strings.substr("1234", 6, 2).ToString());
            Assert.Equal("34", Strings.substr("1234", 2, 5).ToString());
        }
    }
}
