// Stand-in for the DevAge libraries that come with SourceGrid (DevAge.ComponentModel and
// DevAge.Windows.Forms), which no registry serves. Written from the callers in 011 and 015: a list
// wrapper for DataGrid, the value mapping and number converter the grid editors use, and the
// numeric up-down and drop-down menu buttons of the forms.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace DevAge.ComponentModel
{
    /// <summary>Wraps a list for a SourceGrid.DataGrid: the grid shows the list's items, and
    /// changes made straight to the list show after the grid's Refresh.</summary>
    public class BoundList<T> : BindingList<T>
    {
        public BoundList(IList<T> list) : base(list) { }

        public bool AllowDelete { get => AllowRemove; set => AllowRemove = value; }

        /// <summary>Kept for the callers; the DataGrid sorts nothing.</summary>
        public bool AllowSort { get; set; }
    }
}

namespace DevAge.ComponentModel.Validator
{
    /// <summary>Shows each value of ValueList as the string at the same index of
    /// DisplayStringList, and turns an edited object of SpecialType found in SpecialList back into
    /// the value at that index.</summary>
    public class ValueMapping
    {
        public IList ValueList { get; set; }
        public IList DisplayStringList { get; set; }
        public IList SpecialList { get; set; }
        public Type SpecialType { get; set; }
        public bool ThrowErrorIfNotFound { get; set; } = true;

        public void BindValidator(SourceGrid.Cells.Editors.EditorBase editor) => editor.Mapping = this;

        internal bool TryDisplay(object value, out string text)
        {
            text = null;
            int i = IndexOf(ValueList, value);
            if (i >= 0 && DisplayStringList != null && i < DisplayStringList.Count) text = Convert.ToString(DisplayStringList[i]);
            else if (value != null && ThrowErrorIfNotFound) throw new SourceGrid.SourceGridException("Value not found: " + value);
            return text != null;
        }

        internal bool TryValue(object edited, out object value)
        {
            value = null;
            int i = SpecialType != null && SpecialType.IsInstanceOfType(edited) ? IndexOf(SpecialList, edited) : -1;
            if (i >= 0 && ValueList != null && i < ValueList.Count) value = ValueList[i];
            else if (IndexOf(ValueList, edited) >= 0) value = edited;
            else return false;
            return true;
        }

        static int IndexOf(IList list, object v)
        {
            if (list != null) for (int i = 0; i < list.Count; i++) if (Equals(list[i], v)) return i;
            return -1;
        }
    }
}

namespace DevAge.ComponentModel.Converter
{
    /// <summary>Shows a number with Format and reads it back in the current culture.</summary>
    public class NumberTypeConverter : TypeConverter
    {
        readonly Type type;
        public NumberTypeConverter(Type numberType) { type = numberType; }

        public string Format { get; set; }

        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) => sourceType == typeof(string);
        public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) => destinationType == typeof(string);

        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
        {
            string s = Convert.ToString(value, culture).Trim();
            if (s.Length == 0) return null;
            return Convert.ChangeType(double.Parse(s, NumberStyles.Any, culture ?? CultureInfo.CurrentCulture), type, culture);
        }

        public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
            => value is IFormattable f ? f.ToString(Format, culture ?? CultureInfo.CurrentCulture) : Convert.ToString(value, culture);
    }
}

namespace DevAge.Windows.Forms
{
    /// <summary>The numeric up-down of the forms.</summary>
    public class DevAgeNumericUpDown : NumericUpDown { }

    public enum ButtonMultiSelectionMode { ExecutionWithActiveModeMenu, Menu, OpenAndDropDownList }

    /// <summary>One entry of a ButtonMultiSelection menu.</summary>
    public class SubButtonItem
    {
        public SubButtonItem(string text, EventHandler click) { Text = text; Click = click; }
        public string Text { get; set; }
        internal EventHandler Click;
    }

    /// <summary>A button with a menu of ButtonsItems. In Menu and OpenAndDropDownList modes a
    /// click opens the menu; in ExecutionWithActiveModeMenu mode the arrow at the right opens it
    /// and a click elsewhere runs the active entry (the first, or the last one chosen).</summary>
    public class ButtonMultiSelection : Button
    {
        const int ArrowWidth = 16;
        readonly ContextMenuStrip menu = new ContextMenuStrip();
        int active;

        public List<SubButtonItem> ButtonsItems { get; } = new List<SubButtonItem>();
        public ButtonMultiSelectionMode Mode { get; set; }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            if (ButtonsItems.Count == 0) return;
            var p = PointToClient(MousePosition);
            if (Mode != ButtonMultiSelectionMode.ExecutionWithActiveModeMenu || p.X >= Width - ArrowWidth)
            {
                menu.Items.Clear();
                for (int i = 0; i < ButtonsItems.Count; i++)
                {
                    int index = i;
                    menu.Items.Add(ButtonsItems[i].Text, null, (s, a) => Run(index));
                }
                menu.Show(this, new Point(0, Height));
            }
            else Run(Math.Min(active, ButtonsItems.Count - 1));
        }

        void Run(int index)
        {
            active = index;
            ButtonsItems[index].Click?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int x = Width - ArrowWidth / 2 - 1, y = Height / 2;
            e.Graphics.FillPolygon(SystemBrushes.ControlText, new[] { new Point(x - 4, y - 2), new Point(x + 4, y - 2), new Point(x, y + 2) });
            if (Mode == ButtonMultiSelectionMode.ExecutionWithActiveModeMenu)
                e.Graphics.DrawLine(SystemPens.ControlDark, Width - ArrowWidth, 4, Width - ArrowWidth, Height - 5);
        }
    }

    /// <summary>A text box with a "..." button that raises DialogOpen; Value is the text.</summary>
    public class DevAgeTextBoxButton : UserControl
    {
        readonly System.Windows.Forms.TextBox text = new System.Windows.Forms.TextBox { Dock = DockStyle.Fill, BorderStyle = BorderStyle.None };
        readonly System.Windows.Forms.Button button = new System.Windows.Forms.Button { Dock = DockStyle.Right, Width = 22, Text = "..." };

        public DevAgeTextBoxButton()
        {
            Controls.Add(text);
            Controls.Add(button);
            button.Click += (s, e) => DialogOpen?.Invoke(this, EventArgs.Empty);
            text.TextChanged += (s, e) => OnTextChanged(e);
        }

        public event EventHandler DialogOpen;

        public object Value { get => text.Text; set => text.Text = Convert.ToString(value); }

        internal System.Windows.Forms.TextBox TextBox => text;
    }
}
