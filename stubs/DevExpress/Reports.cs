// Stand-in for the DevExpress WinForms suite: XtraReports (report, bands, labels). A renderer is not
// rebuilt: the preview lays out the labels' text at their positions on one page (see PagePrinter.Preview).
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraPrinting;

namespace DevExpress.XtraReports.UI
{
    public class StylePriority
    {
        public bool UseFont { get; set; } = true;
        public bool UseForeColor { get; set; } = true;
        public bool UseTextAlignment { get; set; } = true;
        public bool UseBackColor { get; set; } = true;
    }

    public class XRControlCollection : CollectionBase
    {
        public void AddRange(XRControl[] items) { foreach (var i in items) List.Add(i); }
        public int Add(XRControl c) => List.Add(c);
        public XRControl this[int i] => (XRControl)List[i];
    }

    /// <summary>A report element; positions and sizes are in hundredths of an inch.</summary>
    public class XRControl : Component
    {
        public string Name { get; set; }
        public virtual string Text { get; set; } = "";
        public Font Font { get; set; }
        public Color ForeColor { get; set; } = Color.Black;
        public PointFloat LocationFloat { get; set; }
        public SizeF SizeF { get; set; }
        public PaddingInfo Padding { get; set; }
        public TextAlignment TextAlignment { get; set; }
        public StylePriority StylePriority { get; } = new StylePriority();
        public bool Visible { get; set; } = true;
        public XRControlCollection Controls { get; } = new XRControlCollection();

        internal void Draw(Graphics g, float x, float y)
        {
            foreach (XRControl c in Controls)
            {
                if (!c.Visible) continue;
                var r = new RectangleF(x + c.LocationFloat.X + c.Padding.Left, y + c.LocationFloat.Y + c.Padding.Top,
                    c.SizeF.Width - c.Padding.Left - c.Padding.Right, c.SizeF.Height - c.Padding.Top - c.Padding.Bottom);
                var a = c.TextAlignment.ToString();
                var sf = new StringFormat
                {
                    Alignment = a.EndsWith("Right") ? StringAlignment.Far : a.EndsWith("Center") ? StringAlignment.Center : StringAlignment.Near,
                    LineAlignment = a.StartsWith("Bottom") ? StringAlignment.Far : a.StartsWith("Middle") ? StringAlignment.Center : StringAlignment.Near
                };
                using (var b = new SolidBrush(c.ForeColor))
                    g.DrawString(c.Text ?? "", c.Font ?? Font ?? Default, b, r, sf);
                c.Draw(g, x + c.LocationFloat.X, y + c.LocationFloat.Y);
            }
        }
        internal static readonly Font Default = new Font("Times New Roman", 9.75f);
    }

    public class XRLabel : XRControl { }

    public class Band : XRControl
    {
        public float HeightF { get; set; }
    }

    public class DetailBand : Band { }
    public class PageHeaderBand : Band { }
    public class PageFooterBand : Band { }
    public class ReportHeaderBand : Band { }
    public class TopMarginBand : Band { }
    public class BottomMarginBand : Band { }

    public class BandCollection : CollectionBase
    {
        public void AddRange(Band[] bands) { foreach (var b in bands) List.Add(b); }
        public int Add(Band b) => List.Add(b);
        public Band this[int i] => (Band)List[i];
    }

    /// <summary>A one-page report: report header, page header, detail and page footer bands stacked within the margins.</summary>
    public class XtraReport : Band, ISupportInitialize
    {
        public BandCollection Bands { get; } = new BandCollection();
        public Margins Margins { get; set; } = new Margins(100, 100, 100, 100);
        public string Version { get; set; }
        public void BeginInit() { }
        public void EndInit() { }

        void Page(Graphics g, Rectangle b)
        {
            float y = b.Top;
            // Only these four band kinds are drawn, each band once, stacked downward from the top
            // of the margin area, and the margin bands are skipped; DevExpress prints the detail
            // band once per data row and places the page footer at the foot of every page, while
            // here the footer follows the detail directly.
            foreach (var kind in new[] { typeof(ReportHeaderBand), typeof(PageHeaderBand), typeof(DetailBand), typeof(PageFooterBand) })
                foreach (Band band in Bands)
                    if (band.GetType() == kind && band.Visible) { band.Draw(g, b.Left, y); y += band.HeightF; }
        }

        public void ShowPreviewDialog() => PagePrinter.Preview(Name ?? GetType().Name, Margins, (g, b, n) => { Page(g, b); return false; }, this);

        /// <summary>
        /// Here ShowPreview opens the same modal dialog, whereas in DevExpress ShowPreview shows
        /// the preview without blocking the caller.
        /// </summary>
        public void ShowPreview() => ShowPreviewDialog();
    }
}
