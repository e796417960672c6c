using DevComponents.DotNetBar.Controls;
using TalviNo;

namespace Baustellensicherung.Controls
{
    // Input controls of a text block in BescheidAntragForm. Reihenfolge is the index of the
    // placeholder the input fills; IDTextbausteinEingabe the TextbausteinEingabe row it stands for.

    public class TextbausteinInputComboBoxEx : ToolTipComboBoxEx
    {
        public int Reihenfolge { get; set; }

        /// <summary>
        /// The ID of the chosen item (the combo's values are the TextbausteinEingabe IDs); -1 while
        /// none is chosen.
        /// </summary>
        public int IDTextbausteinEingabe => SelectedValue as int? ?? -1;
    }

    public class TextbausteinInputCheckBoxX : CheckBoxX
    {
        public int Reihenfolge { get; set; }
        public long IDTextbausteinEingabe { get; set; }
    }

    public class TextbausteinInputTextBoxX : TextBoxX
    {
        public int Reihenfolge { get; set; }
        public long IDTextbausteinEingabe { get; set; }
    }
}
