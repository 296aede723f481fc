// Stand-in for DevExpress Ribbon (DevExpress.XtraBars.Ribbon): the ribbon form, the ribbon control with
// its page tabs, groups, page categories, application menu and quick-access toolbar, and the status bar.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraBars.Helpers;
using DevExpress.XtraEditors.Repository;
using Microsoft.Win32;

namespace DevExpress.XtraBars.Ribbon
{
    [Flags]
    public enum RibbonItemStyles { Default = 0, Large = 1, SmallWithText = 2, SmallWithoutText = 4, All = 7 }
    public enum RibbonControlStyle { Default, Office2013 }
    public enum RibbonQuickAccessToolbarLocation { Default, Above, Below, Hidden }

    public delegate void RibbonPageGroupEventHandler(object sender, RibbonPageGroupEventArgs e);

    public class RibbonPageGroupEventArgs : EventArgs
    {
        public RibbonPageGroupEventArgs(RibbonPageGroup pageGroup) { PageGroup = pageGroup; }
        public RibbonPageGroup PageGroup { get; }
    }

    public class FormIconOptions
    {
        readonly Form form;
        internal FormIconOptions(Form form) { this.form = form; }
        public Icon Icon { get => form.Icon; set => form.Icon = value; }
    }

    /// <summary>
    /// This is a plain Form, so the ribbon is not drawn in the title bar as DevExpress draws it.
    /// </summary>
    public class RibbonForm : Form
    {
        internal string Title;
        public RibbonForm() { IconOptions = new FormIconOptions(this); }
        public FormIconOptions IconOptions { get; }
        public RibbonControl Ribbon { get; set; }
        public RibbonStatusBar StatusBar { get; set; }

