// Stand-in for the DevExpress WinForms suite: shared pieces (appearance, formats, look and feel, images,
// tool tips, message box, page printing used by the grid and report previews), built on System.Windows.Forms.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum DefaultBoolean { True, False, Default }
    public enum FormatType { None, Numeric, DateTime, Custom }
    public enum HorzAlignment { Default, Near, Center, Far }
    public enum WordWrap { Default, Wrap, NoWrap }

    public class AppearanceOptions
    {
        public bool UseFont { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseBackColor { get; set; }
        public bool UseTextOptions { get; set; }
    }

    public class TextOptions
    {
        internal Action Changed;
        HorzAlignment h;
        public HorzAlignment HAlignment { get => h; set { h = value; Changed?.Invoke(); } }
        /// <summary>
        /// WordWrap is kept but nothing reads it, and Align maps only HAlignment, whereas
        /// DevExpress wraps text when WordWrap is Wrap.
        /// </summary>
        public WordWrap WordWrap { get; set; }
    }

    /// <summary>Colours and font that a control, cell or caption is drawn with; setters notify the owner.</summary>
    public class AppearanceObject
    {
        internal Action Changed;
        Color back, back2, fore; Font font;
        public AppearanceObject() { TextOptions.Changed = () => Changed?.Invoke(); }
        public Color BackColor { get => back; set { back = value; Options.UseBackColor = true; Changed?.Invoke(); } }
        /// <summary>
        /// BackColor2 is kept but ApplyTo never uses it, so no gradient is drawn, whereas
        /// DevExpress blends BackColor into BackColor2 where it paints gradients.
        /// </summary>
        public Color BackColor2 { get => back2; set { back2 = value; Changed?.Invoke(); } }
        public Color ForeColor { get => fore; set { fore = value; Options.UseForeColor = true; Changed?.Invoke(); } }
        public Font Font { get => font; set { font = value; Options.UseFont = true; Changed?.Invoke(); } }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();
        internal HorizontalAlignment? Align => TextOptions.HAlignment == HorzAlignment.Far ? HorizontalAlignment.Right
            : TextOptions.HAlignment == HorzAlignment.Center ? HorizontalAlignment.Center
            : TextOptions.HAlignment == HorzAlignment.Near ? HorizontalAlignment.Left : (HorizontalAlignment?)null;
        internal void ApplyTo(DataGridViewCellStyle s)
        {
            if (back != Color.Empty) s.BackColor = back;
            if (fore != Color.Empty) s.ForeColor = fore;
            if (font != null) s.Font = font;
        }
    }

    /// <summary>How a value is turned into text (FormatType and a .NET format string such as "n2" or "{0:d}").</summary>
    public class FormatInfo
    {
        internal Action Changed;
        FormatType t; string f = "";
        public FormatType FormatType { get => t; set { t = value; Changed?.Invoke(); } }
        public string FormatString { get => f; set { f = value ?? ""; Changed?.Invoke(); } }
        internal string NetFormat => f.StartsWith("{0:") && f.EndsWith("}") ? f.Substring(3, f.Length - 4) : f;
        public string GetDisplayText(object v)
        {
            if (v == null || v is DBNull) return "";
            if (f.Length > 0 && t != FormatType.None)
            {
                if (f.Contains("{0")) return string.Format(CultureInfo.CurrentCulture, f, v);
                if (v is IFormattable fm) return fm.ToString(f, CultureInfo.CurrentCulture);
            }
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }
    }

    /// <summary>Images kept for bars and the navigation bar. ImageStream takes whatever the resources give (may be Nothing).</summary>
    public class ImageCollection : Component, ISupportInitialize
    {
        public ImageCollection() { }
        public ImageCollection(IContainer c) { c?.Add(this); }
        /// <summary>
        /// Kept but never read, so images stored in the resource stream are not loaded and Images
        /// holds only what code adds, whereas DevExpress loads the images from ImageStream.
        /// </summary>
        public object ImageStream { get; set; }
        public Images Images { get; } = new Images();
        internal Image Get(int i) => i >= 0 && i < Images.Count ? Images[i] : null;
        public void BeginInit() { }
        public void EndInit() { }
    }

    [Serializable] public class ImageCollectionStreamer { }

    /// <summary>The images of an ImageCollection; key names may be given for indexes not (yet) filled.</summary>
    public class Images : List<Image>
    {
        /// <summary>
        /// Key names are stored but nothing looks them up; Images is indexed only by position,
        /// while DevExpress can also fetch an image by its key name.
        /// </summary>
        readonly Dictionary<int, string> keys = new Dictionary<int, string>();
        public void SetKeyName(int index, string name) => keys[index] = name;
    }

    public class ToolTipItem { public string Text { get; set; } }

    public class SuperToolTip
    {
        public DefaultBoolean AllowHtmlText { get; set; }
        public List<ToolTipItem> Items { get; } = new List<ToolTipItem>();
        public override string ToString() => string.Join(Environment.NewLine, Items.ConvertAll(i => i.Text));
    }

    public struct PointFloat
    {
        public PointFloat(float x, float y) { X = x; Y = y; }
        public float X { get; set; }
        public float Y { get; set; }
    }

    /// <summary>Plain page printing: a callback draws page n into the margin bounds and says whether more follow.</summary>
    internal static class PagePrinter
    {
        internal static readonly ToolTip Tips = new ToolTip();

        internal static PrintDocument Document(string title, Func<Graphics, Rectangle, int, bool> page)
        {
            var doc = new PrintDocument { DocumentName = title ?? "" };
            int n = 0;
            doc.BeginPrint += (s, e) => n = 0;
            doc.PrintPage += (s, e) => e.HasMorePages = page(e.Graphics, e.MarginBounds, n++);
            return doc;
        }

        /// <summary>
        /// Shows the pages in a PrintPreviewDialog; where no printer is set up (Mono without one cannot run a
        /// print preview) the same pages are drawn on A4 bitmaps (1 px = 1/100 inch) and shown in a plain window.
        /// The window's Tag holds what it previews (source).
        /// </summary>
        internal static void Preview(string title, Margins margins, Func<Graphics, Rectangle, int, bool> page, object source = null)
        {
            bool printer;
            try { printer = new PrinterSettings().IsValid; } catch (Exception) { printer = false; }
            if (printer)
            {
                using (var doc = Document(title, page))
                using (var dlg = new PrintPreviewDialog { Document = doc, Text = title, Width = 900, Height = 700, Tag = source })
                {
                    if (margins != null) doc.DefaultPageSettings.Margins = margins;
                    dlg.ShowDialog();
                }
                return;
            }
            var m = margins ?? new Margins(100, 100, 100, 100);
            var pages = new List<Bitmap>();
            for (bool more = true; more && pages.Count < 500;)
            {
                var bmp = new Bitmap(827, 1169);
                bmp.SetResolution(100, 100);
                using (var g = Graphics.FromImage(bmp))
                {
                    g.Clear(Color.White);
                    more = page(g, new Rectangle(m.Left, m.Top, 827 - m.Left - m.Right, 1169 - m.Top - m.Bottom), pages.Count);
                }
                pages.Add(bmp);
            }
            using (var f = new Form { Text = title, Width = 900, Height = 700, StartPosition = FormStartPosition.CenterScreen, Tag = source })
            {
                var list = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true, FlowDirection = FlowDirection.TopDown, WrapContents = false, BackColor = Color.Gray };
                foreach (var p in pages) list.Controls.Add(new PictureBox { Image = p, SizeMode = PictureBoxSizeMode.AutoSize, Margin = new Padding(10) });
                f.Controls.Add(list);
                f.ShowDialog();
            }
            pages.ForEach(p => p.Dispose());
        }

        /// <summary>Draws a table (header row then rows) from row 'first'; returns the index after the last row drawn.</summary>
        internal static int DrawTable(Graphics g, Rectangle b, string[] head, float[] widths, IList<string[]> rows, int first, Font font)
        {
            using (var bold = new Font(font, FontStyle.Bold))
            {
                float total = 0; foreach (var w in widths) total += w;
                float scale = total > 0 ? Math.Min(1f, b.Width / total) : 1f, lh = font.GetHeight(g) + 4, y = b.Top;
                var sf = new StringFormat(StringFormatFlags.NoWrap) { Trimming = StringTrimming.EllipsisCharacter };
                void Line(string[] cells, Font f)
                {
                    float x = b.Left;
                    for (int i = 0; i < cells.Length; i++)
                    {
                        g.DrawString(cells[i], f, Brushes.Black, new RectangleF(x, y, widths[i] * scale - 4, lh), sf);
                        x += widths[i] * scale;
                    }
                    y += lh;
                }
                Line(head, bold);
                g.DrawLine(Pens.Black, b.Left, y - 2, b.Left + total * scale, y - 2);
                int r = first;
                while (r < rows.Count && y + lh <= b.Bottom) Line(rows[r++], font);
                return r;
            }
        }
    }
}

