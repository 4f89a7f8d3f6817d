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

    // Hand-made points where dome az = scope az + alt/2 and dome alt = scope alt. Each query
    // lies on the azimuth or altitude line of a corner, the other crossing being the far edge.
    [Fact]
    public void TargetInLineWithACornerIsInterpolated()
    {
        var map = new DomeMapPoint_Dll();
        map.init(4, 0);
        map.addPoint(false, 110, 55, 137.5, 55);
        map.addPoint(false, 120, 25, 132.5, 25);
        map.addPoint(false, 140, 50, 165, 50);
        map.addPoint(false, 150, 30, 165, 30);
        Point p = map.calculate(false, 120, 45, 1, 60);
        Assert.Equal(142.5, p.D_az, 6);
        Assert.Equal(45, p.D_alt, 6);
        p = map.calculate(false, 130, 30, 1, 60);
        Assert.Equal(145, p.D_az, 6);
        Assert.Equal(30, p.D_alt, 6);
    }

    [Fact]
    public void CornersWithOneDomeAzimuthGiveTheAltitudeToo()
    {
        var map = new DomeMapPoint_Dll();
        map.init(3, 0);
        map.addPoint(false, 190, 30, 200, 30);
        map.addPoint(false, 215, 35, 200, 35);
        map.addPoint(false, 198, 55, 200, 55);
        Point p = map.calculate(false, 200, 40, 1, 60);
        Assert.Equal(200, p.D_az);
        Assert.Equal(40, p.D_alt);
    }

    [Fact]
    public void TargetFarFromEveryPointGivesMinusOne()
    {
        Point p = Map().calculate(false, 3, 3, 5, 10);
        Assert.Equal(-1, p.D_az);
        Assert.Equal(-1, p.D_alt);
    }
}
