// Stand-in for DevExpress XtraBars (DevExpress.XtraBars: bar items and their links, popup menus,
// bar manager, controller, categories): each item shows as a Windows Forms control in a ribbon
// group or status bar and as a ToolStripMenuItem in a menu.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraBars.Extensions;
using DevExpress.XtraBars.Helpers;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraBars
{
    /// <summary>
    /// Each bar item keeps one ItemView for every place it is shown, as a button, check box, label
    /// or editor panel, and refreshes every live view when its caption, hint, enabled state, check
    /// or value changes. Popup and sub-item menus are cleared and refilled from their entries each
    /// time they open. Layout-bound link collections and item visibility changes signal a relayout
    /// through Layouts.Raise. A click on an enabled item first posts the focused bar editor's typed
    /// value, then runs ItemClick.
    /// </summary>
    public enum BarItemVisibility { Always, Never }
    public enum BarButtonStyle { Default, DropDown }
    public enum BarItemLinkAlignment { Default, Left, Right }
    public enum BarStaticItemSize { None, Content, Spring }

    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item, BarItemLink link) { Item = item; Link = link; }
        public BarItem Item { get; }
        public BarItemLink Link { get; }
    }

    public class BarShortcut
    {
        public BarShortcut(Keys key) { Key = key; }
        public Keys Key { get; }
        public override string ToString() => new KeysConverter().ConvertToString(Key);
    }

    public class BarItemImageOptions
    {
        public Image Image { get; set; }
        public Image LargeImage { get; set; }
        public Image DisabledImage { get; set; }
        public Image DisabledLargeImage { get; set; }
        public int ImageIndex { get; set; } = -1;
        public int LargeImageIndex { get; set; } = -1;
    }

    /// <summary>One place where an item shows (a group, menu, toolbar or status bar).</summary>
    public class BarItemLink
    {
        internal Control Control;
        internal BarItemLink(BarItem item, bool beginGroup) { Item = item; BeginGroup = beginGroup; }
        public BarItem Item { get; }
        public bool BeginGroup { get; set; }
        public void Focus() { if (Control != null && !Control.IsDisposed) Control.Focus(); }
    }

    public class BarItemLinkCollection : Collection<BarItemLink>
    {
        readonly bool layout;
        internal BarItemLinkCollection(bool layout) { this.layout = layout; }
        public BarItemLink Add(BarItem item) => Add(item, false);
        public BarItemLink Add(BarItem item, bool beginGroup)
        {
            var link = new BarItemLink(item, beginGroup);
            Add(link);
            return link;
        }
        /// <summary>
        /// In this stub the key tip, drop-down key tip and rememberLastCommand arguments are
        /// ignored and only the item and beginGroup are kept, unlike DevExpress, which stores the
        /// key tips on the new link.
        /// </summary>
        public BarItemLink Add(BarItem item, bool beginGroup, string keyTip, string dropDownKeyTip, bool rememberLastCommand) => Add(item, beginGroup);
        internal IEnumerable<BarItemLink> Shown => this.Where(l => l.Item.Visibility != BarItemVisibility.Never).ToArray();
        internal IEnumerable<(BarItem, bool)> Entries => this.Select(l => (l.Item, l.BeginGroup));
        void Changed() { if (layout) Layouts.Raise(); }
        protected override void InsertItem(int index, BarItemLink item) { base.InsertItem(index, item); Changed(); }
        protected override void SetItem(int index, BarItemLink item) { base.SetItem(index, item); Changed(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed(); }
        protected override void ClearItems() { base.ClearItems(); Changed(); }
    }

    public class LinkPersistInfo
    {
        public LinkPersistInfo(BarItem item) { Item = item; }
        public BarItem Item { get; }
        public bool BeginGroup { get; set; }
    }

    public class BarManager
    {
        internal static readonly List<ToolStripDropDown> OpenMenus = new List<ToolStripDropDown>();
        public BarActiveEditor ActiveEditor { get; internal set; }
        public void CloseMenus() { foreach (ToolStripDropDown menu in OpenMenus.ToArray()) menu.Close(); }
    }

    /// <summary>The editor of a BarEditItem that has the focus; its value is what is typed, not yet posted.</summary>
    public class BarActiveEditor
    {
        readonly BarEditItem item;
        readonly RepositoryItem repository;
        internal readonly Control Editor;
        internal BarActiveEditor(BarEditItem item, RepositoryItem repository, Control editor) { this.item = item; this.repository = repository; Editor = editor; }
        public object EditValue { get => repository.GetValue(Editor); set => repository.SetValue(Editor, value); }
        internal void Post() => item.Post(repository, Editor);
    }

    /// <summary>A category of items. In a .resx its text is "Name;Guid".</summary>
    [TypeConverter(typeof(BarManagerCategoryConverter))]
    public class BarManagerCategory
    {
        public BarManagerCategory(string name, Guid guid) { Name = name; Guid = guid; }
        public string Name { get; set; }
        public Guid Guid { get; set; }
    }

    class BarManagerCategoryConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) => sourceType == typeof(string) || base.CanConvertFrom(context, sourceType);
        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
        {
            if (!(value is string text)) return base.ConvertFrom(context, culture, value);
            int split = text.LastIndexOf(';');
            if (split < 0) throw new FormatException("A BarManagerCategory is written \"Name;Guid\": " + text);
            return new BarManagerCategory(text.Substring(0, split), Guid.Parse(text.Substring(split + 1)));
        }
    }

    public class BarManagerProperties
    {
        public bool AllowLinkLighting { get; set; } = true;
    }

    public class DockingProperties
    {
        public Docking2010.Views.DockingViewStyle ViewStyle { get; set; }
    }

    public class BarAndDockingController : Component, ISupportInitialize
    {
        public BarAndDockingController() { }
        public BarAndDockingController(IContainer container) { container?.Add(this); }
        public BarManagerProperties PropertiesBar { get; } = new BarManagerProperties();
        public DockingProperties PropertiesDocking { get; } = new DockingProperties();
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>The controls that show one link of an item.</summary>
    internal sealed class ItemView
    {
        internal ItemView(Control outer) { Outer = outer; }
        internal readonly Control Outer;
        internal Control Inner;
        internal Label Label;
        internal BarItemLink Link;
    }

    /// <summary>A flat ribbon button that, like a bar item, does not take the focus.</summary>
    internal class ItemButton : Button
    {
        internal bool Large;
        public ItemButton()
        {
            SetStyle(ControlStyles.Selectable, false);
            FlatStyle = FlatStyle.Flat;
            FlatAppearance.BorderSize = 0;
            FlatAppearance.MouseOverBackColor = Color.FromArgb(205, 230, 247);
            UseMnemonic = false;
        }
        // A press on the ribbon closes the menus still open (Mono leaves them open on a click elsewhere).
        protected override void OnMouseDown(MouseEventArgs e)
        {
            foreach (ToolStripDropDown menu in BarManager.OpenMenus.ToArray()) menu.Close();
            base.OnMouseDown(e);
        }
        internal void Show(string text, Image image, bool hideText)
        {
            Image = Skin.Fit(image, Large ? 32 : 16);
            Text = hideText && Image != null ? "" : text;
            TextImageRelation = Large ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
            TextAlign = Large ? ContentAlignment.BottomCenter : ContentAlignment.MiddleLeft;
            ImageAlign = Large ? ContentAlignment.TopCenter : ContentAlignment.MiddleLeft;
            Size = Large ? new Size(Math.Max(44, Skin.TextWidth(Text) + 12), Skin.ItemsHeight)
                : new Size(Skin.TextWidth(Text) + (Image != null ? 22 : 0) + 12, Skin.Row);
        }
    }

    internal class ItemCheck : CheckBox
    {
        public ItemCheck() { SetStyle(ControlStyles.Selectable, false); AutoCheck = false; UseMnemonic = false; }
    }

    public class BarItem : Component
    {
        string caption = "", hint;
        bool enabled = true;
        BarItemVisibility visibility;
        internal readonly List<ItemView> Views = new List<ItemView>();
        internal RibbonControl Ribbon;

        public string Name { get; set; }
        public int Id { get; set; }
        public Guid CategoryGuid { get; set; }
        public string Caption { get => caption; set { caption = value ?? ""; Refresh(); } }
        public string Hint { get => hint; set { hint = value; Refresh(); } }
        public bool Enabled { get => enabled; set { enabled = value; Refresh(); } }
        public BarItemVisibility Visibility { get => visibility; set { visibility = value; Layouts.Raise(); } }
        public BarItemLinkAlignment Alignment { get; set; }
        public BarItemImageOptions ImageOptions { get; } = new BarItemImageOptions();
        public BarShortcut ItemShortcut { get; set; }
        public RibbonItemStyles RibbonStyle { get; set; }
        public BarManager Manager => Ribbon?.Manager;
        public event ItemClickEventHandler ItemClick;

        public BarItemLinkCollection GetVisibleLinks()
        {
            var links = new BarItemLinkCollection(false);
            foreach (ItemView v in Live()) if (v.Outer.Visible) links.Add(v.Link);
            return links;
        }

        internal bool IsLarge => (RibbonStyle == RibbonItemStyles.Default || (RibbonStyle & RibbonItemStyles.Large) != 0)
            && (ImageOptions.LargeImage != null || ImageOptions.LargeImageIndex >= 0);
        internal Image SmallImage => Pick(ImageOptions.Image, ImageOptions.DisabledImage, ImageOptions.ImageIndex);
        internal Image LargeImage => Pick(ImageOptions.LargeImage, ImageOptions.DisabledLargeImage, ImageOptions.LargeImageIndex) ?? SmallImage;
        Image Pick(Image image, Image disabled, int index) => (enabled ? null : disabled) ?? image ?? Ribbon?.Images?.Images.Get(index);

        internal ItemView[] Live() { Views.RemoveAll(v => v.Outer.IsDisposed); return Views.ToArray(); }
        internal void Refresh() { foreach (ItemView v in Live()) Update(v); }

        /// <summary>A click on one of the item's controls or menu entries, or its shortcut: the focused editor's value is posted first.</summary>
        internal void PerformClick(BarItemLink link)
        {
            if (!enabled) return;
            Manager?.ActiveEditor?.Post();
            OnClick(link);
        }
        internal virtual void OnClick(BarItemLink link) => ItemClick?.Invoke(this, new ItemClickEventArgs(this, link));

        internal ItemView CreateView(BarItemLink link, bool large)
        {
            ItemView v = NewView(link, large);
            v.Link = link;
            link.Control = v.Inner ?? v.Outer;
            Views.Add(v);
            Update(v);
            return v;
        }
        internal virtual ItemView NewView(BarItemLink link, bool large)
        {
            var button = new ItemButton { Large = large };
            button.Click += (s, e) => OnButtonClick(button, link);
            return new ItemView(button);
        }
        internal virtual void OnButtonClick(ItemButton button, BarItemLink link) => PerformClick(link);
        internal virtual string Arrow => "";
        internal virtual void Update(ItemView v)
        {
            v.Outer.Enabled = enabled;
            // Image-only items show their caption while their image is a blank placeholder (1x1).
            bool hideText = RibbonStyle == RibbonItemStyles.SmallWithoutText && SmallImage != null && SmallImage.Width > 1;
            Skin.Tips.SetToolTip(v.Outer, hint ?? (hideText ? caption : ""));
            if (v.Outer is ItemButton b) b.Show(caption + Arrow, b.Large ? LargeImage : SmallImage, hideText);
        }

        internal ToolStripMenuItem MenuItem() => new ToolStripMenuItem(caption, Skin.Fit(SmallImage, 16))
        {
            Enabled = enabled,
            ToolTipText = hint,
            ShortcutKeyDisplayString = ItemShortcut?.ToString()
        };
        internal virtual ToolStripItem CreateMenuItem()
        {
            ToolStripMenuItem item = MenuItem();
            item.Click += (s, e) => PerformClick(null);
            return item;
        }
    }

    public class BarButtonItem : BarItem
    {
        public BarButtonStyle ButtonStyle { get; set; }
        public PopupMenu DropDownControl { get; set; }
        bool DropsDown => ButtonStyle == BarButtonStyle.DropDown && DropDownControl != null;
        internal override string Arrow => DropsDown ? " ▾" : "";
        internal override void OnButtonClick(ItemButton button, BarItemLink link)
        {
            Point at = button.PointToClient(Cursor.Position);
            if (DropsDown && (button.Large ? at.Y >= button.Height - 18 : at.X >= button.Width - 18))
                DropDownControl.Show(button, new Point(0, button.Height));
            else
                base.OnButtonClick(button, link);
        }
        internal override ToolStripItem CreateMenuItem()
        {
            var item = (ToolStripMenuItem)base.CreateMenuItem();
            if (DropsDown) Menus.Fill(item.DropDownItems, DropDownControl.ItemLinks.Entries);
            return item;
        }
    }

    public class BarCheckItem : BarItem
    {
        bool check;
        public bool Checked
        {
            get => check;
            set
            {
                if (check == value) return;
                check = value;
                Refresh();
                CheckedChanged?.Invoke(this, new ItemClickEventArgs(this, null));
            }
        }
        public bool BindableChecked { get => Checked; set => Checked = value; }
        public event ItemClickEventHandler CheckedChanged;
        internal override void OnClick(BarItemLink link)
        {
            Checked = !Checked;
            base.OnClick(link);
        }
        internal override ItemView NewView(BarItemLink link, bool large)
        {
            var box = new ItemCheck { Appearance = large ? Appearance.Button : Appearance.Normal };
            box.Click += (s, e) => PerformClick(link);
            return new ItemView(box);
        }
        internal override void Update(ItemView v)
        {
            base.Update(v);
            if (!(v.Outer is CheckBox box)) return;
            box.Text = Caption;
            box.Checked = check;
            bool large = box.Appearance == Appearance.Button;
            box.Image = large ? Skin.Fit(LargeImage, 32) : null;
            box.TextImageRelation = TextImageRelation.ImageAboveText;
            box.TextAlign = large ? ContentAlignment.BottomCenter : ContentAlignment.MiddleLeft;
            box.Size = large ? new Size(Math.Max(44, Skin.TextWidth(Caption) + 12), Skin.ItemsHeight) : new Size(Skin.TextWidth(Caption) + 24, Skin.Row);
        }
        internal override ToolStripItem CreateMenuItem()
        {
            var item = (ToolStripMenuItem)base.CreateMenuItem();
            item.Checked = check;
            return item;
        }
    }

    public class BarEditItem : BarItem
    {
        object value;
        RepositoryItem edit;
        readonly RepositoryItem plain = new RepositoryItemTextEdit();
        public RepositoryItem Edit { get => edit; set { edit = value; Layouts.Raise(); } }
        public int EditWidth { get; set; } = 100;
        public object EditValue
        {
            get => value;
            set
            {
                if (Equals(this.value, value)) return;
                this.value = value;
                Refresh();
                EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        public event EventHandler EditValueChanged;
        public event ItemClickEventHandler ShownEditor;

        internal void Post(RepositoryItem repository, Control editor)
        {
            object typed = repository.GetValue(editor);
            if (ValueText.Of(typed) != ValueText.Of(value)) EditValue = typed;
        }

        internal override ItemView NewView(BarItemLink link, bool large)
        {
            RepositoryItem repository = edit ?? plain;
            Control editor = repository.CreateEditor();
            editor.Size = new Size(EditWidth, Skin.Row);
            var label = new Label { AutoSize = false, TextAlign = ContentAlignment.MiddleLeft, Height = Skin.Row, UseMnemonic = false };
            var panel = new Panel { Height = Skin.Row };
            panel.Controls.Add(label);
            panel.Controls.Add(editor);
            editor.Enter += (s, e) =>
            {
                if (Manager != null) Manager.ActiveEditor = new BarActiveEditor(this, repository, editor);
                if (editor is TextBoxBase box) box.SelectAll();
                else if (editor is ComboBox list) list.SelectAll();
                ShownEditor?.Invoke(this, new ItemClickEventArgs(this, link));
            };
            editor.Leave += (s, e) =>
            {
                Post(repository, editor);
                if (Manager?.ActiveEditor?.Editor == editor) Manager.ActiveEditor = null;
            };
            editor.Validated += (s, e) => Post(repository, editor);
            editor.KeyDown += (s, e) =>
            {
                repository.OnKeyDown(s, e);
                if (e.KeyCode == Keys.Enter && !e.Handled) Post(repository, editor);
            };
            if (editor is ComboBox combo)
                combo.SelectionChangeCommitted += (s, e) => { if (combo.SelectedItem != null) EditValue = combo.SelectedItem; };
            if (editor is TrackBar bar)
                bar.Scroll += (s, e) => Post(repository, editor);
            return new ItemView(panel) { Inner = editor, Label = label };
        }

        internal override void Update(ItemView v)
        {
            base.Update(v);
            if (v.Label == null) return;
            v.Label.Text = Caption;
            v.Label.Width = Caption.Length > 0 ? Skin.TextWidth(Caption) + 4 : 0;
            v.Inner.Left = v.Label.Width;
            v.Outer.Width = v.Label.Width + v.Inner.Width;
            RepositoryItem repository = edit ?? plain;
            if (ValueText.Of(repository.GetValue(v.Inner)) != ValueText.Of(value)) repository.SetValue(v.Inner, value);
        }
    }

    public class BarStaticItem : BarItem
    {
        public BarStaticItemSize AutoSize { get; set; } = BarStaticItemSize.Content;
        internal override ItemView NewView(BarItemLink link, bool large) =>
            new ItemView(new Label { AutoSize = false, TextAlign = ContentAlignment.MiddleLeft, Height = Skin.Row, UseMnemonic = false });
        internal override void Update(ItemView v)
        {
            base.Update(v);
            if (!(v.Outer is Label label)) return;
            label.Text = Caption;
            label.Width = Skin.TextWidth(Caption) + 6;
            label.Parent?.PerformLayout();
        }
    }

    public class BarSubItem : BarItem
    {
        ContextMenuStrip menu;
        public RangeCollection<LinkPersistInfo> LinksPersistInfo { get; } = new RangeCollection<LinkPersistInfo>(false);
        IEnumerable<(BarItem, bool)> Entries => LinksPersistInfo.Select(l => (l.Item, l.BeginGroup));
        internal override string Arrow => " ▾";
        internal override void OnButtonClick(ItemButton button, BarItemLink link) =>
            Menus.Show(ref menu, button, new Point(0, button.Height), items => Menus.Fill(items, Entries));
        internal override ToolStripItem CreateMenuItem()
        {
            ToolStripMenuItem item = MenuItem();
            Menus.Fill(item.DropDownItems, Entries);
            return item;
        }
        protected override void Dispose(bool disposing)
        {
            if (disposing) menu?.Dispose();
            base.Dispose(disposing);
        }
    }

    public class BarButtonGroup : BarItem
    {
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection(true);
        internal override ItemView NewView(BarItemLink link, bool large)
        {
            var panel = new Panel { Height = Skin.Row };
            int x = 0;
            foreach (BarItemLink inner in ItemLinks.Shown)
            {
                Control c = inner.Item.CreateView(inner, false).Outer;
                c.Left = x;
                x += c.Width + 2;
                panel.Controls.Add(c);
            }
            panel.Width = Math.Max(1, x);
            return new ItemView(panel);
        }
    }

    public class PopupMenu : Component, ISupportInitialize
    {
        ContextMenuStrip menu;
        public PopupMenu() { }
        public PopupMenu(IContainer container) { container?.Add(this); }
        public string Name { get; set; }
        public RibbonControl Ribbon { get; set; }
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection(false);
        internal virtual void Fill(ToolStripItemCollection items) => Menus.Fill(items, ItemLinks.Entries);
        internal void Show(Control owner, Point at) => Menus.Show(ref menu, owner, at, Fill);
        protected override void Dispose(bool disposing)
        {
            if (disposing) menu?.Dispose();
            base.Dispose(disposing);
        }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>Holds controls shown inside a menu (e.g. a pane of the application menu); hidden until then.</summary>
    public class PopupControlContainer : Control, ISupportInitialize
    {
        public PopupControlContainer() { Visible = false; }
        public PopupControlContainer(IContainer container) : this() { container?.Add(this); }
        public BorderStyles BorderStyle { get; set; }
        public RibbonControl Ribbon { get; set; }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (BorderStyle != BorderStyles.NoBorder) ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Skin.Line, ButtonBorderStyle.Solid);
        }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}

namespace DevExpress.XtraBars.Docking2010.Views
{
    public enum DockingViewStyle { Default, Light }
}

namespace DevExpress.XtraBars.Helpers
{
    /// <summary>Tells every ribbon and status bar that pages, groups, links or item visibility changed.</summary>
    internal static class Layouts
    {
        internal static event Action Changed;
        internal static void Raise() => Changed?.Invoke();
    }
}

namespace DevExpress.XtraBars.Extensions
{
    /// <summary>Builds the ContextMenuStrip menus of popup menus, sub-items and drop-down buttons.</summary>
    internal static class Menus
    {
        internal static void Fill(ToolStripItemCollection items, IEnumerable<(BarItem item, bool beginGroup)> entries)
        {
            foreach (var (item, beginGroup) in entries)
            {
                if (item.Visibility == BarItemVisibility.Never) continue;
                if (beginGroup && items.Count > 0) items.Add(new ToolStripSeparator());
                items.Add(item.CreateMenuItem());
            }
        }

        internal static void Show(ref ContextMenuStrip menu, Control owner, Point at, Action<ToolStripItemCollection> fill)
        {
            if (menu == null)
            {
                ContextMenuStrip created = menu = new ContextMenuStrip();
                created.Closed += (s, e) => BarManager.OpenMenus.Remove(created);
            }
            foreach (ToolStripItem old in menu.Items.Cast<ToolStripItem>().ToArray())
                if (old is ToolStripControlHost) menu.Items.Remove(old); else old.Dispose();
            fill(menu.Items);
            menu.Show(owner, at);
            if (!BarManager.OpenMenus.Contains(menu)) BarManager.OpenMenus.Add(menu);
        }
    }
}
