namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// The wait dialog PlanGenerationForm keeps a field for; nothing in the program shows it.
    /// </summary>
    public class WaitDialog : DevComponents.DotNetBar.Metro.MetroForm
    {
    }
}
