/*
 * Tests PublicFunction's time and date helpers with xUnit: hour and minute are read where the
 * pattern places them, a missing field, too-short text or non-number gives 0, and a date is
 * written into a pattern.
 */
using PCLinkMSChart;
using Xunit;

public class PublicFunctionTests
{
    [Fact]
    public void HourAndMinute_AreReadWhereThePatternHasThem()
    {
        // HH starts at index 11 of the pattern, so 19 is read from index 11 of the text.
        Assert.Equal(19, PublicFunction.transOSTime_Hour("2024/03/07 19:05", "yyyy/MM/dd HH:mm"));
        Assert.Equal(5, PublicFunction.transOSTime("19:05", "HH:mm"));
    }

    [Theory]
    [InlineData("19:05", "mm:ss")]  // the pattern has no "hh"
    [InlineData("1", "HH:mm")]      // the text is too short
    [InlineData("ab:05", "HH:mm")]  // the text is no number
    public void Hour_IsZeroWhenItCannotBeRead(string time, string pattern)
    {
        Assert.Equal(0, PublicFunction.transOSTime_Hour(time, pattern));
    }

    /// <summary>
    /// Each row breaks one thing: the pattern has no mm, the text ends before the minutes, or
    /// letters sit where mm is.
    /// </summary>
    [Theory]
    [InlineData("19:05", "HH:ss")]
    [InlineData("19:0", "HH:mm")]
    [InlineData("19:xy", "HH:mm")]
    public void Minute_IsZeroWhenItCannotBeRead(string time, string pattern)
    {
        Assert.Equal(0, PublicFunction.transOSTime(time, pattern));
    }

    [Fact]
    public void Date_FillsThePattern()
    {
        Assert.Equal("2024/03/07", PublicFunction.transOSDate(2024, 3, 7, "yyyy/MM/dd"));
    }
}
