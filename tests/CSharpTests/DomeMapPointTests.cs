using DomeMapPoint_Org;
using Xunit;

public class DomeMapPointTests
{
    // Three points where dome az = scope az + alt/2 + 10 and dome alt = scope alt, one at the
    // zenith and one whose dome az lies across the 0/360 seam.
    static DomeMapPoint_Dll Map()
    {
        var map = new DomeMapPoint_Dll();
        map.init(5, 0);
        map.addPoint(false, 100, 20, 120, 20);
        map.addPoint(false, 140, 25, 162.5, 25);
        map.addPoint(false, 118, 60, 158, 60);
        map.addPoint(false, 350, 20, 5, 20);
        map.addPoint(false, 200, 90, 210, 90);
        return map;
    }

    [Fact]
    public void StoredPointComesBackAsStored()
    {
        Point p = Map().calculate(false, 200, 90, 1, 30);
        Assert.Equal(210, p.D_az);
        Assert.Equal(90, p.D_alt);
        Assert.Equal(5, Map().calculate(false, 350, 20, 1, 30).D_az);
    }

    [Fact]
    public void TargetInsideThreePointsIsInterpolated()
    {
        Point p = Map().calculate(false, 120, 32, 1, 60);
        Assert.Equal(146, p.D_az, 6);
        Assert.Equal(32, p.D_alt, 6);
    }

    [Fact]
    public void TargetFarFromEveryPointGivesMinusOne()
    {
        Point p = Map().calculate(false, 3, 3, 5, 10);
        Assert.Equal(-1, p.D_az);
        Assert.Equal(-1, p.D_alt);
    }
}
