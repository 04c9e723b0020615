// Stand-in for SourceGrid's cells, views, controllers and editors (SourceGrid.Cells.*), which no
// registry serves. Written from the callers in 011, 015 and 019: plain, header and check box cells,
// the look of a cell, value changed controllers and the text, number, combo, date, time and
// text-and-button editors.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace SourceGrid.Cells
{
    public interface ICell
    {
        object Value { get; set; }
        Views.Cell View { get; set; }
        Image Image { get; set; }
    }

    /// <summary>A cell holding a value, shown as text (through its editor, if any).</summary>
    public class Cell : ICell
    {
        internal readonly List<Controllers.ControllerBase> Controllers = new List<Controllers.ControllerBase>();

        public Cell(object value) { Value = value; }
        /// <summary>A cell edited as the given type.</summary>
        public Cell(object value, Type type) : this(value) { Editor = Editors.EditorBase.Create(type); }
        public Cell(object value, Editors.EditorBase editor) : this(value) { Editor = editor; }

        Views.Cell view;

        public object Value { get; set; }
        /// <summary>The cell's own look, or the default one of its kind.</summary>
        public Views.Cell View { get => view ?? DefaultView; set => view = value; }
        public Editors.EditorBase Editor { get; set; }
        public Image Image { get; set; }

        public void AddController(Controllers.ControllerBase controller) => Controllers.Add(controller);

        internal virtual object GetValue(int row) => Value;
        internal virtual void SetValue(int row, object value) => Value = value;
        internal virtual bool IsCheckBox(int row) => Editor?.ValueType == typeof(bool);
        internal virtual Views.Cell DefaultView => Views.Cell.Default;

        internal string DisplayText(int row)
        {
            object v = GetValue(row);
            try { return Editor != null ? Editor.ValueToDisplayString(v) : Convert.ToString(v); }
            catch (Exception) { return Convert.ToString(v); }
        }

        internal int PreferredWidth(Graphics g, int row, Font font)
            => TextRenderer.MeasureText(g, DisplayText(row), View.Font ?? font).Width + 8
               + (Image != null ? Image.Width + 2 : 0) + (IsCheckBox(row) ? 18 : 0);

        internal virtual void Paint(Graphics g, Rectangle rc, int row, bool selected, Font gridFont)
        {
            var view = View;
            Color back = view.BackColor, fore = view.ForeColor;
            if (selected)
            {
                Color h = SystemColors.Highlight;
                back = Color.FromArgb((back.R + h.R * 2) / 3, (back.G + h.G * 2) / 3, (back.B + h.B * 2) / 3);
                fore = SystemColors.HighlightText;
            }
            using (var b = new SolidBrush(back)) g.FillRectangle(b, rc);
            PaintFrame(g, rc);
            var content = Rectangle.Inflate(rc, -2, -1);
            if (IsCheckBox(row))
            {
                int s = Math.Min(13, rc.Height - 2);
                ControlPaint.DrawCheckBox(g, content.X + 1, content.Y + (content.Height - s) / 2, s, s,
                    GetValue(row) is bool b && b ? ButtonState.Checked | ButtonState.Flat : ButtonState.Normal | ButtonState.Flat);
                content.X += s + 4; content.Width -= s + 4;
            }
            if (Image != null)
            {
                int h = Math.Min(content.Height, Image.Height), w = Image.Height > 0 ? Math.Min(content.Width, Image.Width * h / Image.Height) : 0;
                g.DrawImage(Image, content.X, content.Y + (content.Height - h) / 2, w, h);
                content.X += w + 2; content.Width -= w + 2;
            }
            var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.NoPrefix | TextFormatFlags.EndEllipsis
                | (IsHeader ? TextFormatFlags.HorizontalCenter : TextFormatFlags.Left);
            string text = this is CheckBox c ? c.Caption : IsCheckBox(row) ? null : DisplayText(row);
            TextRenderer.DrawText(g, text, view.Font ?? gridFont, content, fore, flags);
        }

        internal virtual bool IsHeader => false;

        internal virtual void PaintFrame(Graphics g, Rectangle rc)
        {
            g.DrawLine(Pens.LightGray, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1);
            g.DrawLine(Pens.LightGray, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1);
        }
    }

    /// <summary>A column caption; with the grid's EnableSort a click on it sorts the rows.</summary>
    public class ColumnHeader : Cell
    {
        public ColumnHeader(object value) : base(value) { }
        public bool AutomaticSortEnabled { get; set; } = true;
        internal override Views.Cell DefaultView => Views.Cell.Header;
        internal override bool IsHeader => true;
        internal override void PaintFrame(Graphics g, Rectangle rc) => ControlPaint.DrawBorder3D(g, rc, Border3DStyle.RaisedInner);
    }

    /// <summary>A check box cell with a caption; a click toggles it.</summary>
    public class CheckBox : Cell
    {
        public CheckBox(string caption, bool checkedValue) : base(checkedValue) { Caption = caption; }
        public string Caption { get; set; }
        internal override bool IsCheckBox(int row) => true;
    }

    /// <summary>The cell of a DataGrid column: reads and writes one property of the row's item.</summary>
    internal class DataCell : Cell
    {
        readonly DataGrid grid;
        readonly string property;
        internal DataCell(DataGrid grid, string property) : base(null) { this.grid = grid; this.property = property; }

        PropertyDescriptor Descriptor(object item) => item == null ? null : TypeDescriptor.GetProperties(item).Find(property, true);

        internal override object GetValue(int row)
        {
            var item = grid.Item(row);
            return Descriptor(item)?.GetValue(item);
        }

        internal override void SetValue(int row, object value)
        {
            var item = grid.Item(row);
            var d = Descriptor(item);
            if (d != null && !d.IsReadOnly) d.SetValue(item, value);
        }

    }
}

