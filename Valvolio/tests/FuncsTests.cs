/*
 * Checks that AssembleFileName adds a separator and a dot only for a non-empty directory and
 * extension.
 */
using Valvolio;
using Xunit;

public class FuncsTests
{
    [Fact]
    public void AssembleFileNameJoinsPathNodeAndExtension()
    {
        Assert.Equal(@"C:\docs\SpCash.dat", Funcs.AssembleFileName(@"C:\docs", "SpCash", "dat"));
        Assert.Equal("SpCash", Funcs.AssembleFileName("", "SpCash", ""));
    }
}
