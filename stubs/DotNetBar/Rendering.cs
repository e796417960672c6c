// Stands in for DevComponents DotNetBar (not to be had here): the global renderer, its colour tables
// and the style manager. Every table the callers walk is created up front, so no path meets a null.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using DevComponents.DotNetBar.Rendering;

namespace DevComponents.DotNetBar
{
    public static class GlobalManager
    {
        public static object Renderer { get; set; } = new Office2007Renderer();

        /// <summary>The colour table of the current renderer, as the controls read it.</summary>
        internal static Office2007ColorTable ColorTable => (Renderer as Office2007Renderer)?.ColorTable ?? new Office2007ColorTable();
    }

    /// <summary>Keeps the application style it is given.</summary>
    public class StyleManager : Component
    {
        public StyleManager(IContainer container)
        {
            container.Add(this);
        }

        /// <summary>
        /// ManagerStyle and MetroColorParameters are only stored in this stub, so the controls keep
        /// their look; in DotNetBar, setting the manager's style restyles the application's
        /// controls.
        /// </summary>
        public eStyle ManagerStyle { get; set; }
        public Metro.ColorTables.MetroColorGeneratorParameters MetroColorParameters { get; set; }
    }

    public class ColorScheme
    {
        public Color PanelBackground { get; set; }
    }
}

namespace DevComponents.DotNetBar.Metro.ColorTables
{
    public class MetroColorGeneratorParameters
    {
        /// <summary>
        /// Both colours are dropped and nothing is kept here, whereas DotNetBar's parameters hold
        /// them as the canvas and base colour from which the Metro colour tables are generated.
        /// </summary>
        public MetroColorGeneratorParameters(Color canvasColor, Color baseColor)
        {
        }
    }
}

namespace DevComponents.DotNetBar.Rendering
{
    public class Office2007Renderer
    {
        public Office2007ColorTable ColorTable { get; set; } = new Office2007ColorTable();
    }

    public class LinearGradientColorTable
    {
        public LinearGradientColorTable() { }

        public LinearGradientColorTable(Color start)
        {
            Start = start;
        }

        public Color Start { get; set; }
        public Color End { get; set; }
    }

    /// <summary>Colour tables found by name (or by position); a name not yet known gets a new table.</summary>
    public class ColorTableCollection<T> where T : new()
    {
        readonly List<KeyValuePair<string, T>> tables = new List<KeyValuePair<string, T>>();

        internal ColorTableCollection(params string[] names)
        {
            foreach (string n in names) tables.Add(new KeyValuePair<string, T>(n, new T()));
        }

        public T this[int index] => tables[index].Value;

        public T this[string name]
        {
            get
            {
                foreach (var t in tables)
                    if (t.Key == name) return t.Value;
                var table = new T();
                tables.Add(new KeyValuePair<string, T>(name, table));
                return table;
            }
        }
    }

    public class Office2007ColorTable
    {
        public ColorScheme LegacyColors { get; } = new ColorScheme();
        public SuperTabItemColorTable SuperTabItem { get; } = new SuperTabItemColorTable();
        public Office2007RibbonColorTable RibbonControl { get; } = new Office2007RibbonColorTable();
        public ColorTableCollection<Office2007RibbonTabItemColorTable> RibbonTabItemColors { get; } = new ColorTableCollection<Office2007RibbonTabItemColorTable>("Default");
        public Office2007FormColorTable Form { get; } = new Office2007FormColorTable();
        public ColorTableCollection<Office2007ButtonItemColorTable> ButtonItemColors { get; } = new ColorTableCollection<Office2007ButtonItemColorTable>("Orange", "OrangeWithBackground", "Blue");
        public Office2007DataGridViewColorTable DataGridView { get; } = new Office2007DataGridViewColorTable();
    }

    public class SuperTabItemColorTable
    {
        public SuperTabColorStates Default { get; } = new SuperTabColorStates();
    }

