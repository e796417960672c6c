using SydeLio;
using Baustellensicherung.Properties;
using Baustellensicherung.ToolWindow;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar.Metro;
using DevComponents.DotNetBar.Rendering;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.DotNetBar.SuperGrid.Style;
using DevComponents.DotNetBar.TabStrip;
using GMap.NET;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.Tables;
using MigraDoc.Rendering;
using PdfSharp.Pdf;
using System.Windows.Forms;
using System.Drawing.Design;
using Devart.Data.SQLite;
using static Baustellensicherung.PlanGenerationForm;
using System.Net.Mail;
using static MigraDoc.DocumentObjectModel.Tables.Cell;
using static System.Net.Mime.MediaTypeNames;
using System.Security.Cryptography;
using System.Drawing.Drawing2D;
using System.Collections.Concurrent;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm : DevComponents.DotNetBar.Office2007RibbonForm
    {
    }
}
