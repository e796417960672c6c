using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Baustellensicherung.Controls;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar.Controls;
using TalviNo;

namespace Baustellensicherung
{
/// <summary>
/// Holds one text block: its data row, the input controls that fill its placeholders, and the
/// labels, check box and text box that show it. The constructor sets no controls, so CheckBox,
/// labels, TextBox and DictText must all be assigned before any handler or SetVisible runs.
/// </summary>
public class Textbaustein
	{
		private bool bHideCheckbox;
		private List<TextbausteinInputComboBoxEx> lstCombos;
		private List<TextbausteinInputCheckBoxX> lstCheckBoxes;
		private List<TextbausteinInputTextBoxX> lstTextBoxes;
		private CheckBoxX cb;
		private DevComponents.DotNetBar.LabelX lblTitel;
		private DevComponents.DotNetBar.LabelX lblAbk;
		private bool setInvisibleIfNotChecked;
		private TextBoxX tb;
		private System.Drawing.Color DisabledForeColor =
			System.Drawing.Color.FromArgb(109, 109, 109);
		private System.Drawing.Color DisabledBackColor =
			System.Drawing.Color.FromArgb(240, 240, 240);

		public Textbaustein(BaustellensicherungDataSet.TextbausteinRow row, bool hideCB)
		{
			this.TextbausteinDataRow = row;
			this.bHideCheckbox = hideCB;
		}

		public List<TextbausteinInputComboBoxEx> LstCombos
		{
			get { return lstCombos; }

			set
			{
				this.lstCombos = value;
				foreach (TextbausteinInputComboBoxEx cmb in this.lstCombos)
				{
					// Clearing the selection before subscribing keeps this reset from firing the
					// handler, which would cast a null SelectedItem.
					cmb.SelectedIndex = -1;
					cmb.SelectedIndexChanged += Combo_SelectedIndexChanged;
				}
			}
		}

		private void Combo_SelectedIndexChanged(object sender, EventArgs e)
		{
			var cmb = (TextbausteinInputComboBoxEx) sender;
			// The items are expected to be DataRowViews with a "Text" column; the placeholder
			// index comes from the combo's Reihenfolge.
			var row = ((DataRowView) cmb.SelectedItem).Row;
			DictText[cmb.Reihenfolge] = row["Text"].ToString();
			this.SetText();
		}

		/// <summary>
		/// There can be any number of checkboxes in a single textbaustein
		/// </summary>
		public List<TextbausteinInputCheckBoxX> LstCheckBoxes
		{
			get { return lstCheckBoxes; }

			set
			{
				this.lstCheckBoxes = value;
				foreach (TextbausteinInputCheckBoxX cb in this.lstCheckBoxes)
				{
					// Unchecked before subscribing, so the reset does not write into DictText or
					// rebuild the text.
					cb.Checked = false;
					cb.CheckedChanged += CheckBox_CheckedChanged;
				}
			}
		}

		public List<TextbausteinInputTextBoxX> LstTextBoxes
		{
			get { return lstTextBoxes; }

			set
			{
				this.lstTextBoxes = value;
				foreach (TextbausteinInputTextBoxX tb in this.lstTextBoxes)
				{
					tb.TextChanged += TextBox_TextChanged;
				}
			}
		}

		private void TextBox_TextChanged(object sender, EventArgs e)
		{
			var tb = (TextbausteinInputTextBoxX) sender;
			if (!string.IsNullOrEmpty(tb.Text))
			{
				// An empty field shows "..." in place of the placeholder so the gap stays visible;
				// otherwise the trimmed text is used.
				DictText[tb.Reihenfolge] = tb.Text.Trim();
			}
			else
			{
				DictText[tb.Reihenfolge] = "...";
			}

			this.SetText();
		}

		public Dictionary<int, string> DictText { get; set; }

		private void CheckBox_CheckedChanged(object sender, EventArgs e)
		{
			var cb = (TextbausteinInputCheckBoxX) sender;
			if (cb.Checked)
			{
				DictText[cb.Reihenfolge] = cb.Text;
			}
			else
			{
				// Unchecking removes the check box's contribution entirely: its placeholder
				// becomes an empty string.
				DictText[cb.Reihenfolge] = "";
			}

			this.SetText();
		}

