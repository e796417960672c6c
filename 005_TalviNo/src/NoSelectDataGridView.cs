using DevComponents.DotNetBar.Controls;
using System.Windows.Forms;

namespace TalviNo
{
    /// <summary>
    /// A data grid view that when into full row select mode does not fill the entire background of cells with the selection color
    /// </summary>
    public class NoSelectDataGridView : DataGridViewX
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public NoSelectDataGridView() : base()
        {
            // UserPaint with AllPaintingInWmPaint skips the separate background erase, and
            // OptimizedDoubleBuffer draws off-screen first.
            SetStyle(ControlStyles.UserPaint
            | ControlStyles.AllPaintingInWmPaint
            | ControlStyles.OptimizedDoubleBuffer
            , true);           
        }

        /// <summary>
        /// Override the setting of a row being selected such that when in full row select mode does not fill the entire background of cells with the selection color
        /// </summary>
        /// <param name="i"></param>
        /// <param name="b"></param>
        protected override void SetSelectedRowCore(int i, bool b)
        {
            // In full-row mode the base call is skipped, so rows are never marked selected and
            // keep their normal colours. Other modes keep the base behaviour.
            if(SelectionMode!=DataGridViewSelectionMode.FullRowSelect)
            {
                base.SetSelectedRowCore(i, b);
            }
        }
    }
}
