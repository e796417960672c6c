// Stands in for DevComponents DotNetBar (not to be had here): the input editors, built on
// NumericUpDown and DateTimePicker, and the combo box item.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;

namespace DevComponents.Editors
{
    /// <summary>
    /// The numeric inputs keep their value in NumericUpDown's decimal, so DoubleInput is clamped to
    /// a narrower range than a double. DateTimeInput is a DateTimePicker that only stores
    /// AllowEmptyState, ButtonDropDown and its MonthCalendar settings, so it always holds a date
    /// and drops down the picker's own calendar.
    /// </summary>
    public enum eDateTimePickerFormat { Short, Custom }

    /// <summary>An entry of a ComboBoxEx, shown by its Text (and Image).</summary>
    public class ComboItem
    {
        public string Text { get; set; }
        public Image Image { get; set; }
        public StringAlignment TextLineAlignment { get; set; }

        public override string ToString()
        {
            return Text;
        }
    }

    /// <summary>
    /// Common part of IntegerInput and DoubleInput: a NumericUpDown that may be empty (ValueObject null),
    /// formats its value with DisplayFormat and can show clear and custom buttons. It starts empty while
    /// AllowEmptyState (true unless set) allows it.
    /// </summary>
    public abstract class NumericInputBase : NumericUpDown
    {
        bool isEmpty;
        bool allowEmptyState = true;
        bool showUpDown;
        string displayFormat;
        bool updatingText;

        protected NumericInputBase()
        {
            ShowUpDown = false;
            ButtonCustom.Attach(this, (s, e) => ButtonCustomClick?.Invoke(this, e));
            ButtonClear.Attach(this, (s, e) => ValueObject = null);
            ButtonClear.Text = "x";
            ValueObject = null;
        }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonClear { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonCustom { get; } = new InputButtonSettings();
        public InputButtonSettings ButtonFreeText { get; } = new InputButtonSettings();
        public bool AllowEmptyState
        {
            get { return allowEmptyState; }
            set { allowEmptyState = value; isEmpty &= value; UpdateEditText(); }
        }

        public event EventHandler ButtonCustomClick;
        public event EventHandler ValueObjectChanged;

        public string DisplayFormat
        {
            get { return displayFormat; }
            set { displayFormat = value; UpdateEditText(); }
        }

        public bool ShowUpDown
        {
            get { return showUpDown; }
            set
            {
                showUpDown = value;
                foreach (Control c in Controls)
                    if (!(c is TextBoxBase) && !(c is Button)) c.Visible = value;
            }
        }

        /// <summary>The value, or null while the input is empty.</summary>
        [Bindable(true)]
        public object ValueObject
        {
            // base.Value takes the typed text first, which may empty the input
            get { decimal value = base.Value; return isEmpty ? null : ToValueObject(value); }
            set
            {
                if (value == null || value == DBNull.Value)
                {
                    if (isEmpty) return;
                    isEmpty = true;
                    UpdateEditText();
                    ValueObjectChanged?.Invoke(this, EventArgs.Empty);
                }
                else SetDecimal(Convert.ToDecimal(value, CultureInfo.CurrentCulture));
            }
        }

        internal abstract object ToValueObject(decimal value);

        internal decimal GetDecimal()
        {
            return base.Value;
        }

        internal void SetDecimal(decimal v)
        {
            v = Math.Max(Minimum, Math.Min(Maximum, v));
            bool wasEmpty = isEmpty;
            isEmpty = false;
            if (base.Value != v) base.Value = v;
            else if (wasEmpty)
            {
                UpdateEditText();
                ValueObjectChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        internal static decimal ToDecimal(double d)
        {
            // A cast to decimal throws OverflowException for a double beyond decimal's range, so
            // the value is first clamped to ±7.9e27. For example, double.MaxValue becomes 7.9e27.
            // DotNetBar's DoubleInput keeps the full double range.
            const double limit = 7.9e27;
            return (decimal)Math.Max(-limit, Math.Min(limit, d));
        }

        protected override void OnValueChanged(EventArgs e)
        {
            isEmpty = false;
            base.OnValueChanged(e);
            ValueObjectChanged?.Invoke(this, e);
        }

        protected override void UpdateEditText()
        {
            updatingText = true;
            if (isEmpty) Text = "";
            else if (!string.IsNullOrEmpty(displayFormat)) Text = base.Value.ToString(displayFormat, CultureInfo.CurrentCulture);
            else base.UpdateEditText();
            updatingText = false;
            UserEdit = false;
        }

        // Mono's NumericUpDown only rewrites the text when it loses the focus; the typed text counts, as on .NET
        protected override void OnLostFocus(EventArgs e)
        {
            if (UserEdit) ValidateEditText();
            base.OnLostFocus(e);
        }

        protected override void ValidateEditText()
        {
            if (updatingText) return;
            UserEdit = false;
            if (string.IsNullOrWhiteSpace(Text) && AllowEmptyState) ValueObject = null;
            // a number typed into an empty input counts, also one equal to the value kept while empty
            else if (decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, out decimal typed)) SetDecimal(typed);
            else UpdateEditText();
        }
    }

    public class IntegerInput : NumericInputBase
    {
        public IntegerInput()
        {
            Minimum = int.MinValue;
            Maximum = int.MaxValue;
        }

        public new int Value { get { return (int)GetDecimal(); } set { SetDecimal(value); } }
        internal override object ToValueObject(decimal value) { return (int)value; }
        public int MinValue { get { return (int)Minimum; } set { Minimum = value; } }
        public int MaxValue { get { return (int)Maximum; } set { Maximum = value; } }
    }

    public class DoubleInput : NumericInputBase
    {
        public DoubleInput()
        {
            Minimum = ToDecimal(double.MinValue);
            Maximum = ToDecimal(double.MaxValue);
            DecimalPlaces = 2;
        }

        public new double Value { get { return (double)GetDecimal(); } set { SetDecimal(ToDecimal(value)); } }
        internal override object ToValueObject(decimal value) { return (double)value; }
        public double MinValue { get { return (double)Minimum; } set { Minimum = ToDecimal(value); } }
        public double MaxValue { get { return (double)Maximum; } set { Maximum = ToDecimal(value); } }
        public new double Increment { get { return (double)base.Increment; } set { base.Increment = ToDecimal(value); } }
    }
}

namespace DevComponents.Editors.DateTimeAdv
{
    public enum eDateTimeSelectorVisibility { DateSelector, TimeSelector }
    public enum eTimeSelectorFormat { Hour12, Hour24 }