		// These are the settings of the TableLayoutPanel
		public TableLayoutPanelFlickerFree TLPSettings { get; set; }

		// These are the settings of the various controls
		public CheckBoxX CheckBox
		{
			get { return cb; }

			set
			{
				this.cb = value;
				this.cb.CheckedChanged += cb_CheckedChanged;
			}
		}

		public DevComponents.DotNetBar.LabelX TitleLabel
		{
			get { return lblTitel; }

			set { this.lblTitel = value; }
		}

		public DevComponents.DotNetBar.LabelX AbkLabel
		{
			get { return lblAbk; }

			set { this.lblAbk = value; }
		}

		/// <summary>
		/// If this is set to true, then the controls are set to INvisible
		/// (and may be overridden by SetInvisibleIfNotChecked()) if the checkbox is unchecked.
		/// If this is set to false, the controls are set to visible,
		/// and may have been set to invisible before.
		/// </summary>
		public bool SetInvisibleIfNotChecked
		{
			get { return setInvisibleIfNotChecked; }

			set
			{
				this.setInvisibleIfNotChecked = value;
				if (this.setInvisibleIfNotChecked)
				{
					// Requires CheckBox to be assigned first; turning the option on hides the
					// block at once if it is currently unchecked.
					SetVisible(cb.Checked);
				}
				else
				{
					SetVisible(true);
				}
			}
		}

		public TextBoxX TextBox
		{
			get { return tb; }

			set
			{
				this.tb = value;
				// The text box carries its data row in Tag so handlers working only with the
				// control can reach the block's row.
				this.tb.Tag = this.TextbausteinDataRow;
			}
		}

		public BaustellensicherungDataSet.TextbausteinRow TextbausteinDataRow { get; set; }

		public void SetVisible(bool visible)
		{
			// The CheckBox may need to be set to invisible
			if (visible && TextbausteinDataRow.Editierbar && !bHideCheckbox)
			{
				cb.Visible = true;
			}
			else
			{
				cb.Visible = false;
			}

			lblAbk.Visible = visible;
			lblTitel.Visible = visible;
			tb.Visible = visible;
			if (this.TLPSettings != null) TLPSettings.Visible = visible;
		}

		// Checkbox only happens when the textbaustein checkbox is available:
		private void cb_CheckedChanged(object sender, EventArgs e)
		{
			// Unchecking disables input but leaves DictText and the text unchanged; only the look
			// and, optionally, visibility change.
			if (this.TextBox != null)
				this.TextBox.Enabled = cb.Checked;
			if (this.TLPSettings != null)
				this.TLPSettings.Enabled = cb.Checked;
			if (cb.Checked)
			{
				this.lblAbk.ForeColor = System.Drawing.SystemColors.ControlText;
				this.lblAbk.BackColor = System.Drawing.Color.Transparent;
				this.lblTitel.ForeColor = System.Drawing.SystemColors.ControlText;
				this.lblTitel.BackColor = System.Drawing.Color.Transparent;
				if (this.TLPSettings != null)
					this.TLPSettings.BackColor = Utils.ColorInputBackground;
			}
			else
			{
				this.lblAbk.ForeColor = DisabledForeColor;
				this.lblAbk.BackColor = DisabledBackColor;
				this.lblTitel.ForeColor = DisabledForeColor;
				this.lblTitel.BackColor = DisabledBackColor;
				if (this.TLPSettings != null)
					this.TLPSettings.BackColor = DisabledBackColor;
			}

			// If we want to hide complete row if it is unchecked...
			// BUT: there may be a TLP in the control, which would then
			// be hidden. Therefore, for this option to work, we need
			// to set SetInvisibleIfNotChecked afterwards.
			if (this.setInvisibleIfNotChecked)
			{
				if (cb.Checked == false)
					SetVisible(false);
			}
		}

		internal void SetText()
		{
			var _text = TextbausteinDataRow.Text;

			// Each key n replaces every "{n}" in the row's template, e.g. key 2 with "links" turns
			// "Fahrstreifen {2}" into "Fahrstreifen links". Placeholders without an entry stay as
			// written.
			foreach (var kvp in DictText)
			{
				_text = _text.Replace("{" + kvp.Key.ToString() + "}", kvp.Value);
			}

			tb.Text = _text;
		}
	}
}
