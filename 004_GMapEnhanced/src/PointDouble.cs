/*
 * Mutable value type holding X and Y as doubles, with a ToString that prints both values.
 */
namespace GMapEnhanced;

public struct PointDouble
{
    private double x;

    private double y;

    public PointDouble(double _x, double _y)
    {
        x = _x;
        y = _y;
    }

    public double X
    {
        get { return x; }
        set { x = value; }
    }

    public double Y
    {
        get { return y; }
        set { y = value; }
    }

    /// <summary>
    /// Formats as "x: 1.5, y: 2" using the current culture's number format.
    /// </summary>
    public override string ToString()
    {
        return $"x: {x}, y: {y}";
    }
}
