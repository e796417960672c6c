// Stands in for DevComponents DotNetBar (not to be had here): the styled forms (plain Windows Forms
// forms), the message box and the localization of the library's own texts.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class OfficeForm : Form
    {
    }

    public class Office2007RibbonForm : Form
    {
    }

    public class LocalizeEventArgs : EventArgs
    {
        internal LocalizeEventArgs(string key)
        {
            Key = key;
        }

        public string Key { get; }
        public string LocalizedValue { get; set; }
        public bool Handled { get; set; }
    }

    public static class DotNetBarManager
    {
        public delegate void LocalizeStringEventHandler(object sender, LocalizeEventArgs e);
    }

    /// <summary>Keys of the library's own texts; LocalizeString lets the application replace them.</summary>
    public static class LocalizationKeys
    {
        public const string MessageBoxYesButton = "MessageBoxYesButton";
        public const string MessageBoxNoButton = "MessageBoxNoButton";
        public const string MessageBoxCancelButton = "MessageBoxCancelButton";
        public const string MonthCalendarTodayButtonText = "MonthCalendarTodayButtonText";
        public const string MonthCalendarClearButtonText = "MonthCalendarClearButtonText";
        public const string TimeSelectorClearButton = "TimeSelectorClearButton";
        public const string TimeSelectorHourLabel = "TimeSelectorHourLabel";
        public const string TimeSelectorMinuteLabel = "TimeSelectorMinuteLabel";

        public static event DotNetBarManager.LocalizeStringEventHandler LocalizeString;

        /// <summary>The text for a key: the application's, if a LocalizeString handler gives one, else the default.</summary>
        internal static string Localize(string key, string defaultText)
        {
            var e = new LocalizeEventArgs(key) { LocalizedValue = defaultText };
            LocalizeString?.Invoke(null, e);
            return e.Handled ? e.LocalizedValue : defaultText;
        }
    }

    /// <summary>A message box that shows markup as plain text with clickable links.</summary>
    public static class MessageBoxEx
    {
        public static FormStartPosition DefaultStartPosition { get; set; } = FormStartPosition.CenterScreen;
        public static event MarkupLinkClickEventHandler MarkupLinkClick;

        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon)
        {
            return Show(null, text, caption, buttons, icon);
        }

        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon)
        {
            using (var form = new Form { Text = caption, FormBorderStyle = FormBorderStyle.FixedDialog, MinimizeBox = false, MaximizeBox = false,
                ShowInTaskbar = false, StartPosition = owner == null && DefaultStartPosition == FormStartPosition.CenterParent ? FormStartPosition.CenterScreen : DefaultStartPosition,
                AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, Padding = new Padding(10) })
            {
                var layout = new TableLayoutPanel { AutoSize = true, ColumnCount = 2, Dock = DockStyle.Fill };
                Icon systemIcon = IconOf(icon);
                if (systemIcon != null)
                    layout.Controls.Add(new PictureBox { Image = systemIcon.ToBitmap(), Size = new Size(32, 32), Margin = new Padding(0, 0, 10, 0) }, 0, 0);
                layout.Controls.Add(MessageLabel(text), 1, 0);

                var buttonRow = new FlowLayoutPanel { AutoSize = true, WrapContents = false, FlowDirection = FlowDirection.RightToLeft, Dock = DockStyle.Fill, Margin = new Padding(0, 10, 0, 0) };
                var results = ResultsOf(buttons);
                for (int i = results.Count - 1; i >= 0; i--)
                {
                    var button = new Button { Text = TextOf(results[i]), DialogResult = results[i], AutoSize = true, MinimumSize = new Size(75, 23) };
                    buttonRow.Controls.Add(button);
                    if (i == 0) form.AcceptButton = button;
                    if (results[i] == DialogResult.Cancel || results.Count == 1) form.CancelButton = button;
                }
                layout.Controls.Add(buttonRow, 0, 1);
                layout.SetColumnSpan(buttonRow, 2);
                form.Controls.Add(layout);
                form.Shown += (s, e) => ((Button)form.AcceptButton).Focus();
                return form.ShowDialog(owner);
            }
        }

        static LinkLabel MessageLabel(string markup)
        {
            List<Markup.Link> links;
            var label = new LinkLabel { Text = Markup.ToPlainText(markup ?? "", out links), AutoSize = true, MaximumSize = new Size(500, 0) };
            label.Links.Clear();
            foreach (Markup.Link link in links)
                label.Links.Add(link.Start, link.Length, link.HRef);
            label.LinkClicked += (s, e) =>
                MarkupLinkClick?.Invoke(label, new MarkupLinkClickEventArgs(e.Link.LinkData as string));
            return label;
        }

        static List<DialogResult> ResultsOf(MessageBoxButtons buttons)
        {
            switch (buttons)
            {
                case MessageBoxButtons.OKCancel: return new List<DialogResult> { DialogResult.OK, DialogResult.Cancel };
                case MessageBoxButtons.YesNo: return new List<DialogResult> { DialogResult.Yes, DialogResult.No };
                case MessageBoxButtons.YesNoCancel: return new List<DialogResult> { DialogResult.Yes, DialogResult.No, DialogResult.Cancel };
                case MessageBoxButtons.RetryCancel: return new List<DialogResult> { DialogResult.Retry, DialogResult.Cancel };
                case MessageBoxButtons.AbortRetryIgnore: return new List<DialogResult> { DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore };
                default: return new List<DialogResult> { DialogResult.OK };
            }
        }

        static string TextOf(DialogResult result)
        {
            switch (result)
            {
                case DialogResult.Yes: return LocalizationKeys.Localize(LocalizationKeys.MessageBoxYesButton, "Yes");
                case DialogResult.No: return LocalizationKeys.Localize(LocalizationKeys.MessageBoxNoButton, "No");
                case DialogResult.Cancel: return LocalizationKeys.Localize(LocalizationKeys.MessageBoxCancelButton, "Cancel");
                // Only Yes, No and Cancel pass through LocalizeString in this stub; OK, Retry,
                // Abort and Ignore show the DialogResult name untranslated, whereas DotNetBar also
                // offers localization keys for those buttons.
                default: return result.ToString();
            }
        }

        static Icon IconOf(MessageBoxIcon icon)
        {
            switch (icon)
            {
                case MessageBoxIcon.Error: return SystemIcons.Error;
                case MessageBoxIcon.Warning: return SystemIcons.Warning;
                case MessageBoxIcon.Information: return SystemIcons.Information;
                case MessageBoxIcon.Question: return SystemIcons.Question;
                default: return null;
            }
        }
    }
}

namespace DevComponents.DotNetBar.Metro
{
    public class MetroForm : Form
    {
    }
}
