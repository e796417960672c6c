// Stands in for DevComponents DotNetBar (not to be had here): the styled forms, plain Windows Forms forms.
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class OfficeForm : Form
    {
    }
}

namespace DevComponents.DotNetBar.Metro
{
    public class MetroForm : Form
    {
    }
}