namespace SourceGrid.Cells.Views
{
    /// <summary>The look of a cell; one view may be shared by many cells.</summary>
    public class Cell
    {
        internal static readonly Cell Default = new Cell();
        internal static readonly Cell Header = new Cell { BackColor = SystemColors.Control };

        public Color BackColor { get; set; } = SystemColors.Window;
        public Color ForeColor { get; set; } = SystemColors.WindowText;
        public Font Font { get; set; }
    }
}

namespace SourceGrid.Cells.Controllers
{
    /// <summary>Base of the controllers added to cells or to a grid; OnValueChanged runs after a
    /// cell's value is changed by the user.</summary>
    public class ControllerBase
    {
        public virtual void OnValueChanged(CellContext sender, EventArgs e) { }
    }
}

namespace SourceGrid.Cells.Editors
{
    /// <summary>How a cell's value is shown, converted and edited.</summary>
    public abstract class EditorBase
    {
        protected EditorBase(Type type) { ValueType = type; }

        public Type ValueType { get; }
        public bool EnableEdit { get; set; } = true;
        public EditableMode EditableMode { get; set; } = EditableMode.Default;
        public TypeConverter TypeConverter { get; set; }
        public ICollection StandardValues { get; set; }
        public bool StandardValuesExclusive { get; set; }
        internal DevAge.ComponentModel.Validator.ValueMapping Mapping;

        /// <summary>The cell being edited.</summary>
        public CellContext EditCellContext { get; private set; }

        /// <summary>The editor for a type: a check box for Boolean (drawn by the cell), a date
        /// picker for DateTime, else a text box.</summary>
        internal static EditorBase Create(Type type)
        {
            if (type == typeof(DateTime)) return new DateTimePicker();
            return new TextBox(type);
        }

        public virtual string ValueToDisplayString(object value)
        {
            if (Mapping != null && Mapping.TryDisplay(value, out string text)) return text;
            if (value == null) return "";
            if (TypeConverter != null && TypeConverter.CanConvertTo(typeof(string))) return TypeConverter.ConvertToString(null, CultureInfo.CurrentCulture, value);
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        /// <summary>Turns what the control returns into a value of ValueType.</summary>
        internal object ToValue(object edited)
        {
            if (Mapping != null && Mapping.TryValue(edited, out object mapped)) return mapped;
            if (edited == null || ValueType == null || ValueType.IsInstanceOfType(edited)) return edited;
            var culture = CultureInfo.CurrentCulture;
            if (edited is string s)
            {
                if (TypeConverter != null && TypeConverter.CanConvertFrom(typeof(string))) return TypeConverter.ConvertFrom(null, culture, s);
                if (s.Trim().Length == 0 && (!ValueType.IsValueType || ValueType == typeof(string))) return ValueType == typeof(string) ? s : null;
                return TypeDescriptor.GetConverter(ValueType).ConvertFrom(null, culture, s.Trim());
            }
            return ValueType == typeof(string) ? Convert.ToString(edited, culture) : Convert.ChangeType(edited, ValueType, culture);
        }

        internal virtual bool StartEdit(CellContext context, Rectangle bounds, char? key) { EditCellContext = context; return false; }

        internal virtual void FinishEdit(bool cancel) { }
    }

    /// <summary>An editor that edits in a control placed over the cell.</summary>
    public abstract class EditorControlBase : EditorBase
    {
        Control control;

        protected EditorControlBase(Type type) : base(type) { }

        protected abstract Control CreateControl();

