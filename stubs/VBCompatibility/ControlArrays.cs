// Stand-in for the VB6 control arrays of Microsoft.VisualBasic.Compatibility (not shipped by Mono):
// the designer code registers each control with SetIndex, the forms read arr(i) and GetIndex(sender),
// and the array raises the events of its controls with the control as sender.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public abstract class BaseControlArray<T> : Component, ISupportInitialize where T : Control
    {
        private readonly Dictionary<short, T> controls = new Dictionary<short, T>();

        protected BaseControlArray(IContainer container) => container?.Add(this);

        public T this[short index] => controls[index];

        public short GetIndex(T control) => controls.First(p => p.Value == control).Key;

        public void SetIndex(T control, short index)
        {
            controls[index] = control;
            HookUpEvents(control);
        }

        protected virtual void HookUpEvents(T control) { }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class ButtonArray : BaseControlArray<Button>
    {
        public ButtonArray(IContainer container) : base(container) { }
        public event EventHandler Click;
        protected override void HookUpEvents(Button control) => control.Click += (s, e) => Click?.Invoke(s, e);
    }

    public class LabelArray : BaseControlArray<Label>
    {
        public LabelArray(IContainer container) : base(container) { }
        public event EventHandler Click;
        protected override void HookUpEvents(Label control) => control.Click += (s, e) => Click?.Invoke(s, e);
    }

    public class PictureBoxArray : BaseControlArray<PictureBox>
    {
        public PictureBoxArray(IContainer container) : base(container) { }
        public event EventHandler Click;
        protected override void HookUpEvents(PictureBox control) => control.Click += (s, e) => Click?.Invoke(s, e);
    }

    public class TextBoxArray : BaseControlArray<TextBox>
    {
        public TextBoxArray(IContainer container) : base(container) { }
        public event EventHandler TextChanged;
        protected override void HookUpEvents(TextBox control) => control.TextChanged += (s, e) => TextChanged?.Invoke(s, e);
    }

    public class ComboBoxArray : BaseControlArray<ComboBox>
    {
        public ComboBoxArray(IContainer container) : base(container) { }
        public event EventHandler TextChanged;
        protected override void HookUpEvents(ComboBox control) => control.TextChanged += (s, e) => TextChanged?.Invoke(s, e);
    }

    public class CheckBoxArray : BaseControlArray<CheckBox>
    {
        public CheckBoxArray(IContainer container) : base(container) { }
        public event EventHandler CheckStateChanged;
        protected override void HookUpEvents(CheckBox control) => control.CheckStateChanged += (s, e) => CheckStateChanged?.Invoke(s, e);
    }

    public class GroupBoxArray : BaseControlArray<GroupBox>
    {
        public GroupBoxArray(IContainer container) : base(container) { }
    }

    public class ListBoxArray : BaseControlArray<ListBox>
    {
        public ListBoxArray(IContainer container) : base(container) { }
    }

    public class RadioButtonArray : BaseControlArray<RadioButton>
    {
        public RadioButtonArray(IContainer container) : base(container) { }
    }
}
