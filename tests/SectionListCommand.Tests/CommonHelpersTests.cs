/*
 * Checks Common's static helpers against fixed inputs: mm/ft and degree/radian conversion, rebar
 * size and grade parsing, and the string trimming, number extraction and padding rules. The class
 * shares the "Common" collection with the dialog tests, which also set Common's static state.
 */
using System;
using SectionListCommand;
using Xunit;

namespace SectionListCommand.Tests
{
    /// <summary>Common's helpers: units, rebar and string rules.</summary>
    [Collection("Common")]
    public class CommonHelpersTests
    {
        [Fact]
        public void UnitsConvertBothWaysAndRoundOnlyWhenAsked()
        {
            Assert.Equal(1.0, Common.mm2ft(304.8), 12);
            Assert.Equal(609.6, Common.ft2mm(2, 0), 9);
            // A digit count of 3 rounds 333.3333 mm to 333.333, while 0 on the line above leaves
            // 609.6 unrounded.
            Assert.Equal(333.333, Common.ft2mm(333.3333 / 304.8, 3));
            Assert.Equal(0.001, Common.mm2ft(0.3048, 3));
            Assert.Equal(Math.PI / 2, Common.deg2rad(90), 12);
        }

        [Fact]
        public void RebarRulesReadSizesAndKinds()
        {
            Assert.Equal(16, Common.GetRebarSize("D16"));
            // An empty name or "D" with no digits gives size 0 rather than throwing.
            Assert.Equal(0, Common.GetRebarSize(""));
            Assert.Equal(0, Common.GetRebarSize("D"));
            Assert.Equal(125, Common.GetRebarKeisu("D25", 50), 9);
            Assert.Equal("SD", Common.GetRebarInitial("SD390"));
            Assert.Equal("D", Common.GetRebarInitial(""));
            Assert.Equal(48, Common.GetMageKei("D16", "SD345"));
            Assert.Equal(76, Common.GetMageKei("D19", "SD345"));
            Assert.Equal(174, Common.GetMageKei("D29", "SD490"));
        }

        [Fact]
        public void StringRulesParseTrimAndPad()
        {
            // Only the outer whitespace is removed, including the tab. The ideographic space
            // inside the text stays.
            Assert.Equal("a ,\u3000b", Common.NoSpc(" a ,\u3000b\t"));
            Assert.Equal("", Common.NoSpc(null));
            Assert.Equal(25, Common.GetIntegerFromString("SD25"));
            Assert.Equal(0, Common.GetIntegerFromString("abc"));
            Assert.Equal(12.7, Common.GetDoubleFromString("D12.7"));
            Assert.Equal(0, Common.GetDoubleFromString(null));
            Assert.Equal(" 12", Common.GetString2(12, 3));
            // 6.25 becomes "6.3" at width 3 with an empty pad, so the half goes up. The line above
            // pads 12 to width 3 with a leading space.
            Assert.Equal("6.3", Common.GetString2(6.25, 3, ""));
            Assert.True(Common.IsOdd(3, false));
            Assert.False(Common.IsOdd(3, true));
        }
    }
}
