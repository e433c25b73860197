using System.Collections.Generic;
using TaskKit;
using Xunit;

public class ProgressCounterTests
{
    [Fact]
    public void ReportsRoundedPercentOncePerChange()
    {
        var counter = new ProgressCounter();
        var seen = new List<int>();
        counter.ProgressChanged += (s, p) => seen.Add(p);
        counter.Init(3);
        counter.Next(); counter.Next(); counter.Next();
        Assert.Equal(new[] { 33, 67, 100 }, seen);
    }
}