    /// <summary>Settings of the calendar that drops down from a DateTimeInput.</summary>
    public class MonthCalendarItem
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle CommandsBackgroundStyle { get; } = new ElementStyle();
        public ElementStyle NavigationBackgroundStyle { get; } = new ElementStyle();
        public Size CalendarDimensions { get; set; }
        public bool ClearButtonVisible { get; set; }
        public bool TodayButtonVisible { get; set; }
        public DateTime DisplayMonth { get; set; }
        public DayOfWeek FirstDayOfWeek { get; set; }
        public bool Visible { get; set; } = true;
    }

    /// <summary>A DateTimePicker; a value outside MinDate..MaxDate is moved to the nearest bound.</summary>
    public class DateTimeInput : DateTimePicker, ISupportInitialize
    {
        eDateTimePickerFormat format;
        eDateTimeSelectorVisibility selectorVisibility;
        eTimeSelectorFormat timeFormat = eTimeSelectorFormat.Hour24;

        public DateTimeInput()
        {
            base.Format = DateTimePickerFormat.Short;
        }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public InputButtonSettings ButtonDropDown { get; } = new InputButtonSettings();
        /// <summary>
        /// These calendar settings are never applied to the picker's drop-down calendar, unlike
        /// DotNetBar, which shows them.
        /// </summary>
        public MonthCalendarItem MonthCalendar { get; } = new MonthCalendarItem();
        /// <summary>
        /// Only stored: this picker can never be empty, whereas DotNetBar's DateTimeInput can be
        /// left without a value when this is true. Setting IsPopupCalendarOpen opens nothing here.
        /// </summary>
        public bool AllowEmptyState { get; set; }
        public bool IsPopupCalendarOpen { get; set; }
        public eDotNetBarStyle Style { get; set; }

        public new DateTime Value
        {
            get { return base.Value; }
            set { base.Value = value < MinDate ? MinDate : value > MaxDate ? MaxDate : value; }
        }

        public new eDateTimePickerFormat Format
        {
            get { return format; }
            set { format = value; ApplyFormat(); }
        }

        public eDateTimeSelectorVisibility DateTimeSelectorVisibility
        {
            get { return selectorVisibility; }
            set { selectorVisibility = value; ApplyFormat(); }
        }

        public eTimeSelectorFormat TimeSelectorTimeFormat
        {
            get { return timeFormat; }
            set { timeFormat = value; ApplyFormat(); }
        }

        void ApplyFormat()
        {
            bool timeOnly = format == eDateTimePickerFormat.Custom && selectorVisibility == eDateTimeSelectorVisibility.TimeSelector;
            base.Format = timeOnly ? DateTimePickerFormat.Custom : DateTimePickerFormat.Short;
            CustomFormat = timeFormat == eTimeSelectorFormat.Hour24 ? "HH:mm" : "hh:mm tt";
            ShowUpDown = timeOnly;
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