        public Control Control
        {
            get
            {
                if (control != null) return control;
                control = CreateControl();
                control.Visible = false;
                control.TextChanged += (s, e) => OnChanged(e);
                foreach (var c in new[] { control }.Concat(control.Controls.Cast<Control>()))
                {
                    c.PreviewKeyDown += (s, e) => { if (e.KeyCode == Keys.Enter || e.KeyCode == Keys.Escape) e.IsInputKey = true; };
                    c.KeyDown += (s, e) =>
                    {
                        if (e.KeyCode != Keys.Enter && e.KeyCode != Keys.Escape) return;
                        e.Handled = e.SuppressKeyPress = true;
                        EditCellContext?.Grid.EndEdit(e.KeyCode == Keys.Escape);
                    };
                }
                control.Leave += (s, e) => { if (EditCellContext?.Grid.Editing == this) EditCellContext.Grid.EndEdit(false); };
                return control;
            }
        }

        /// <summary>Runs when the control's text changes while editing.</summary>
        protected virtual void OnChanged(EventArgs e) { }

        protected virtual void OnStartingEdit(CellContext cellContext, Control editorControl) { }

        public abstract void SetEditValue(object editValue);

        public abstract object GetEditedValue();

        /// <summary>Passes the key that started the edit to the control.</summary>
        protected virtual void OnSendCharToEditor(char key)
        {
            if (Control is TextBoxBase t) { t.Text = key.ToString(); t.SelectionStart = 1; }
        }

        internal override bool StartEdit(CellContext context, Rectangle bounds, char? key)
        {
            base.StartEdit(context, bounds, key);
            var c = Control;
            if (c.Parent != context.Grid) context.Grid.Controls.Add(c);
            c.Bounds = bounds;
            OnStartingEdit(context, c);
            SetEditValue(((Cell)context.Cell).GetValue(context.Position.Row));
            c.Visible = true;
            c.BringToFront();
            c.Focus();
            if (c is ContainerControl cc) cc.SelectNextControl(null, true, true, true, false);
            if (key.HasValue) OnSendCharToEditor(key.Value);
            return true;
        }

        internal override void FinishEdit(bool cancel)
        {
            control.Visible = false;
            if (cancel) return;
            object value;
            try { value = ToValue(GetEditedValue()); }
            catch (Exception) { return; } // text that is no value of the type: the cell keeps its value
            EditCellContext.Grid.SetValue(EditCellContext, value);
        }
    }

    /// <summary>Edits in a text box; the value is converted from the text to ValueType.</summary>
    public class TextBox : EditorControlBase
    {
        public TextBox(Type type) : base(type) { }
        protected override Control CreateControl() => new System.Windows.Forms.TextBox { BorderStyle = BorderStyle.None, AutoSize = false };
        public override void SetEditValue(object editValue) { Control.Text = ValueToDisplayString(editValue); ((TextBoxBase)Control).SelectAll(); }
        public override object GetEditedValue() => Control.Text;
    }

    /// <summary>A text box that takes only digits, sign and separators; values out of
    /// MinimumValue..MaximumValue are refused.</summary>
    public class TextBoxNumeric : TextBox
    {
        public TextBoxNumeric(Type type) : base(type) { }
        public object MinimumValue { get; set; }
        public object MaximumValue { get; set; }

        protected override Control CreateControl()
        {
            var t = base.CreateControl();
            t.KeyPress += (s, e) => e.Handled = !char.IsControl(e.KeyChar) && !char.IsDigit(e.KeyChar) && "-+.,".IndexOf(e.KeyChar) < 0;
            return t;
        }

        public override object GetEditedValue()
        {
            var v = ToValue(Control.Text);
            if (v is IComparable c && ((MinimumValue != null && c.CompareTo(ToValue(MinimumValue)) < 0) || (MaximumValue != null && c.CompareTo(ToValue(MaximumValue)) > 0)))
                throw new OverflowException();
            return v;
        }
    }

    /// <summary>A time of day (a DateTime whose date is not shown) typed as hh:mm:ss.</summary>
    public class TimePicker : TextBox
    {
        public TimePicker() : base(typeof(DateTime)) { }
        public override string ValueToDisplayString(object value) => value is DateTime t ? t.ToString("HH:mm:ss") : base.ValueToDisplayString(value);
    }

    /// <summary>Edits numbers with an up-down between minimum and maximum.</summary>
    public class NumericUpDown : EditorControlBase
    {
        readonly decimal max, min, increment;

        public NumericUpDown(Type type, decimal maximum, decimal minimum, decimal increment) : base(type)
        {
            max = maximum; min = minimum; this.increment = increment;
        }