namespace DevExpress.LookAndFeel
{
    public class UserLookAndFeel
    {
        public string SkinName { get; set; } = "";
        public bool UseDefaultLookAndFeel { get; set; } = true;
        public bool UseWindowsXPTheme { get; set; }
    }

    public class DefaultLookAndFeel : Component
    {
        public DefaultLookAndFeel() { }
        public DefaultLookAndFeel(IContainer c) { c?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
    }
}

namespace DevExpress.Data
{
    public enum ColumnSortOrder { None, Ascending, Descending }
}

namespace DevExpress.XtraPrinting
{
    public enum TextAlignment { TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight }

    public struct PaddingInfo
    {
        public PaddingInfo(int left, int right, int top, int bottom, float dpi) { Left = left; Right = right; Top = top; Bottom = bottom; Dpi = dpi; }
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
        public float Dpi { get; set; }
    }
}

namespace DevExpress.XtraEditors
{
    /// <summary>Hands every call on to MessageBox.Show.</summary>
    public static class XtraMessageBox
    {
        public static DialogResult Show(string text) => MessageBox.Show(text);
        public static DialogResult Show(string text, string caption) => MessageBox.Show(text, caption);
        public static DialogResult Show(string text, string caption, MessageBoxButtons b) => MessageBox.Show(text, caption, b);
        public static DialogResult Show(string text, string caption, MessageBoxButtons b, MessageBoxIcon i) => MessageBox.Show(text, caption, b, i);
        public static DialogResult Show(string text, string caption, MessageBoxButtons b, MessageBoxIcon i, MessageBoxDefaultButton d) => MessageBox.Show(text, caption, b, i, d);
        public static DialogResult Show(IWin32Window owner, string text) => MessageBox.Show(owner, text);
        public static DialogResult Show(IWin32Window owner, string text, string caption) => MessageBox.Show(owner, text, caption);
        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons b) => MessageBox.Show(owner, text, caption, b);
        public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons b, MessageBoxIcon i) => MessageBox.Show(owner, text, caption, b, i);
    }
}
