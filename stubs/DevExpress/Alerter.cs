// Stand-in for DevExpress Alerter (DevExpress.XtraBars.Alerter): an alert shown for a few seconds in a
// small window at a corner of the owner's screen.
using System.ComponentModel;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Alerter
{
    /// <summary>
    /// Every alert goes to the same corner spot, so alerts shown together overlap; DevExpress
    /// stacks them instead.
    /// </summary>
    public enum AlertFormLocation { TopLeft, TopRight, BottomLeft, BottomRight }

    /// <summary>Shows alerts; each closes after 7 seconds or by its close button.</summary>
    public class AlertControl : Component
    {
        public AlertFormLocation FormLocation { get; set; } = AlertFormLocation.BottomRight;
        /// <summary>
        /// This is stored only, and no pin button is drawn. DevExpress shows one by default so that
        /// an alert can be kept open.
        /// </summary>
        public bool ShowPinButton { get; set; } = true;
        public bool AllowHtmlText { get; set; }
        public bool AutoHeight { get; set; }
        public bool AllowHotTrack { get; set; } = true;
        public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
        public AppearanceObject AppearanceText { get; } = new AppearanceObject();

        /// <summary>With AllowHtmlText, &lt;br&gt; breaks the line and other tags are dropped.</summary>
        public void Show(Form owner, string caption, string text)
        {
            const int width = 340;
            text = text ?? "";
            // Only <br> is kept, as a line break. DevExpress also renders formatting tags such as
            // <b>, which this stub strips.
            if (AllowHtmlText) text = Regex.Replace(Regex.Replace(text, @"<br\s*/?>", "\n", RegexOptions.IgnoreCase), "<[^>]*>", "");
            Font captionFont = AppearanceCaption.Font ?? new Font(Control.DefaultFont, FontStyle.Bold);
            Font textFont = AppearanceText.Font ?? Control.DefaultFont;
            int textHeight = AutoHeight ? TextRenderer.MeasureText(text, textFont, new Size(width - 16, 0), TextFormatFlags.WordBreak).Height + 4 : 60;
            var form = new Form
            {
                FormBorderStyle = FormBorderStyle.None,
                ShowInTaskbar = false,
                StartPosition = FormStartPosition.Manual,
                TopMost = true,
                BackColor = Color.White,
                Size = new Size(width, textHeight + 44)
            };
            var title = new Label { Text = caption, Font = captionFont, UseMnemonic = false, Bounds = new Rectangle(8, 6, width - 60, 26) };
            if (!AppearanceCaption.ForeColor.IsEmpty) title.ForeColor = AppearanceCaption.ForeColor;
            var body = new Label { Text = text, Font = textFont, UseMnemonic = false, Bounds = new Rectangle(8, 36, width - 16, textHeight) };
            if (!AppearanceText.ForeColor.IsEmpty) body.ForeColor = AppearanceText.ForeColor;
            var close = new Button { Text = "×", FlatStyle = FlatStyle.Flat, Bounds = new Rectangle(width - 28, 4, 24, 24) };
            close.FlatAppearance.BorderSize = 0;
            close.Click += (s, e) => form.Close();
            form.Controls.AddRange(new Control[] { title, body, close });
            var timer = new Timer { Interval = 7000 };
            timer.Tick += (s, e) => form.Close();
            form.FormClosed += (s, e) => timer.Dispose();
            form.Paint += (s, e) => ControlPaint.DrawBorder(e.Graphics, form.ClientRectangle, Color.Gray, ButtonBorderStyle.Solid);

            Rectangle area = owner != null ? Screen.GetWorkingArea(owner) : Screen.PrimaryScreen.WorkingArea;
            int left = FormLocation == AlertFormLocation.TopLeft || FormLocation == AlertFormLocation.BottomLeft ? area.Left + 8 : area.Right - form.Width - 8;
            int top = FormLocation == AlertFormLocation.TopLeft || FormLocation == AlertFormLocation.TopRight ? area.Top + 8 : area.Bottom - form.Height - 8;
            form.Location = new Point(left, top);
            timer.Start();
            form.Show(owner);
        }
    }
}
