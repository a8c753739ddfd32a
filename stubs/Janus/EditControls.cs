// Stand-in for Janus.Windows.EditControls and Janus.Windows.UI (Janus Systems' Windows Forms
// controls): each control is the Windows Forms control it resembles, with the few extra members
// the Client sets. Only the members the Client calls.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Janus.Windows.UI
{
    public enum VisualStyle { Standard, VS2005, Office2003, Office2007 }
    public enum TriState { Empty, True, False }
}

namespace Janus.Windows.UI.Dock
{
    public enum PanelVisualStyle { Standard, VS2005, Office2003, Office2007 }
}

namespace Janus.Windows.EditControls
{
    using Janus.Windows.UI;

    public class UIFormatStyle
    {
        public TriState FontBold { get; set; }
        public int Alpha { get; set; }
    }

    public class UIButton : Button
    {
        static readonly ToolTip tips = new ToolTip();
        Icon icon;
        Size imageSize = new Size(16, 16);
        string toolTipText = "";

        public string ToolTipText { get => toolTipText; set { toolTipText = value ?? ""; tips.SetToolTip(this, toolTipText); } }
        public Icon Icon { get => icon; set { icon = value; Image = value == null ? null : new Icon(value, imageSize).ToBitmap(); } }
        public Size ImageSize { get => imageSize; set { imageSize = value; Icon = icon; } }
        public Color FlatBorderColor { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public UIButton() { ImageAlign = ContentAlignment.MiddleLeft; TextImageRelation = TextImageRelation.ImageBeforeText; }
    }

    public class UIComboBoxItem
    {
        public UIComboBoxItem() { }
        public UIComboBoxItem(string text, object value) { Text = text; Value = value; }
        public string Text { get; set; } = "";
        public object Value { get; set; }
        /// <summary>
        /// FormatStyle is kept but never drawn, so every item shows in the combo box's own font,
        /// whereas Janus applies the item's FontBold.
        /// </summary>
        public UIFormatStyle FormatStyle { get; } = new UIFormatStyle();
        public override string ToString() => Text;
    }

    /// A ComboBox whose items may be UIComboBoxItem (text shown, Value selected) or plain values;
    /// with a DataSource, DisplayMember and ValueMember work as on ComboBox.
    public class UIComboBox : ComboBox
    {
        bool readOnly;
        public VisualStyle VisualStyle { get; set; }
        public StringFormat StringFormat { get; set; }
        public Font DropListFont { get; set; }
        public bool ReadOnly { get => readOnly; set { readOnly = value; if (value) DroppedDown = false; } }

        object ValueOf(object item) => item is UIComboBoxItem i ? i.Value : DataSource != null ? FilterItemOnProperty(item, ValueMember) : item;

        public new object SelectedValue
        {
            get => SelectedIndex < 0 ? null : ValueOf(SelectedItem);
            set
            {
                for (int i = 0; i < Items.Count; i++)
                    if (Same(ValueOf(Items[i]), value)) { SelectedIndex = i; return; }
                SelectedIndex = -1;
            }
        }

        static bool Same(object a, object b) =>
            Equals(a, b) || a != null && b != null && !(a is DBNull) && !(b is DBNull) && Convert.ToString(a) == Convert.ToString(b);

        protected override void OnKeyPress(KeyPressEventArgs e) { if (readOnly) e.Handled = true; base.OnKeyPress(e); }
        protected override void OnKeyDown(KeyEventArgs e) { if (readOnly && (e.KeyCode == Keys.Delete || e.KeyCode == Keys.Up || e.KeyCode == Keys.Down)) e.Handled = true; base.OnKeyDown(e); }
        protected override void OnDropDown(EventArgs e) { base.OnDropDown(e); if (readOnly) BeginInvoke((Action)(() => DroppedDown = false)); }
    }

    public class UIGroupBox : GroupBox, System.ComponentModel.ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public Janus.Windows.UI.Dock.PanelVisualStyle VisualStyle { get; set; }
        public UIFormatStyle FormatStyle { get; } = new UIFormatStyle();
        /// <summary>
        /// VisualStyle, FormatStyle and BorderColor are only stored. The box draws as a plain
        /// GroupBox, not in the Janus styles.
        /// </summary>
        public Color BorderColor { get; set; }
    }

    public class UICheckBox : CheckBox { }

    public class UIRadioButton : RadioButton { }
}
