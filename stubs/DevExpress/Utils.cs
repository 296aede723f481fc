// Stand-in for DevExpress Utils (DevExpress.Utils: appearance, format info, image collection),
// with the shared look (DevExpress.LookAndFeel) and value text (DevExpress.Data) of this stand-in.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    /// <summary>
    /// Appearance, format and image-collection types here mostly hold plain values. Setting an
    /// option on an AppearanceObject's Options or TextOptions fires that AppearanceObject's Changed
    /// callback. A RangeCollection counts its changes, and one built for layout also requests a
    /// ribbon relayout on each change. Setting ImageStream replaces the ImageCollection's images
    /// with the ones decoded from the streamer's text.
    /// </summary>
    public enum DefaultBoolean { Default, True, False }
    public enum FormatType { None, Numeric }
    public enum HorzAlignment { Default, Near, Center, Far }

    public class FormatInfo
    {
        public FormatType FormatType { get; set; }
    }

    public class AppearanceOptions
    {
        bool back, text;
        internal Action Changed;
        public bool UseBackColor { get => back; set { back = value; Changed?.Invoke(); } }
        public bool UseTextOptions { get => text; set { text = value; Changed?.Invoke(); } }
    }

    public class TextOptions
    {
        HorzAlignment h;
        internal Action Changed;
        public HorzAlignment HAlignment { get => h; set { h = value; Changed?.Invoke(); } }
    }

    public class AppearanceObject
    {
        internal Action Changed;
        public AppearanceObject()
        {
            Options.Changed = () => Changed?.Invoke();
            TextOptions.Changed = () => Changed?.Invoke();
        }
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();
    }

    /// <summary>A list with AddRange; a change to a ribbon-shaping list lays the ribbons out again.</summary>
    public class RangeCollection<T> : Collection<T>
    {
        readonly bool layout;
        internal Action<T> Added;
        internal int Version;
        internal RangeCollection(bool layout) { this.layout = layout; }
        public void AddRange(T[] items) { foreach (T item in items) Add(item); }
        void Changed() { Version++; if (layout) XtraBars.Helpers.Layouts.Raise(); }
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); Added?.Invoke(item); Changed(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); Added?.Invoke(item); Changed(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed(); }
        protected override void ClearItems() { base.ClearItems(); Changed(); }
    }

    /// <summary>The images of an ImageCollection, each with an optional key name.</summary>
    public class ImageCollectionImages : Collection<Image>
    {
        readonly Collection<string> keys = new Collection<string>();
        public void SetKeyName(int index, string name)
        {
            while (keys.Count <= index) keys.Add(null);
            keys[index] = name;
        }
        internal Image Get(int index) => index >= 0 && index < Count ? this[index] : null;
    }

    /// <summary>
    /// The stored images of an ImageCollection. In a .resx it is the text of base64 PNG (or any
    /// GDI+ format) images separated by ';'; blank text holds no image.
    /// </summary>
    [TypeConverter(typeof(ImageCollectionStreamerConverter))]
    public class ImageCollectionStreamer
    {
        internal readonly Collection<Image> Images = new Collection<Image>();
        public ImageCollectionStreamer(string text)
        {
            foreach (string part in (text ?? "").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries))
                if (part.Trim().Length > 0)
                    Images.Add(Image.FromStream(new MemoryStream(Convert.FromBase64String(part.Trim()))));
        }
    }

    class ImageCollectionStreamerConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) => sourceType == typeof(string) || base.CanConvertFrom(context, sourceType);
        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value) =>
            value is string s ? new ImageCollectionStreamer(s) : base.ConvertFrom(context, culture, value);
    }

    public class ImageCollection : Component, ISupportInitialize
    {
        ImageCollectionStreamer stream;
        public ImageCollection() { }
        public ImageCollection(IContainer container) { container?.Add(this); }
        public ImageCollectionImages Images { get; } = new ImageCollectionImages();
        public ImageCollectionStreamer ImageStream
        {
            get => stream;
            set
            {
                stream = value;
                Images.Clear();
                if (value != null) foreach (Image i in value.Images) Images.Add(i);
            }
        }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}

namespace DevExpress.Data
{
    /// <summary>The text an editor shows for a value.</summary>
    internal static class ValueText
    {
        internal static string Of(object value) => Convert.ToString(value, CultureInfo.CurrentCulture) ?? "";
    }
}

namespace DevExpress.LookAndFeel
{
    /// <summary>Sizes, colours and tool tips shared by the ribbon, menus and status bar.</summary>
    internal static class Skin
    {
        internal const int Row = 22, ItemsHeight = 72, CaptionHeight = 17, HeaderHeight = 26, StatusHeight = 24;
        internal static readonly Color Accent = Color.FromArgb(43, 87, 154);
        internal static readonly Color Back = Color.FromArgb(243, 243, 243);
        internal static readonly Color Line = Color.FromArgb(213, 213, 213);
        internal static readonly ToolTip Tips = new ToolTip();
        internal static int TextWidth(string text, Font font = null) => TextRenderer.MeasureText(text ?? "", font ?? Control.DefaultFont).Width;
        internal static Image Fit(Image image, int size) =>
            image == null || (image.Width <= size && image.Height <= size) ? image : new Bitmap(image, new Size(size, size));
    }
}