    public class SuperTabColorStates
    {
        public SuperTabItemStateColorTable Normal { get; } = new SuperTabItemStateColorTable();
        public SuperTabItemStateColorTable MouseOver { get; } = new SuperTabItemStateColorTable();
        public SuperTabItemStateColorTable Selected { get; } = new SuperTabItemStateColorTable();
        public SuperTabItemStateColorTable SelectedMouseOver { get; } = new SuperTabItemStateColorTable();
    }

    public class SuperTabItemStateColorTable
    {
        public Color Text { get; set; }
        public SuperTabLinearGradientColorTable Background { get; set; } = new SuperTabLinearGradientColorTable();
    }

    public class SuperTabLinearGradientColorTable
    {
        public Color[] Colors { get; set; } = new Color[0];
    }

    public class SuperTabPanelColorTable
    {
        public SuperTabPanelItemColorTable Default { get; set; } = new SuperTabPanelItemColorTable();
    }

    public class SuperTabPanelItemColorTable
    {
        public SuperTabLinearGradientColorTable Background { get; set; } = new SuperTabLinearGradientColorTable();
        public Color OuterBorder { get; set; }
    }

    public class Office2007RibbonColorTable
    {
        public LinearGradientColorTable TabsBackground { get; set; } = new LinearGradientColorTable();
        public LinearGradientColorTable OuterBorder { get; set; } = new LinearGradientColorTable();
    }

    public class Office2007RibbonTabItemColorTable
    {
        public Office2007RibbonTabItemStateColorTable Default { get; } = new Office2007RibbonTabItemStateColorTable();
        public Office2007RibbonTabItemStateColorTable MouseOver { get; } = new Office2007RibbonTabItemStateColorTable();
        public Office2007RibbonTabItemStateColorTable Selected { get; } = new Office2007RibbonTabItemStateColorTable();
        public Office2007RibbonTabItemStateColorTable SelectedMouseOver { get; } = new Office2007RibbonTabItemStateColorTable();
    }

    public class Office2007RibbonTabItemStateColorTable
    {
        public Color Text { get; set; }
        public LinearGradientColorTable Background { get; set; } = new LinearGradientColorTable();
        public LinearGradientColorTable OuterBorder { get; set; } = new LinearGradientColorTable();
    }

    public class Office2007FormColorTable
    {
        public Office2007FormStateColorTable Active { get; } = new Office2007FormStateColorTable();
        public Office2007FormStateColorTable Inactive { get; } = new Office2007FormStateColorTable();
    }

    public class Office2007FormStateColorTable
    {
        public LinearGradientColorTable CaptionTopBackground { get; set; } = new LinearGradientColorTable();
        public LinearGradientColorTable CaptionBottomBackground { get; set; } = new LinearGradientColorTable();
        public Color[] BorderColors { get; set; } = new Color[1];
        public Color CaptionText { get; set; }
    }

    public class Office2007ButtonItemColorTable
    {
        public Office2007ButtonItemStateColorTable Default { get; } = new Office2007ButtonItemStateColorTable();
        public Office2007ButtonItemStateColorTable MouseOver { get; } = new Office2007ButtonItemStateColorTable();
        public Office2007ButtonItemStateColorTable Pressed { get; } = new Office2007ButtonItemStateColorTable();
        public Office2007ButtonItemStateColorTable Checked { get; } = new Office2007ButtonItemStateColorTable();
    }

    public class Office2007ButtonItemStateColorTable
    {
        public Color Text { get; set; }
        public LinearGradientColorTable Background { get; set; } = new LinearGradientColorTable();
        public LinearGradientColorTable InnerBorder { get; set; } = new LinearGradientColorTable();
        public LinearGradientColorTable OuterBorder { get; set; } = new LinearGradientColorTable();
    }

    public class Office2007DataGridViewColorTable
    {
        public LinearGradientColorTable ColumnHeaderNormalBackground { get; set; } = new LinearGradientColorTable();
        public LinearGradientColorTable ColumnHeaderMouseOverBackground { get; set; } = new LinearGradientColorTable();
        public LinearGradientColorTable ColumnHeaderPressedBackground { get; set; } = new LinearGradientColorTable();
    }
}
