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

    [Fact]
    public void SubCounterFillsTheParentsCurrentStep()
    {
        var counter = new ProgressCounter();
        var seen = new List<int>();
        counter.ProgressChanged += (s, p) => seen.Add(p);
        counter.Init(2);
        counter.Next();
        var sub = counter.CreateSubCounter();
        sub.Init(2);
        sub.Next(); sub.Next();
        counter.Next();
        Assert.Equal(new[] { 50, 75, 100 }, seen);
        Assert.Throws<System.InvalidOperationException>(() => sub.Init(1));
    }
}
