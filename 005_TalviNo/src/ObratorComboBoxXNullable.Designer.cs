namespace TalviNo
{
    partial class ObratorComboBoxXNullable
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.ComboBox = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            this.ResetButton = new DevComponents.DotNetBar.ButtonX();
            this.SuspendLayout();
            // 
            // ComboBox
            // 
            this.ComboBox.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBox.DisplayMember = "Text";
            this.ComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBox.FocusCuesEnabled = false;
            this.ComboBox.FormattingEnabled = true;
            this.ComboBox.ItemHeight = 15;
            this.ComboBox.Location = new System.Drawing.Point(0, 0);
            this.ComboBox.Name = "ComboBox";
            this.ComboBox.Size = new System.Drawing.Size(179, 21);
            this.ComboBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ComboBox.TabIndex = 0;
            // 
            // ResetButton
            // 
            this.ResetButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.ResetButton.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.ResetButton.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat;
            this.ResetButton.FocusCuesEnabled = false;
            this.ResetButton.Location = new System.Drawing.Point(180, 0);
            this.ResetButton.Name = "ResetButton";
            this.ResetButton.Size = new System.Drawing.Size(20, 21);
            this.ResetButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ResetButton.Symbol = "\uF00D";
            this.ResetButton.SymbolColor = System.Drawing.Color.Red;
            this.ResetButton.SymbolSize = 12F;
            this.ResetButton.TabIndex = 1;
            this.ResetButton.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.ResetButton.Click += new System.EventHandler(this.ResetButton_Click);
            // 
            // ObratorComboBoxXNullable
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.ResetButton);
            this.Controls.Add(this.ComboBox);
            this.MaximumSize = new System.Drawing.Size(4000, 21);
            this.Name = "ObratorComboBoxXNullable";
            this.Size = new System.Drawing.Size(200, 21);
            this.ResumeLayout(false);

        }

        #endregion

        /// <summary>
        /// The combobox
        /// </summary>
        public DevComponents.DotNetBar.Controls.ComboBoxEx ComboBox;
        /// <summary>
        /// The reset button
        /// </summary>
        public DevComponents.DotNetBar.ButtonX ResetButton;
    }
}
