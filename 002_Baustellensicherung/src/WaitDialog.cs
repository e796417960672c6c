using Baustellensicherung.Utilities;

namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// Shown while longer work runs; it has no buttons and is closed by its owner.
    /// </summary>
    public partial class WaitDialog : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        public WaitDialog()
        {
            InitializeComponent();

            this.Icon = Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS";
        }
    }
}