        protected override Control CreateControl() => new System.Windows.Forms.NumericUpDown { Maximum = max, Minimum = min, Increment = increment, BorderStyle = BorderStyle.None };

        public override void SetEditValue(object editValue)
        {
            var c = (System.Windows.Forms.NumericUpDown)Control;
            decimal v = editValue == null ? min : Convert.ToDecimal(editValue, CultureInfo.CurrentCulture);
            c.Value = Math.Max(min, Math.Min(max, v));
            c.Select(0, c.Text.Length);
        }

        public override object GetEditedValue() => ((System.Windows.Forms.NumericUpDown)Control).Value;

        protected override void OnSendCharToEditor(char key)
        {
            if (!char.IsDigit(key)) return;
            var c = (System.Windows.Forms.NumericUpDown)Control;
            c.Text = key.ToString();
            c.Select(1, 0);
        }
    }

    /// <summary>Edits in a drop-down list of StandardValues, shown through the value mapping;
    /// when not exclusive, other text can be typed.</summary>
    public class ComboBox : EditorControlBase
    {
        public ComboBox(Type type) : base(type) { }

        public ComboBox(Type type, ICollection standardValues, bool exclusive) : base(type)
        {
            StandardValues = standardValues;
            StandardValuesExclusive = exclusive;
        }

        public new System.Windows.Forms.ComboBox Control => (System.Windows.Forms.ComboBox)base.Control;

        protected override Control CreateControl()
            => new System.Windows.Forms.ComboBox { DropDownStyle = StandardValuesExclusive ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown };

        sealed class Item
        {
            public object Value;
            public string Text;
            public override string ToString() => Text;
        }

        protected override void OnStartingEdit(CellContext cellContext, Control editorControl)
        {
            base.OnStartingEdit(cellContext, editorControl);
            Control.Items.Clear();
            if (StandardValues != null)
                foreach (var v in StandardValues) Control.Items.Add(new Item { Value = v, Text = ValueToDisplayString(v) });
        }

        public override void SetEditValue(object editValue)
        {
            foreach (Item i in Control.Items)
                if (Equals(i.Value, editValue) || i.Text == ValueToDisplayString(editValue)) { Control.SelectedItem = i; return; }
            Control.SelectedIndex = -1;
            if (Control.DropDownStyle != ComboBoxStyle.DropDownList) Control.Text = ValueToDisplayString(editValue);
        }

        public override object GetEditedValue()
        {
            if (Control.SelectedItem is Item i && (Control.DropDownStyle == ComboBoxStyle.DropDownList || i.Text == Control.Text)) return i.Value;
            return Control.DropDownStyle == ComboBoxStyle.DropDownList ? ((Cell)EditCellContext.Cell).GetValue(EditCellContext.Position.Row) : Control.Text;
        }

        protected override void OnSendCharToEditor(char key)
        {
            if (Control.DropDownStyle == ComboBoxStyle.DropDownList) return;
            Control.Text = key.ToString();
            Control.SelectionStart = 1;
        }
    }

    /// <summary>Edits a date in a date picker.</summary>
    public class DateTimePicker : EditorControlBase
    {
        public DateTimePicker() : base(typeof(DateTime)) { }

        protected override Control CreateControl() => new System.Windows.Forms.DateTimePicker { Format = DateTimePickerFormat.Short };

        public override void SetEditValue(object editValue)
        {
            var c = (System.Windows.Forms.DateTimePicker)Control;
            c.Value = editValue is DateTime d && d >= c.MinDate && d <= c.MaxDate ? d : DateTime.Today;
        }

        public override object GetEditedValue() => ((System.Windows.Forms.DateTimePicker)Control).Value.Date;

        public override string ValueToDisplayString(object value) => value is DateTime d ? d.ToShortDateString() : base.ValueToDisplayString(value);

        protected override void OnSendCharToEditor(char key) { }
    }

    /// <summary>A text box with a "..." button whose DialogOpen the caller handles.</summary>
    public class TextBoxButton : EditorControlBase
    {
        public TextBoxButton(Type type) : base(type) { }

        public new DevAge.Windows.Forms.DevAgeTextBoxButton Control => (DevAge.Windows.Forms.DevAgeTextBoxButton)base.Control;

        protected override Control CreateControl() => new DevAge.Windows.Forms.DevAgeTextBoxButton();

        public override void SetEditValue(object editValue) => Control.Value = ValueToDisplayString(editValue);
        public override object GetEditedValue() => Control.Value;

        protected override void OnSendCharToEditor(char key)
        {
            Control.TextBox.Text = key.ToString();
            Control.TextBox.SelectionStart = 1;
        }
    }
}
