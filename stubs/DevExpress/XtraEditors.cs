// Stand-in for DevExpress XtraEditors (DevExpress.XtraEditors, .Controls, .Repository): the editors
// are the matching Windows Forms controls.
using System;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
    public class LabelControl : Label
    {
    }

    public class SimpleButton : Button
    {
        BorderStyles style;
        public SimpleButton() { Appearance.Changed = ApplyAppearance; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public bool AutoWidthInLayoutControl { get; set; }
        public string ToolTip { get => LookAndFeel.Skin.Tips.GetToolTip(this); set => LookAndFeel.Skin.Tips.SetToolTip(this, value); }
        public BorderStyles ButtonStyle
        {
            get => style;
            set
            {
                style = value;
                FlatStyle = value == BorderStyles.Default ? FlatStyle.Standard : FlatStyle.Flat;
                FlatAppearance.BorderSize = value == BorderStyles.NoBorder ? 0 : 1;
            }
        }
        void ApplyAppearance()
        {
            HorzAlignment h = Appearance.Options.UseTextOptions ? Appearance.TextOptions.HAlignment : HorzAlignment.Default;
            TextAlign = h == HorzAlignment.Near ? System.Drawing.ContentAlignment.MiddleLeft
                : h == HorzAlignment.Far ? System.Drawing.ContentAlignment.MiddleRight : System.Drawing.ContentAlignment.MiddleCenter;
        }
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum BorderStyles { Default, NoBorder, Simple, Flat, UltraFlat }
    public enum ButtonPredefines { Combo, DropDown, Ellipsis }

    public class EditorButton
    {
        public EditorButton(ButtonPredefines kind) { Kind = kind; }
        public ButtonPredefines Kind { get; }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Editor settings of a BarEditItem; it makes the editor control and reads or writes its value.</summary>
    public class RepositoryItem : Component, ISupportInitialize
    {
        public string Name { get; set; }
        public bool ReadOnly { get; set; }
        public event KeyEventHandler KeyDown;
        internal void OnKeyDown(object sender, KeyEventArgs e) => KeyDown?.Invoke(sender, e);
        internal virtual Control CreateEditor() => new TextBox { ReadOnly = ReadOnly };
        internal virtual object GetValue(Control editor) => editor.Text;
        internal virtual void SetValue(Control editor, object value) => editor.Text = ValueText.Of(value);
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    public class RepositoryItemTextEdit : RepositoryItem
    {
        public FormatInfo EditFormat { get; } = new FormatInfo();
        public event CancelEventHandler Validating;
        internal override Control CreateEditor()
        {
            Control editor = base.CreateEditor();
            editor.Validating += (s, e) => Validating?.Invoke(s, e);
            return editor;
        }
    }

    public class RepositoryItemComboBox : RepositoryItem
    {
        /// <summary>
        /// Buttons are only stored; the combo box never shows them, whereas DevExpress draws them
        /// as buttons inside the editor.
        /// </summary>
        public RangeCollection<EditorButton> Buttons { get; } = new RangeCollection<EditorButton>(false);
        public RangeCollection<object> Items { get; } = new RangeCollection<object>(false);
        public int DropDownRows { get; set; } = 7;
        public bool Sorted { get; set; }

        internal override Control CreateEditor()
        {
            // ReadOnly disables the whole control in this stub, unlike DevExpress, where a
            // read-only editor stays enabled and only blocks edits.
            var combo = new ComboBox { Sorted = Sorted, MaxDropDownItems = Math.Max(1, DropDownRows), Enabled = !ReadOnly };
            Load(combo);
            combo.DropDown += (s, e) => Load(combo);
            return combo;
        }

        // The list is read again whenever Items changed since the control last read it.
        void Load(ComboBox combo)
        {
            if (combo.Tag is int version && version == Items.Version) return;
            string text = combo.Text;
            combo.BeginUpdate();
            combo.Items.Clear();
            combo.Items.AddRange(Items.ToArray());
            combo.EndUpdate();
            combo.Text = text;
            combo.Tag = Items.Version;
        }

        internal override object GetValue(Control editor)
        {
            var combo = (ComboBox)editor;
            object item = combo.SelectedItem;
            return item != null && ValueText.Of(item) == combo.Text ? item : combo.Text;
        }

        internal override void SetValue(Control editor, object value)
        {
            var combo = (ComboBox)editor;
            Load(combo);
            int index = combo.FindStringExact(ValueText.Of(value));
            combo.SelectedIndex = index;
            if (index < 0) base.SetValue(editor, value);
        }
    }

    public class RepositoryItemTrackBar : RepositoryItem
    {
        public int LargeChange { get; set; } = 5;
        public int Maximum { get; set; } = 10;
        internal override Control CreateEditor() =>
            new TrackBar { Maximum = Maximum, LargeChange = LargeChange, TickStyle = TickStyle.None, AutoSize = false, Enabled = !ReadOnly };
        internal override object GetValue(Control editor) => ((TrackBar)editor).Value;
        internal override void SetValue(Control editor, object value)
        {
            var bar = (TrackBar)editor;
            bar.Value = Math.Max(bar.Minimum, Math.Min(bar.Maximum, value == null ? 0 : Convert.ToInt32(value)));
        }
    }

    public class RepositoryItemProgressBar : RepositoryItem
    {
        /// <summary>
        /// This stub fixes the range at 0 to 100, while DevExpress RepositoryItemProgressBar has
        /// Minimum and Maximum properties that default to 0 and 100.
        /// </summary>
        internal override Control CreateEditor() => new ProgressBar { Maximum = 100 };
        internal override object GetValue(Control editor) => ((ProgressBar)editor).Value;
        internal override void SetValue(Control editor, object value) =>
            ((ProgressBar)editor).Value = Math.Max(0, Math.Min(100, value == null ? 0 : Convert.ToInt32(value)));
    }
}
