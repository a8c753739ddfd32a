// Stand-in for Janus.Windows.GridEX.EditControls.EditBox (Janus Systems' text box with a button):
// a TextBox with an ellipsis button at its right that raises ButtonClick; the text box's keys are
// raised as the control's own. Only the members the Client calls.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Janus.Windows.GridEX.EditControls
{
    public enum EditButtonStyle { NoButton, Ellipsis }

    public class EditBox : UserControl
    {
        readonly Button button = new Button { Dock = DockStyle.Right, Width = 22, Text = "...", Visible = false };
        EditButtonStyle buttonStyle;

        public EditBox()
        {
            TextBox = new TextBox { Dock = DockStyle.Fill };
            Controls.Add(TextBox);
            Controls.Add(button);
            Height = TextBox.PreferredHeight;
            button.Click += (s, e) => ButtonClick?.Invoke(this, EventArgs.Empty);
            TextBox.KeyDown += (s, e) => OnKeyDown(e);
            TextBox.KeyPress += (s, e) => OnKeyPress(e);
            TextBox.TextChanged += (s, e) => OnTextChanged(e);
        }

        public event EventHandler ButtonClick;
        public TextBox TextBox { get; }
        public EditButtonStyle ButtonStyle { get => buttonStyle; set { buttonStyle = value; button.Visible = value != EditButtonStyle.NoButton; } }
        public bool ButtonEnabled { get => button.Enabled; set => button.Enabled = value; }
        public bool ReadOnly { get => TextBox.ReadOnly; set => TextBox.ReadOnly = value; }
        public TextAlignment TextAlignment
        {
            get => TextBox.TextAlign == HorizontalAlignment.Left ? TextAlignment.Near : TextBox.TextAlign == HorizontalAlignment.Center ? TextAlignment.Center : TextAlignment.Far;
            set => TextBox.TextAlign = value == TextAlignment.Near ? HorizontalAlignment.Left : value == TextAlignment.Center ? HorizontalAlignment.Center : HorizontalAlignment.Right;
        }
        public override string Text { get => TextBox?.Text ?? ""; set { if (TextBox != null) TextBox.Text = value; } }
        public override Color BackColor { get => TextBox?.BackColor ?? base.BackColor; set { base.BackColor = value; if (TextBox != null) TextBox.BackColor = value; } }
        public void SelectAll() => TextBox.SelectAll();
        public new bool Focus() => TextBox.Focus();
    }
}
