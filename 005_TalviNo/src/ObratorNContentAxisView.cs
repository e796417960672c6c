using System;
using System.Linq;
using System.Windows.Forms;
using Nevron.Chart;
using Nevron.GraphicsCore;

namespace TalviNo
{
	/// <summary>
	/// This class is need because a NContentAxis cannot include an arbitrary value.
	/// To visualize the main diagram the axis must range from 0 to 100%, but to show a target value at the right place
	/// this class ensures that this value can be leaded to the axis to extend its range if needed.
	/// </summary>
	[Serializable]
	public class ObratorNContentAxisView : NContentAxisView
	{
		/// <summary>
		/// This value will always included in the range of the axis.
		/// </summary>
		public double ValueToInclude { get; set; }

		/// <summary>
		/// If true, the begin of the range will equals the ValueToInclude if it's smaller than this value.
		/// </summary>
		public bool ForceRangeBegin { get; set; }

		/// <summary>
		/// startVal becomes ValueToInclude. ForceRangeBegin starts off, so by default the range is
		/// only extended and never clipped.
		/// </summary>
		public ObratorNContentAxisView(double startVal)
		{
			ValueToInclude = startVal;
			ForceRangeBegin = false;
		}

		/// <summary>
		/// Gets the view range a content axis is configured to show for the specified data range.
		/// </summary>
		/// <param name="range">A data range of double which will be used for obtaining the view range.</param>
		/// <param name="isZoomed">When this method returns, this parameter will be set to a value indicating whether the data range is zoomed. Passed uninitialized.</param>
		/// <returns>The view range a content axis is configured to show for the specified data range.</returns>
		public override NRange1DD GetViewRange(NRange1DD range, ref bool isZoomed)
		{
			// The base range is computed first and adjusted only when not zoomed, so a user zoom
			// is never overridden.
			range = base.GetViewRange(range, ref isZoomed);

			if (!isZoomed)
			{
				range.Normalize(); // Because range.Begin may be bigger than range.End!?

				// Only one side moves. With a data range of 0..100, a value of 120 gives 0..120,
				// -10 gives -10..100, and 50 leaves the range unchanged.
				if (range.Begin > ValueToInclude)
					range.Begin = ValueToInclude;
				else if (range.End < ValueToInclude)
					range.End = ValueToInclude;
				// This runs after the extension and raises the begin up to the value: 0..100 with
				// a value of 20 gives 20..100.
				if (ForceRangeBegin && range.Begin < ValueToInclude)
					range.Begin = ValueToInclude;
			}

			return range;
		}
	}

    /// <summary>
    /// Diese Grid-Komponente benützt eine Datenquelle, z.B. für Funktionsauswahlen und das damit verbundene Label.
    /// </summary>
    public class DataBoundGridComboBoxExEditControl : DevComponents.DotNetBar.SuperGrid.GridComboBoxExEditControl
    {
		#region constructor

		/// <summary>
		/// Creates a new instance of one GridComboBoxExEditControl.
		/// </summary>
		/// <param name="_bs">Die Data Source.</param>
		/// <param name="_valueMember">Der Name des Spalte, deren Werte den Wert anzeigen.</param>
		/// <param name="_displayMember">Der Name des Spalte, deren Werte angezeigt werden.</param>
		public DataBoundGridComboBoxExEditControl(BindingSource _bs, string _valueMember, string _displayMember)
        {
            this.DataSource = _bs;
            this.DisplayMember = _displayMember;
            this.ValueMember = _valueMember;
            this.FocusCuesEnabled = false;
            // DropDownList limits the cell to entries of the data source. The stored value comes
            // from the ValueMember column and the shown text from DisplayMember.
            this.DropDownStyle = ComboBoxStyle.DropDownList;
        }

        /// <summary>
        /// Creates a new instance of one GridComboBoxExEditControl.
        /// </summary>
        /// <param name="_dt">Die Data Source.</param>
        /// <param name="_valueMember">Der Name des Spalte, deren Werte den Wert anzeigen.</param>
        /// <param name="_displayMember">Der Name des Spalte, deren Werte angezeigt werden.</param>
        public DataBoundGridComboBoxExEditControl(System.Data.DataTable _dt, string _valueMember, string _displayMember)
        {
            this.DataSource = _dt;
            this.DisplayMember = _displayMember;
            this.ValueMember = _valueMember;
            this.FocusCuesEnabled = false;
            this.DropDownStyle = ComboBoxStyle.DropDownList;
        }
		#endregion
	}
}
