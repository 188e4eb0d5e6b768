// Stand-in for the DevExpress WinForms suite: bars (BarManager, Bar and its items, popup menus) shown as
// System.Windows.Forms tool strips in the form's dock controls, and the navigation bar (NavBarControl,
// groups and items) shown as a column of group headers and link buttons.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars
{
    [Flags] public enum BarCanDockStyle { None = 0, Floating = 1, Top = 2, Left = 4, Right = 8, Bottom = 16, Standalone = 32, All = 63 }
    public enum BarDockStyle { None, Left, Top, Right, Bottom, Standalone }
    public enum BarItemLinkAlignment { Default, Left, Right }
    public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
    public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
    [Flags] public enum BarLinkUserDefines { None = 0, Caption = 1, Glyph = 2, PaintStyle = 4, Width = 8 }

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item, LinkPersistInfo link) { Item = item; Link = link; }
        public BarItem Item { get; }
        public LinkPersistInfo Link { get; }
    }
    public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);

    /// <summary>A command of the bars; each place it is shown is a tool strip item kept in step with it.</summary>
    public class BarItem : Component
    {
        internal BarManager Manager;
        readonly List<ToolStripItem> views = new List<ToolStripItem>();
        string caption = ""; bool enabled = true; BarItemVisibility vis; SuperToolTip tip;
        public string Caption { get => caption; set { caption = value ?? ""; Update(); } }
        public bool Enabled { get => enabled; set { enabled = value; Update(); } }
        public BarItemVisibility Visibility { get => vis; set { vis = value; Update(); } }
        public SuperToolTip SuperTip { get => tip; set { tip = value; Update(); } }
        public int Id { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// Read only when the item is attached to a tool strip item, so a later change does not
        /// change an image already shown, unlike DevExpress, where setting ImageIndex updates the
        /// glyph.
        /// </summary>
        public int ImageIndex { get; set; } = -1;
        public object Tag { get; set; }
        public event ItemClickEventHandler ItemClick;
        /// <summary>Raises ItemClick as a click on the item does (only when it is enabled).</summary>
        public void PerformClick() { if (enabled) ItemClick?.Invoke(Manager ?? (object)this, new ItemClickEventArgs(this, null)); }
        internal void Attach(ToolStripItem t)
        {
            views.Add(t);
            // Every click goes through PerformClick, so ItemClick always carries a null Link,
            // whereas DevExpress passes the link that was clicked.
            t.Click += (s, e) => PerformClick();
            t.Disposed += (s, e) => views.Remove(t);
            // The manager's Images must be an ImageCollection here; an ImageList, which DevExpress
            // also accepts, gives no image, as does an index outside the collection.
            t.Image = (Manager?.Images as ImageCollection)?.Get(ImageIndex);
            t.DisplayStyle = t.Image == null ? ToolStripItemDisplayStyle.Text : ToolStripItemDisplayStyle.ImageAndText;
            Update();
        }
        void Update()
        {
            foreach (var t in views)
            {
                // OnlyInCustomizing and OnlyInRuntime both leave the item shown and only Never
                // hides it, whereas DevExpress hides OnlyInCustomizing items at run time.
                t.Text = caption; t.Enabled = enabled; t.Available = vis != BarItemVisibility.Never;
                t.ToolTipText = tip?.ToString() ?? "";
            }
        }
    }

    public class BarButtonItem : BarItem { }

    public class BarStaticItem : BarItem
    {
        public BarItemLinkAlignment Alignment { get; set; }
        public StringAlignment TextAlignment { get; set; }
    }

    public class BarSubItem : BarItem
    {
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
    }

    /// <summary>One placement of an item on a bar or menu; BeginGroup puts a separator before it.</summary>
    public class LinkPersistInfo
    {
        public LinkPersistInfo() { }
        public LinkPersistInfo(BarItem item) { Item = item; }
        public LinkPersistInfo(BarItem item, bool beginGroup) { Item = item; BeginGroup = beginGroup; }
        /// <summary>
        /// userDefine is ignored by this and the next constructor, and the next one also drops
        /// caption, visible, width and glyph, so the link always shows the item's own caption,
        /// whereas DevExpress uses those values for the flags set in userDefine.
        /// </summary>
        public LinkPersistInfo(BarLinkUserDefines userDefine, BarItem item, BarItemPaintStyle paintStyle) { Item = item; PaintStyle = paintStyle; }
        public LinkPersistInfo(BarLinkUserDefines userDefine, BarItem item, string caption, bool beginGroup, bool visible, bool mostRecentlyUsed, int width, Image glyph, BarItemPaintStyle paintStyle)
        { Item = item; BeginGroup = beginGroup; PaintStyle = paintStyle; }
        public BarItem Item { get; set; }
        public bool BeginGroup { get; set; }
        public BarItemPaintStyle PaintStyle { get; set; }
    }

    public class LinksInfo : CollectionBase
    {
        public void AddRange(LinkPersistInfo[] links) { foreach (var l in links) List.Add(l); }
        public int Add(LinkPersistInfo l) => List.Add(l);
        public LinkPersistInfo this[int i] => (LinkPersistInfo)List[i];
    }

    public class OptionsBar
    {
        public bool AllowQuickCustomization { get; set; } = true;
        public bool DisableCustomization { get; set; }
        public bool DrawDragBorder { get; set; } = true;
        public bool MultiLine { get; set; }
        public bool UseWholeRow { get; set; }
    }

    public class Bar
    {
        public string BarName { get; set; }
        public string Text { get; set; }
        public BarCanDockStyle CanDockStyle { get; set; } = BarCanDockStyle.All;
        /// <summary>
        /// DockRow and DockCol are not read; the stacking of bars on a side comes from the order of
        /// the Bars list, not from these values as in DevExpress.
        /// </summary>
        public int DockCol { get; set; }
        public int DockRow { get; set; }
        public BarDockStyle DockStyle { get; set; } = BarDockStyle.Top;
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
        public OptionsBar OptionsBar { get; } = new OptionsBar();
    }

    /// <summary>A strip of the form's edge where the manager shows the bars docked on that side.</summary>
    public class BarDockControl : Control
    {
        public BarManager Manager { get; set; }
        protected override void OnCreateControl() { base.OnCreateControl(); if (Controls.Count == 0) Manager?.Build(); }
    }

    public class BarDockControls : List<BarDockControl> { }

    public class BarItems : List<BarItem> { }

    public class Bars : List<Bar> { }

    /// <summary>Holds the bars and items and shows each bar as a ToolStrip in the BarDockControl of its side
    /// (dock controls without a Dock are docked Top, Bottom, Left, Right in the order they were added).</summary>
    public class BarManager : Component, ISupportInitialize
    {
        public BarManager() { }
        public BarManager(IContainer c) { c?.Add(this); }
        public bool AllowCustomization { get; set; }
        public Bars Bars { get; } = new Bars();
        public BarDockControls DockControls { get; } = new BarDockControls();
        public Control Form { get; set; }
        public object Images { get; set; }
        public BarItems Items { get; } = new BarItems();
        public Bar MainMenu { get; set; }
        public Bar StatusBar { get; set; }
        public int MaxItemId { get; set; }
        public void BeginInit() { }
        public void EndInit() => Build();

        internal void Build()
        {
            foreach (var i in Items) i.Manager = this;
            var sides = new[] { DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right };
            for (int n = 0; n < DockControls.Count; n++)
            {
                var dc = DockControls[n];
                dc.Manager = this;
                if (dc.Dock == DockStyle.None && n < 4) dc.Dock = sides[n];
                foreach (Control c in dc.Controls) c.Dispose();
                dc.Controls.Clear();
                // Only Top and Bottom dock controls get bars, so a bar docked Left, Right,
                // Standalone or None is never shown, unlike DevExpress, which shows bars on every
                // side.
                var side = dc.Dock == DockStyle.Top ? BarDockStyle.Top : dc.Dock == DockStyle.Bottom ? BarDockStyle.Bottom : BarDockStyle.None;
                if (side == BarDockStyle.None) continue;
                int h = 0;
                for (int b = Bars.Count - 1; b >= 0; b--)
                {
                    if (Bars[b].DockStyle != side) continue;
                    var ts = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, Text = Bars[b].Text, CanOverflow = true };
                    if (Bars[b] == StatusBar) ts.RenderMode = ToolStripRenderMode.System;
                    Fill(ts.Items, Bars[b].LinksPersistInfo);
                    dc.Controls.Add(ts);
                    h += ts.PreferredSize.Height;
                }
                dc.Height = h;
            }
        }

        internal void Fill(ToolStripItemCollection into, LinksInfo links, bool menu = false)
        {
            foreach (LinkPersistInfo l in links)
            {
                if (l.Item == null) continue;
                if (l.Item.Manager == null) l.Item.Manager = this;
                if (l.BeginGroup && into.Count > 0) into.Add(new ToolStripSeparator());
                ToolStripItem t;
                if (l.Item is BarSubItem sub)
                {
                    var dd = menu ? (ToolStripDropDownItem)new ToolStripMenuItem() : new ToolStripDropDownButton();
                    Fill(dd.DropDownItems, sub.LinksPersistInfo, true);
                    t = dd;
                }
                else if (l.Item is BarStaticItem st)
                    t = new ToolStripLabel { Alignment = st.Alignment == BarItemLinkAlignment.Right ? ToolStripItemAlignment.Right : ToolStripItemAlignment.Left };
                else t = menu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripButton();
                into.Add(t);
                l.Item.Attach(t);
            }
        }
    }

    public class PopupMenu : Component, ISupportInitialize
    {
        public PopupMenu() { }
        public PopupMenu(IContainer c) { c?.Add(this); }
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
        public BarManager Manager { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// Takes a control and a point relative to it, as ContextMenuStrip.Show does, unlike the
        /// DevExpress ShowPopup(Point), which takes screen coordinates; with no Manager, a new
        /// BarManager with no images fills the menu.
        /// </summary>
        internal void ShowPopup(Control at, Point p)
        {
            var m = new ContextMenuStrip();
            (Manager ?? new BarManager()).Fill(m.Items, LinksPersistInfo, true);
            m.Closed += (s, e) => at.BeginInvoke((Action)m.Dispose);
            m.Show(at, p);
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraNavBar
{
    public enum NavBarGroupStyle { Default, LargeIconsText, SmallIconsText, LargeIconsList, SmallIconsList, ControlContainer }
    public enum NavBarViewKind { Default, ExplorerBar, SideBar, NavigationPane }

    public class NavBarItemLink
    {
        public NavBarItemLink() { }
        public NavBarItemLink(NavBarItem item) { Item = item; }
        public NavBarItem Item { get; set; }
        public NavBarGroup Group { get; internal set; }
        public string Caption => Item?.Caption ?? "";
    }

    public class NavBarLinkEventArgs : EventArgs
    {
        public NavBarLinkEventArgs(NavBarItemLink link) { Link = link; }
        public NavBarItemLink Link { get; }
    }
    public delegate void NavBarLinkEventHandler(object sender, NavBarLinkEventArgs e);

    /// <summary>A link of the navigation bar; shown as a flat button in each group that links it.</summary>
    public class NavBarItem : Component
    {
        readonly List<Button> views = new List<Button>();
        string caption = ""; bool enabled = true, visible = true;
        public string Caption { get => caption; set { caption = value ?? ""; Update(); } }
        public bool Enabled { get => enabled; set { enabled = value; Update(); } }
        public bool Visible { get => visible; set { visible = value; Update(); } }
        public string Name { get; set; }
        public bool CanDrag { get; set; } = true;
        public int SmallImageIndex { get; set; } = -1;
        public int LargeImageIndex { get; set; } = -1;
        /// <summary>
        /// Both appearances are kept but never applied to the link buttons, whereas DevExpress
        /// draws hot-tracked and pressed links with them.
        /// </summary>
        public AppearanceObject AppearanceHotTracked { get; } = new AppearanceObject();
        public AppearanceObject AppearancePressed { get; } = new AppearanceObject();
        public event NavBarLinkEventHandler LinkClicked;
        internal void Attach(Button b, NavBarItemLink link)
        {
            views.Add(b);
            b.Click += (s, e) => { if (enabled) LinkClicked?.Invoke(this, new NavBarLinkEventArgs(link)); };
            b.Disposed += (s, e) => views.Remove(b);
            Update();
        }
        void Update() { foreach (var b in views) { b.Text = caption; b.Enabled = enabled; b.Visible = visible; (b.Parent as NavBarControl)?.Arrange(); } }
    }

    public class NavBarItemLinks : CollectionBase
    {
        internal NavBarGroup Group;
        public void AddRange(NavBarItemLink[] links) { foreach (var l in links) { l.Group = Group; List.Add(l); } Group.Nav?.Build(); }
        public NavBarItemLink Add(NavBarItem item) { var l = new NavBarItemLink(item) { Group = Group }; List.Add(l); Group.Nav?.Build(); return l; }
        public NavBarItemLink this[int i] => (NavBarItemLink)List[i];
    }

    public class NavBarGroup : Component
    {
        internal NavBarControl Nav;
        string caption = ""; bool expanded;
        internal bool Collapsed;
        public NavBarGroup() { ItemLinks.Group = this; }
        public string Caption { get => caption; set { caption = value ?? ""; Nav?.Build(); } }
        /// <summary>Kept as set; the stand-in shows every group's links until its header is clicked.</summary>
        public bool Expanded { get => expanded; set { expanded = value; Collapsed = !value && Collapsed; Nav?.Build(); } }
        /// <summary>
        /// Not read: every group shows its links as a column of flat buttons whatever the style,
        /// while DevExpress lays links out by GroupStyle.
        /// </summary>
        public NavBarGroupStyle GroupStyle { get; set; }
        public NavBarItemLinks ItemLinks { get; } = new NavBarItemLinks();
        public int SmallImageIndex { get; set; } = -1;
        public int LargeImageIndex { get; set; } = -1;
        public string Name { get; set; }
    }

    public class NavBarGroups : List<NavBarGroup>
    {
        internal NavBarControl Nav;
        public new void AddRange(IEnumerable<NavBarGroup> groups) { foreach (var g in groups) { g.Nav = Nav; Add(g); } Nav.Build(); }
    }

    public class NavBarItems : List<NavBarItem> { }

    public class OptionsNavPane { public int ExpandedWidth { get; set; } }

    /// <summary>Groups as header buttons (a click folds or unfolds the group), each followed by its link buttons.</summary>
    public class NavBarControl : Panel, ISupportInitialize
    {
        int init;
        public NavBarControl() { AutoScroll = true; BackColor = SystemColors.Window; BorderStyle = BorderStyle.FixedSingle; Groups.Nav = this; }
        public NavBarGroups Groups { get; } = new NavBarGroups();
        public NavBarItems Items { get; } = new NavBarItems();
        NavBarGroup active;
        public NavBarGroup ActiveGroup { get => active; set { active = value; if (value != null) value.Expanded = true; } }
        public object ContentButtonHint { get; set; }
        public object LargeImages { get; set; }
        public object SmallImages { get; set; }
        public OptionsNavPane OptionsNavPane { get; } = new OptionsNavPane();
        public NavBarViewKind PaintStyleKind { get; set; }
        public object View { get; set; }
        public void BeginInit() => init++;
        public void EndInit() { init = Math.Max(0, init - 1); Build(); }

        internal void Build()
        {
            if (init > 0) return;
            SuspendLayout();
            foreach (Control c in Controls) c.Dispose();
            Controls.Clear();
            // Only SmallImages is used, and only when it is an ImageCollection; LargeImages and
            // group images are never drawn, unlike DevExpress, which uses them for large-icon
            // styles and group headers.
            var img = SmallImages as ImageCollection;
            foreach (var g in Groups)
            {
                var head = new Button { Text = g.Caption, FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleLeft, BackColor = SystemColors.ControlLight, Height = 26, Font = new Font(Font, FontStyle.Bold) };
                var grp = g;
                head.Click += (s, e) => { active = grp; grp.Collapsed = !grp.Collapsed; Build(); };
                Controls.Add(head);
                if (g.Collapsed) continue;
                foreach (NavBarItemLink l in g.ItemLinks)
                {
                    if (l.Item == null) continue;
                    var b = new Button { FlatStyle = FlatStyle.Flat, TextAlign = ContentAlignment.MiddleLeft, ForeColor = Color.FromArgb(0, 51, 153), Height = 22, Padding = new Padding(12, 0, 0, 0), Tag = l.Item };
                    b.FlatAppearance.BorderSize = 0;
                    var im = img?.Get(l.Item.SmallImageIndex);
                    if (im != null) { b.Image = im; b.ImageAlign = ContentAlignment.MiddleLeft; b.TextImageRelation = TextImageRelation.ImageBeforeText; }
                    Controls.Add(b);
                    l.Item.Attach(b, l);
                }
            }
            ResumeLayout(false);
            Arrange();
        }

        /// <summary>Stacks the headers and the links whose items are Visible.</summary>
        internal void Arrange()
        {
            int y = AutoScrollPosition.Y, w = ClientSize.Width;
            foreach (Control c in Controls)
            {
                if (c.Tag is NavBarItem i && !i.Visible) continue;
                c.SetBounds(0, y, w, c.Height);
                c.Anchor = AnchorStyles.Left | AnchorStyles.Top | AnchorStyles.Right;
                y += c.Height;
            }
        }

        protected override void OnCreateControl() { base.OnCreateControl(); Build(); }
    }
}

namespace DevExpress.XtraNavBar.ViewInfo
{
    public class StandardSkinNavigationPaneViewInfoRegistrator
    {
        public StandardSkinNavigationPaneViewInfoRegistrator(string skinName) { SkinName = skinName; }
        public string SkinName { get; }
    }
}
