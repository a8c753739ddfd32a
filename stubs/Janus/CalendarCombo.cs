// Stand-in for Janus.Windows.CalendarCombo (Janus Systems' date picker): a DateTimePicker whose
// BindableValue is the date, or DBNull.Value when a Nullable picker is left empty (its check box
// cleared). Only the members the Client calls.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Janus.Windows.CalendarCombo
{
    public enum VisualStyle { Standard, VS2005, Office2003, Office2007 }
    public enum DateFormat { ShortDate, LongDate, NumericShort, DDMMYYYY, Custom }
    public enum EditStyle { DropDown, ComboButton, Calendar }
    public enum BorderStyle { None, Flat, Solid, Sizable }

    public class DropDownCalendar
    {
        public string Name { get; set; } = "";
        public int TabIndex { get; set; }
        public Point Location { get; set; }
        public Size Size { get; set; }
        public VisualStyle VisualStyle { get; set; }
    }

    public class CalendarCombo : DateTimePicker
    {
        DateFormat dateFormat = DateFormat.ShortDate;
        bool nullable, readOnly;

        public CalendarCombo() { Format = DateTimePickerFormat.Short; }

        public DropDownCalendar DropDownCalendar { get; } = new DropDownCalendar();
        public EditStyle EditStyle { get; set; }
        public BorderStyle BorderStyle { get; set; }
        /// <summary>
        /// The null and today button texts and their Show flags are only stored, and no such
        /// buttons appear. Emptying the date is done with the picker's check box, where the Janus
        /// drop-down shows null and today buttons.
        /// </summary>
        public string NullButtonText { get; set; } = "";
        public string TodayButtonText { get; set; } = "";
        public bool ShowNullButton { get; set; }
        public bool ShowTodayButton { get; set; }
        public bool Nullable { get => nullable; set { nullable = value; ShowCheckBox = value; } }
        public bool ReadOnly { get => readOnly; set { readOnly = value; Enabled = !value; } }

        public DateFormat DateFormat
        {
            get => dateFormat;
            set
            {
                dateFormat = value;
                if (value == DateFormat.DDMMYYYY) CustomFormat = "dd/MM/yyyy";
                Format = value == DateFormat.LongDate ? DateTimePickerFormat.Long
                    : value == DateFormat.Custom || value == DateFormat.DDMMYYYY ? DateTimePickerFormat.Custom : DateTimePickerFormat.Short;
            }
        }

        bool IsEmpty => ShowCheckBox && !Checked;

        public object BindableValue
        {
            get => IsEmpty ? (object)DBNull.Value : Value;
            set
            {
                if (value == null || value is DBNull) { ShowCheckBox = true; Checked = false; }
                else { Value = Convert.ToDateTime(value); if (ShowCheckBox) Checked = true; }
            }
        }

        public override string Text
        {
            get => IsEmpty ? "" : base.Text;
            set { if (string.IsNullOrEmpty(value)) BindableValue = null; else base.Text = value; }
        }
    }
}
