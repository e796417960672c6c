// Stands in for DevComponents DotNetBar (not to be had here): style enums and ElementStyle,
// written from the calls in 002_Baustellensicherung and 005_TalviNo.
namespace DevComponents.DotNetBar
{
    public enum eDotNetBarStyle { StyleManagerControlled, Metro, Office2003, Office2007, Office2010, Office2013 }

    public enum eButtonColor { Flat, BlueWithBackground, OrangeWithBackground, MagentaWithBackground, Orange, Office2007WithBackground }

    public enum eButtonTextAlignment { Left, Center }

    public enum eCornerType { Square }

    /// <summary>Visual style description of a control part; kept as given.</summary>
    public class ElementStyle
    {
        public eCornerType CornerType { get; set; }
    }
}