        // Item shortcuts (BarItem.ItemShortcut) work wherever the focus is in the form.
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData) =>
            (Ribbon != null && Ribbon.RunShortcut(keyData)) || base.ProcessCmdKey(ref msg, keyData);
    }

    /// <summary>What pages, groups and page categories share: a name, a caption (Text) and visibility.</summary>
    public abstract class RibbonPart : Component
    {
        string text = "";
        bool visible = true;
        public string Name { get; set; }
        public string Text { get => text; set { text = value ?? ""; Layouts.Raise(); } }
        public bool Visible { get => visible; set { visible = value; Layouts.Raise(); } }
    }

    public class RibbonPage : RibbonPart
    {
        public RangeCollection<RibbonPageGroup> Groups { get; } = new RangeCollection<RibbonPageGroup>(true);
    }

    public class RibbonPageCategory : RibbonPart
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public RangeCollection<RibbonPage> Pages { get; } = new RangeCollection<RibbonPage>(true);
    }

    public class RibbonPageGroup : RibbonPart
    {
        DefaultBoolean captionButton;
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection(true);
        public DefaultBoolean CaptionButtonVisible { get => captionButton; set { captionButton = value; Layouts.Raise(); } }
        public event RibbonPageGroupEventHandler CaptionButtonClick;
        internal void OnCaptionButtonClick() => CaptionButtonClick?.Invoke(this, new RibbonPageGroupEventArgs(this));
    }

    public class ApplicationMenu : PopupMenu
    {
        ToolStripControlHost right, bottom;
        public ApplicationMenu() { }
        public ApplicationMenu(IContainer container) : base(container) { }
        public PopupControlContainer BottomPaneControlContainer { get; set; }
        public PopupControlContainer RightPaneControlContainer { get; set; }
        public int RightPaneWidth { get; set; } = 200;
        /// <summary>
        /// The right pane is appended below the items after a separator, not beside them as in
        /// DevExpress.
        /// </summary>
        public bool ShowRightPane { get; set; }

        // The menu lists its items, then the right pane (if shown), then the bottom pane.
        internal override void Fill(ToolStripItemCollection items)
        {
            base.Fill(items);
            if (ShowRightPane) AddPane(items, RightPaneControlContainer, ref right, RightPaneWidth);
            AddPane(items, BottomPaneControlContainer, ref bottom, 0);
        }

        static void AddPane(ToolStripItemCollection items, PopupControlContainer pane, ref ToolStripControlHost host, int width)
        {
            if (pane == null) return;
            if (width > 0) pane.Width = width;
            pane.Visible = true;
            // The pane keeps its form's font: the menu's larger one leaves no room for a line in its fixed-height labels.
            host = host ?? new ToolStripControlHost(pane) { AutoSize = false, Font = pane.Font };
            host.Size = pane.Size;
            items.Add(new ToolStripSeparator());
            items.Add(host);
        }
    }

    /// <summary>
    /// The quick-access toolbar. Its layout is text: the line "QuickAccessToolbar", then the name of
    /// each item on it, one a line; in the registry it is the value "QuickAccessToolbar" of the key.
    /// </summary>
    public class RibbonQuickAccessToolbar
    {
        const string Header = "QuickAccessToolbar";
        readonly RibbonControl ribbon;
        internal RibbonQuickAccessToolbar(RibbonControl ribbon) { this.ribbon = ribbon; }
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection(true);

        string Layout() => string.Join(Environment.NewLine, new[] { Header }.Concat(ItemLinks.Select(l => l.Item.Name)));

        void Restore(string layout)
        {
            string[] lines = (layout ?? "").Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries).Select(l => l.Trim()).ToArray();
            // The text format is this stub's own. A layout written by DevExpress does not open
            // with this header, so Restore returns and leaves the toolbar as it is.
            if (lines.Length == 0 || lines[0] != Header) return;
            ItemLinks.Clear();
            foreach (string name in lines.Skip(1))
            {
                BarItem item = ribbon.Items.FirstOrDefault(i => i.Name == name);
                if (item != null) ItemLinks.Add(item);
            }
        }

        public void SaveLayoutToStream(Stream stream)
        {
            var writer = new StreamWriter(stream, new UTF8Encoding(false), 1024, true);
            writer.Write(Layout());
            writer.Flush();
        }

        public void RestoreLayoutFromStream(Stream stream)
        {
            using (var reader = new StreamReader(stream, Encoding.UTF8, true, 1024, true)) Restore(reader.ReadToEnd());
        }

        public void SaveLayoutToRegistry(string path) => Registry.SetValue(path.TrimEnd('\\'), Header, Layout());

        public void RestoreLayoutFromRegistry(string path) => Restore(Registry.GetValue(path.TrimEnd('\\'), Header, null) as string);
    }

    public class RibbonControl : Control, ISupportInitialize
    {
        bool init, pending;
        RibbonPage selected;
        string documentCaption;
        RibbonQuickAccessToolbarLocation toolbarLocation;
        ContextMenuStrip qatMenu;

        public RibbonControl()
        {
            Dock = DockStyle.Top;
            BackColor = Skin.Back;
            Toolbar = new RibbonQuickAccessToolbar(this);
            Items.Added = item => item.Ribbon = this;
            Layouts.Changed += LayoutChanged;
            Rebuild();
        }

        public PopupMenu ApplicationButtonDropDownControl { get; set; }
        public BarItemImageOptions ApplicationButtonImageOptions { get; } = new BarItemImageOptions();
        public bool AutoSizeItems { get; set; }
        public RangeCollection<BarManagerCategory> Categories { get; } = new RangeCollection<BarManagerCategory>(false);
        public BarAndDockingController Controller { get; set; }
        public BarButtonItem ExpandCollapseItem { get; } = new BarButtonItem();
        public BarEditItem SearchEditItem { get; } = new BarEditItem();
        public ImageCollection Images { get; set; }
        public RangeCollection<BarItem> Items { get; } = new RangeCollection<BarItem>(false);
        public BarManager Manager { get; } = new BarManager();
        public int MaxItemId { get; set; }
        public RangeCollection<RibbonPageCategory> PageCategories { get; } = new RangeCollection<RibbonPageCategory>(true);
        public BarItemLinkCollection PageHeaderItemLinks { get; } = new BarItemLinkCollection(true);
        public RangeCollection<RibbonPage> Pages { get; } = new RangeCollection<RibbonPage>(true);
        public BarItemLinkCollection QuickToolbarItemLinks => Toolbar.ItemLinks;
        public RangeCollection<RepositoryItem> RepositoryItems { get; } = new RangeCollection<RepositoryItem>(false);
        /// <summary>
        /// This is stored only, and the ribbon looks the same whatever the style, unlike
        /// DevExpress.
        /// </summary>
        public RibbonControlStyle RibbonStyle { get; set; }
        public RibbonStatusBar StatusBar { get; set; }
        public RibbonQuickAccessToolbar Toolbar { get; }

        /// <summary>Shown before the form's own caption, as "document - caption".</summary>
        public string ApplicationDocumentCaption
        {
            get => documentCaption;
            set
            {
                documentCaption = value;
                if (!(FindForm() is RibbonForm form)) return;
                if (form.Title == null) form.Title = form.Text;
                form.Text = string.IsNullOrEmpty(value) ? form.Title : value + " - " + form.Title;
            }
        }

        public RibbonPage SelectedPage
        {
            get { RibbonPage[] shown = ShownPages(); return shown.Contains(selected) ? selected : shown.FirstOrDefault(); }
            set { selected = value; LayoutChanged(); }
        }

        public RibbonQuickAccessToolbarLocation ToolbarLocation
        {
            get => toolbarLocation;
            set
            {
                if (toolbarLocation == value) return;
                toolbarLocation = value;
                LayoutChanged();
                ToolbarLocationChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        public event EventHandler ToolbarLocationChanged;

        RibbonPage[] ShownPages() => Pages.Where(p => p.Visible)
            .Concat(PageCategories.Where(c => c.Visible).SelectMany(c => c.Pages.Where(p => p.Visible))).ToArray();

        internal bool RunShortcut(Keys keys)
        {
            BarItem item = Items.FirstOrDefault(i => i.ItemShortcut != null && i.ItemShortcut.Key == keys && i.Enabled);
            item?.PerformClick(null);
            return item != null;
        }

        void ISupportInitialize.BeginInit() => init = true;
        void ISupportInitialize.EndInit() { init = false; Rebuild(); }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                Layouts.Changed -= LayoutChanged;
                qatMenu?.Dispose();
                foreach (BarItem item in Items) item.Dispose();
            }
            base.Dispose(disposing);
        }

        // Once the window exists, changes are gathered and laid out together after the current event.
        void LayoutChanged()
        {
            if (init || IsDisposed) return;
            if (!IsHandleCreated) { Rebuild(); return; }
            if (pending) return;
            pending = true;
            BeginInvoke((Action)(() => { pending = false; Rebuild(); }));
        }

        void Rebuild()
        {
            if (init || IsDisposed) return;
            SuspendLayout();
            foreach (Control old in Controls.Cast<Control>().ToArray()) old.Dispose();
            bool below = toolbarLocation == RibbonQuickAccessToolbarLocation.Below;
            bool above = toolbarLocation == RibbonQuickAccessToolbarLocation.Default || toolbarLocation == RibbonQuickAccessToolbarLocation.Above;

            var body = new Panel { Dock = DockStyle.Fill, BackColor = Color.White };
            Controls.Add(body);
            if (below)
            {
                var strip = Strip(DockStyle.Bottom);
                strip.Height = Skin.Row + 4;
                AddToolbar(strip);
                Controls.Add(strip);
            }
            var header = new Panel { Dock = DockStyle.Top, Height = Skin.HeaderHeight };
            FlowLayoutPanel left = Strip(DockStyle.Fill), right = Strip(DockStyle.Right);
            header.Controls.Add(left);
            header.Controls.Add(right);
            Controls.Add(header);

            if (ApplicationButtonDropDownControl != null)
            {
                var app = new ItemButton { Text = "File", BackColor = Skin.Accent, ForeColor = Color.White, Size = new Size(52, Skin.HeaderHeight - 2) };
                app.FlatAppearance.MouseOverBackColor = Color.FromArgb(25, 71, 138);
                app.Click += (s, e) => ApplicationButtonDropDownControl.Show(app, new Point(0, app.Height));
                Add(left, app);
            }
            if (above) AddToolbar(left);
            RibbonPage page = SelectedPage;
            foreach (RibbonPage p in ShownPages())
            {
                // A page category shows only as a tooltip on its tabs and as their back color.
                // DevExpress draws the category's caption in a header above its pages.
                RibbonPageCategory category = PageCategories.FirstOrDefault(c => c.Pages.Contains(p));
                var tab = new ItemButton { Text = p.Text, Size = new Size(Skin.TextWidth(p.Text) + 20, Skin.HeaderHeight - 2) };
                if (p == page) { tab.BackColor = Color.White; tab.ForeColor = Skin.Accent; }
                else if (category != null && category.Appearance.Options.UseBackColor) tab.BackColor = category.Appearance.BackColor;
                if (category != null) Skin.Tips.SetToolTip(tab, category.Text);
                RibbonPage target = p;
                tab.Click += (s, e) => SelectedPage = target;
                Add(left, tab);
            }
            foreach (BarItemLink link in PageHeaderItemLinks.Shown) Add(right, link.Item.CreateView(link, false).Outer);
            right.Width = right.Controls.Cast<Control>().Sum(c => c.Width + 2) + 2;

            // Groups keep their full width however narrow the ribbon is. DevExpress reduces or
            // collapses groups when room runs short.
            int x = 2;
            if (page != null)
                foreach (RibbonPageGroup group in page.Groups.Where(g => g.Visible))
                {
                    Control g = BuildGroup(group);
                    g.Location = new Point(x, 1);
                    body.Controls.Add(g);
                    x += g.Width + 1;
                }
            // The height is fixed here, and there is no way to minimize the ribbon. In DevExpress,
            // double-clicking a page tab collapses it.
            Height = Skin.HeaderHeight + Skin.ItemsHeight + Skin.CaptionHeight + 6 + (below ? Skin.Row + 4 : 0);
            ResumeLayout();
        }

        static FlowLayoutPanel Strip(DockStyle dock) =>
            new FlowLayoutPanel { Dock = dock, WrapContents = false, Padding = new Padding(1, 1, 1, 0), Margin = Padding.Empty };

        static void Add(FlowLayoutPanel strip, Control c)
        {
            c.Margin = new Padding(1, 0, 1, 0);
            strip.Controls.Add(c);
        }

        void AddToolbar(FlowLayoutPanel strip)
        {
            foreach (BarItemLink link in Toolbar.ItemLinks.Shown)
            {
                ItemView v = link.Item.CreateView(link, false);
                AttachQatMenu(v, link);
                Add(strip, v.Outer);
            }
        }

        // Items lie in columns of up to three rows; a large item, or a link that begins a group, starts a new column.
        Control BuildGroup(RibbonPageGroup group)
        {
            var panel = new Panel { Height = Skin.ItemsHeight + Skin.CaptionHeight + 4 };
            int x = 3, y = 0, column = 0;
            foreach (BarItemLink link in group.ItemLinks.Shown)
            {
                bool large = link.Item.IsLarge;
                ItemView v = link.Item.CreateView(link, large);
                Control c = v.Outer;
                if (column > 0 && (large || link.BeginGroup || y + c.Height > Skin.ItemsHeight))
                {
                    x += column + 4;
                    y = 0;
                    column = 0;
                }
                c.Location = new Point(x, y + 1);
                panel.Controls.Add(c);
                AttachQatMenu(v, null);
                column = Math.Max(column, c.Width);
                y = large ? Skin.ItemsHeight : y + c.Height + 2;
            }
            bool button = group.CaptionButtonVisible != DefaultBoolean.False;
            int width = Math.Max(x + column + 3, Skin.TextWidth(group.Text) + (button ? 28 : 12));
            panel.Width = width;
            panel.Controls.Add(new Label
            {
                Text = group.Text,
                TextAlign = ContentAlignment.MiddleCenter,
                ForeColor = Color.DimGray,
                UseMnemonic = false,
                Bounds = new Rectangle(0, Skin.ItemsHeight + 3, width, Skin.CaptionHeight)
            });
            if (button)
            {
                var caption = new ItemButton { Name = "CaptionButton", Bounds = new Rectangle(width - 18, Skin.ItemsHeight + 3, 16, Skin.CaptionHeight) };
                caption.Paint += (s, e) =>
                {
                    using (var pen = new Pen(Color.DimGray))
                        e.Graphics.DrawLines(pen, new[] { new Point(4, 4), new Point(11, 11), new Point(11, 6), new Point(11, 11), new Point(6, 11) });
                };
                caption.Click += (s, e) => group.OnCaptionButtonClick();
                panel.Controls.Add(caption);
                caption.BringToFront();
            }
            panel.Paint += (s, e) => { using (var pen = new Pen(Skin.Line)) e.Graphics.DrawLine(pen, width - 1, 4, width - 1, panel.Height - 4); };
            return panel;
        }

        // Right-click on an item: add it to (or remove it from) the quick-access toolbar, or move the toolbar.
        void AttachQatMenu(ItemView v, BarItemLink toolbarLink)
        {
            MouseEventHandler handler = (s, e) =>
            {
                if (e.Button != MouseButtons.Right) return;
                qatMenu = qatMenu ?? new ContextMenuStrip();
                qatMenu.Items.Clear();
                BarItem item = v.Link.Item;
                if (toolbarLink != null)
                    qatMenu.Items.Add("Remove from Quick Access Toolbar", null, (s2, e2) => Toolbar.ItemLinks.Remove(toolbarLink));
                else if (!Toolbar.ItemLinks.Any(l => l.Item == item))
                    qatMenu.Items.Add("Add to Quick Access Toolbar", null, (s2, e2) => Toolbar.ItemLinks.Add(item));
                bool below = toolbarLocation == RibbonQuickAccessToolbarLocation.Below;
                qatMenu.Items.Add(below ? "Show Quick Access Toolbar Above the Ribbon" : "Show Quick Access Toolbar Below the Ribbon", null,
                    (s2, e2) => ToolbarLocation = below ? RibbonQuickAccessToolbarLocation.Above : RibbonQuickAccessToolbarLocation.Below);
                qatMenu.Show((Control)s, e.Location);
            };
            v.Outer.MouseUp += handler;
            if (v.Label != null) v.Label.MouseUp += handler;
        }
    }

    public class RibbonStatusBar : Control
    {
        readonly List<ItemView> views = new List<ItemView>();
        string shown;

        public RibbonStatusBar()
        {
            Dock = DockStyle.Bottom;
            Height = Skin.StatusHeight;
            BackColor = Skin.Back;
            Layouts.Changed += Rebuild;
        }

        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection(true);
        public RibbonControl Ribbon { get; set; }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Layouts.Changed -= Rebuild;
            base.Dispose(disposing);
        }

        void Rebuild()
        {
            BarItemLink[] links = ItemLinks.Shown.ToArray();
            string now = string.Join(",", links.Select(l => l.GetHashCode()));
            if (now == shown || IsDisposed) return;
            shown = now;
            foreach (ItemView v in views) v.Outer.Dispose();
            views.Clear();
            foreach (BarItemLink link in links)
            {
                ItemView v = link.Item.CreateView(link, false);
                views.Add(v);
                Controls.Add(v.Outer);
            }
            PerformLayout();
        }

        // Items run from the left; right-aligned ones from the right; the first Spring static item takes the room left.
        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            const int gap = 6;
            int right = Width - 4, used = 4;
            ItemView spring = views.FirstOrDefault(v => v.Link.Item is BarStaticItem s && s.AutoSize == BarStaticItemSize.Spring);
            foreach (ItemView v in views)
            {
                v.Outer.Top = (Height - v.Outer.Height) / 2;
                if (v.Link.Item.Alignment == BarItemLinkAlignment.Right) { right -= v.Outer.Width; v.Outer.Left = right; right -= gap; }
                else if (v != spring) used += v.Outer.Width + gap;
            }
            if (spring != null) spring.Outer.Width = Math.Max(0, right - used);
            int x = 4;
            foreach (ItemView v in views.Where(v => v.Link.Item.Alignment != BarItemLinkAlignment.Right))
            {
                v.Outer.Left = x;
                x += v.Outer.Width + gap;
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            using (var pen = new Pen(Skin.Line)) e.Graphics.DrawLine(pen, 0, 0, Width, 0);
        }
    }
}
