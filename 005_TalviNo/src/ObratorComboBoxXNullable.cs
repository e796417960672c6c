using DevComponents.DotNetBar;
using System;
using System.Data;
using System.Windows.Forms;
using DevComponents.DotNetBar.Controls;
using System.ComponentModel;

namespace TalviNo
{
    /// <summary>
    /// A combobox with a button that allows the user to set the value to nothing
    /// </summary>
    public partial class ObratorComboBoxXNullable : UserControl
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ObratorComboBoxXNullable()
        {
            InitializeComponent();
        }

        private void ResetButton_Click(object sender, EventArgs e)
        {
            // -1 clears the selection, which a DropDownList combo box gives the user no other way
            // to do.
            ComboBox.SelectedIndex = -1;

            // Raised after the clear, so handlers see no selected item. The event is null when
            // nobody subscribed.
            if (AfterResetButtonClicked != null)
            {
                this.AfterResetButtonClicked(this, new EventArgs());
            }
        }

        /// <summary>
        /// Gets the ComboBox
        /// </summary>
        [Category("Misc")]
        [Description("Gets the ComboBox")]
        public ComboBoxEx DataComboBox
        {
            // Same instance as the public ComboBox field.
            get { return ComboBox; }
        }

        /// <summary>
        /// Occurs after the reset button was clicked
        /// </summary>
        [Category("Misc")]
        [Description("Occurs after the reset button was clicked")]
        public event EventHandler AfterResetButtonClicked;


        /// <summary>
        /// Sets the ComboBox data source
        /// </summary>
        /// <param name="bs_dataSource"></param>
        /// <param name="displayMember"></param>
        /// <param name="valueMember"></param>
        /// <param name="dataBindingMember"></param>
        /// <param name="bs_dataBinding"></param>
        public void SetComboBoxDataSource(BindingSource bs_dataSource, string displayMember, string valueMember, string dataBindingMember = null, BindingSource bs_dataBinding = null)
        {
            this.ComboBox.DataSource = bs_dataSource;

            this.ComboBox.DisplayMember = displayMember;
            this.ComboBox.ValueMember = valueMember;

            // Without a binding member only the item list is set. With a member, an earlier
            // SelectedValue binding is replaced by the new one.
            if (!String.IsNullOrEmpty(dataBindingMember))
            {
                Binding existingBinding = this.ComboBox.DataBindings["SelectedValue"];
                if (existingBinding != null)
                {
                    this.ComboBox.DataBindings.Remove(existingBinding);
                }
                // Formatting enabled lets the binding convert between the bound column's type and
                // SelectedValue.
                this.ComboBox.DataBindings.Add(new Binding("SelectedValue", bs_dataBinding, dataBindingMember, true));
            }
        }

        /// <summary>
        /// Sets the ComboBox data source
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="displayMember"></param>
        /// <param name="valueMember"></param>
        /// <param name="dataBindingMember"></param>
        /// <param name="bs_dataBinding"></param>
        public void SetComboBoxDataSource(DataTable dt, string displayMember, string valueMember, string dataBindingMember = null, BindingSource bs_dataBinding = null)
        {
            this.ComboBox.DataSource = dt;

            this.ComboBox.DisplayMember = displayMember;
            this.ComboBox.ValueMember = valueMember;

            if (!String.IsNullOrEmpty(dataBindingMember))
            {
                Binding existingBinding = this.ComboBox.DataBindings["SelectedValue"];
                if (existingBinding != null)
                {
                    this.ComboBox.DataBindings.Remove(existingBinding);
                }
                this.ComboBox.DataBindings.Add(new Binding("SelectedValue", bs_dataBinding, dataBindingMember, true));
            }
        }


    }
}
