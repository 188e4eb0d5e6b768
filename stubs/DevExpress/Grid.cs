// Stand-in for the DevExpress WinForms suite: the data grid (GridControl with its GridView, columns,
// sorting, auto filter row, format conditions, in-cell editors, exports and a plain print preview).
// The rows are shown in a System.Windows.Forms DataGridView in virtual mode.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    public enum FormatConditionEnum { None, Equal, NotEqual, Between, NotBetween, Less, Greater, GreaterOrEqual, LessOrEqual, Expression }

    /// <summary>Colours a row (ApplyToRow) or a cell when the column's value meets the condition.</summary>
    public class StyleFormatCondition
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public bool ApplyToRow { get; set; }
        public GridColumn Column { get; set; }
        public FormatConditionEnum Condition { get; set; }
        public object Value1 { get; set; }
        public object Value2 { get; set; }
        internal bool Matches(object v)
        {
            if (Val.IsNull(Value1) && Condition != FormatConditionEnum.Equal && Condition != FormatConditionEnum.NotEqual) return false;
            int c1 = Val.Compare(v, Value1), c2 = Val.Compare(v, Value2);
            // FormatConditionEnum.Expression and None have no case here, so they never match.
            // DevExpress evaluates an Expression condition's expression text, and this stub has no
            // property to hold that text.
            switch (Condition)
            {
                case FormatConditionEnum.Equal: return Val.Same(v, Value1);
                case FormatConditionEnum.NotEqual: return !Val.Same(v, Value1);
                case FormatConditionEnum.Less: return !Val.IsNull(v) && c1 < 0;
                case FormatConditionEnum.LessOrEqual: return !Val.IsNull(v) && c1 <= 0;
                case FormatConditionEnum.Greater: return c1 > 0;
                case FormatConditionEnum.GreaterOrEqual: return c1 >= 0;
                case FormatConditionEnum.Between: return c1 >= 0 && c2 <= 0;
                case FormatConditionEnum.NotBetween: return c1 < 0 || c2 > 0;
            }
            return false;
        }
    }

    public class StyleFormatConditionCollection : List<StyleFormatCondition> { }

    public class RepositoryItemCollection : List<RepositoryItem> { }

    public class ViewRepositoryCollection : List<BaseView> { }

    /// <summary>The grid control: a DataGridView (plus the auto filter row) driven by its MainView.</summary>
    public class GridControl : Control, ISupportInitialize
    {
        internal readonly DataGridView Dgv = new DataGridView
        {
            Dock = DockStyle.Fill, VirtualMode = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
            AllowUserToResizeRows = false, SelectionMode = DataGridViewSelectionMode.FullRowSelect, RowHeadersWidth = 22,
            BackgroundColor = SystemColors.Window, BorderStyle = BorderStyle.FixedSingle
        };
        /// <summary>
        /// The auto filter row here is a panel of text boxes above the grid, one for each shown
        /// column, not a grid row. DevExpress shows it as the grid's first row, with a row handle
        /// of its own, and this stub never gives out such a handle.
        /// </summary>
        internal readonly Panel FilterBar = new Panel { Dock = DockStyle.Top, Height = 22, Visible = false };
        object src; BaseView main;
        public GridControl()
        {
            Controls.Add(Dgv); Controls.Add(FilterBar);
            Size = new Size(400, 200);
            Dgv.DoubleClick += (s, e) => { OnDoubleClick(e); View?.RaiseDoubleClick(); };
            Dgv.DataError += (s, e) => e.ThrowException = false;
        }
        internal GridView View => main as GridView;
        public object DataSource { get => src; set { src = value; View?.Bind(); } }
        public BaseView MainView { get => main; set { main = value; if (value != null) value.Grid = this; View?.Bind(); } }
        public RepositoryItemCollection RepositoryItems { get; } = new RepositoryItemCollection();
        public ViewRepositoryCollection ViewCollection { get; } = new ViewRepositoryCollection();
        public object MenuManager { get; set; }
        public void ExportToXls(string path) => View?.ExportToXls(path);
        public void ExportToHtml(string path) => View?.ExportToHtml(path);
        public void ExportToPdf(string path) => View?.ExportToPdf(path);
        public void ExportToRtf(string path) => View?.ExportToRtf(path);
        /// <summary>A plain preview: the visible columns and rows as a table, page after page.</summary>
        public void ShowPrintPreview()
        {
            var v = View; if (v == null) return;
            var t = v.Table(out var widths);
            int next = 0;
            using (var f = new Font("Arial", 8))
                PagePrinter.Preview(FindForm()?.Text ?? Name, null, (g, b, page) =>
                {
                    if (page == 0) next = 0;
                    next = PagePrinter.DrawTable(g, b, t[0], widths, t.Skip(1).ToList(), next, f);
                    return next < t.Count - 1;
                });
        }
        public void BeginInit() { }
        public void EndInit() => View?.Bind();
    }
}

namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        internal Action Changed;
        bool edit = true, focus = true, ro;
        public bool AllowEdit { get => edit; set { edit = value; Changed?.Invoke(); } }
        /// <summary>
        /// AllowFocus only triggers a layout refresh, and nothing reads it, so the cells of such a
        /// column can still be focused. DevExpress keeps them from taking focus.
        /// </summary>
        public bool AllowFocus { get => focus; set { focus = value; Changed?.Invoke(); } }
        public bool ReadOnly { get => ro; set { ro = value; Changed?.Invoke(); } }
        /// <summary>
        /// AllowMerge, AllowMove and ShowInCustomizationForm are only stored. DevExpress uses them
        /// for cell merging, for dragging columns and for the customization form.
        /// </summary>
        public DefaultBoolean AllowMerge { get; set; }
        public bool AllowMove { get; set; } = true;
        public DefaultBoolean AllowSort { get; set; }
        public bool ShowInCustomizationForm { get; set; } = true;
    }

    /// <summary>A grid column: FieldName of the data, Caption, visibility and order (VisibleIndex, -1 = hidden), format and editor.</summary>
    public class GridColumn
    {
        internal GridView View;
        void Changed() => View?.Layout();
        string fname = "", caption; int vi = -1, width = 75; RepositoryItem edit;
        public GridColumn()
        {
            OptionsColumn.Changed = DisplayFormat.Changed = AppearanceHeader.Changed = Changed;
        }
        public string Name { get; set; }
        public string FieldName { get => fname; set { fname = value ?? ""; Changed(); } }
        public string Caption { get => caption ?? fname; set { caption = value; Changed(); } }
        public bool Visible
        {
            get => vi >= 0;
            set { if (value == vi >= 0) return; vi = value ? (View == null ? 0 : View.Columns.Cast<GridColumn>().Max(c => c.vi) + 1) : -1; Changed(); }
        }
        public int VisibleIndex { get => vi; set { vi = value < 0 ? -1 : value; Changed(); } }
        public int Width { get => width; set { width = value; Changed(); } }
        public RepositoryItem ColumnEdit { get => edit; set { edit = value; if (value != null) value.GridOf = View; Changed(); } }
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        internal FormatInfo Format => DisplayFormat.FormatType != FormatType.None ? DisplayFormat : (edit as RepositoryItemTextEdit)?.DisplayFormat ?? DisplayFormat;
    }

    public class GridColumnCollection : CollectionBase
    {
        internal GridView View;
        public void AddRange(GridColumn[] cols) { foreach (var c in cols) Add(c); }
        public int Add(GridColumn c) { c.View = View; if (c.ColumnEdit != null) c.ColumnEdit.GridOf = View; int i = List.Add(c); View?.Layout(); return i; }
        public GridColumn this[int i] => (GridColumn)List[i];
        public GridColumn this[string fieldName] => List.Cast<GridColumn>().FirstOrDefault(c => c.FieldName == fieldName);
        protected override void OnClearComplete() => View?.Layout();
    }

    public class GridColumnSortInfo
    {
        public GridColumnSortInfo() { }
        public GridColumnSortInfo(GridColumn column, Data.ColumnSortOrder order) { Column = column; SortOrder = order; }
        public GridColumn Column { get; set; }
        public Data.ColumnSortOrder SortOrder { get; set; } = Data.ColumnSortOrder.Ascending;
    }

    public class GridColumnSortInfoCollection : CollectionBase
    {
        internal Action Changed;
        public void AddRange(GridColumnSortInfo[] items) { foreach (var i in items) List.Add(i); Changed?.Invoke(); }
        public int Add(GridColumnSortInfo i) { int n = List.Add(i); Changed?.Invoke(); return n; }
        public GridColumnSortInfo this[int i] => (GridColumnSortInfo)List[i];
        protected override void OnClearComplete() => Changed?.Invoke();
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public class BaseView : Component, ISupportInitialize
    {
        internal GridControl Grid;
        internal int Init;
        public string Name { get; set; }
        public virtual GridControl GridControl { get => Grid; set => Grid = value; }
        public void BeginInit() => Init++;
        public virtual void EndInit() => Init = Math.Max(0, Init - 1);
    }

    public class ColumnView : BaseView { }

    public class RowCellCustomDrawEventArgs : EventArgs
    {
        public RowCellCustomDrawEventArgs(int rowHandle, GridColumn column, object cellValue, AppearanceObject appearance)
        { RowHandle = rowHandle; Column = column; CellValue = cellValue; Appearance = appearance; }
        public int RowHandle { get; }
        public GridColumn Column { get; }
        public object CellValue { get; }
        public AppearanceObject Appearance { get; }
        public bool Handled { get; set; }
    }
    public delegate void RowCellCustomDrawEventHandler(object sender, RowCellCustomDrawEventArgs e);
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public enum DrawFocusRectStyle { None, CellFocus, RowFocus, RowFullFocus }

    public class GridOptionsView
    {
        internal Action Changed;
        bool filter, auto = true;
        public bool ShowAutoFilterRow { get => filter; set { filter = value; Changed?.Invoke(); } }
        /// <summary>
        /// ShowGroupPanel and AllowCellMerge are stored but never read. No group panel is shown and
        /// equal cells are not merged, both of which DevExpress does.
        /// </summary>
        public bool ShowGroupPanel { get; set; } = true;
        public bool ColumnAutoWidth { get => auto; set { auto = value; Changed?.Invoke(); } }
        public bool AllowCellMerge { get; set; }
    }

    public class GridOptionsBehavior
    {
        internal Action Changed;
        bool edit = true;
        public bool Editable { get => edit; set { edit = value; Changed?.Invoke(); } }
        public bool AutoExpandAllGroups { get; set; }
    }

    public class GridOptionsSelection
    {
        internal Action Changed;
        bool multi;
        public bool MultiSelect { get => multi; set { multi = value; Changed?.Invoke(); } }
        public bool EnableAppearanceFocusedCell { get; set; } = true;
    }

    /// <summary>
    /// The grid's view. Row handles 0..RowCount-1 are the rows left by the data source's own view and the
    /// auto filter row, in sort order (grouped columns first, shown as leading columns, no group rows).
    /// </summary>
    public class GridView : ColumnView
    {
        public const int InvalidRowHandle = int.MinValue;
        internal List<object> Rows = new List<object>();
        IBindingList bound;
        int focused = InvalidRowHandle, inEvent;
        object focusedItem;
        bool syncing, pending, pendingLayout, autoCols;
        readonly Dictionary<GridColumn, string> filters = new Dictionary<GridColumn, string>();

        public GridView()
        {
            Columns.View = this;
            OptionsView.Changed = OptionsBehavior.Changed = OptionsSelection.Changed = Layout;
            SortInfo.Changed = () => { Rebuild(); Layout(); };
        }
        public GridColumnCollection Columns { get; } = new GridColumnCollection();
        public GridColumnSortInfoCollection SortInfo { get; } = new GridColumnSortInfoCollection();
        public StyleFormatConditionCollection FormatConditions { get; } = new StyleFormatConditionCollection();
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
        public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public DrawFocusRectStyle FocusRectStyle { get; set; }
        public Rectangle CustomizationFormBounds { get; set; }
        int headH, groups;
        public int ColumnPanelRowHeight { get => headH; set { headH = value; Layout(); } }
        public int GroupCount { get => groups; set { int old = Groups; groups = value; if (Groups != old) { Rebuild(); Layout(); } } }
        public override GridControl GridControl { get => Grid; set { Grid = value; Bind(); } }
        public override void EndInit() { base.EndInit(); Bind(); }

        public event RowCellCustomDrawEventHandler CustomDrawCell;
        public event EventHandler DoubleClick;
        public event KeyEventHandler KeyDown;
        public event BaseContainerValidateEditorEventHandler ValidatingEditor;
        internal void RaiseDoubleClick() => DoubleClick?.Invoke(this, EventArgs.Empty);

        DataGridView Dgv => Grid != null && Grid.MainView == this ? Grid.Dgv : null;
        int Groups => Math.Min(groups, SortInfo.Count);

        // ---- data ----
        internal void Bind()
        {
            if (Grid == null || Grid.MainView != this) return;
            var list = Val.Rows(Grid.DataSource) as IBindingList;
            if (list != bound)
            {
                if (bound != null) bound.ListChanged -= OnListChanged;
                bound = list;
                if (bound != null) bound.ListChanged += OnListChanged;
            }
            // Columns are only made automatically for a DataView source here. DevExpress also
            // creates columns from the properties of other list types when none are defined.
            if ((Columns.Count == 0 || autoCols) && bound is DataView dv)
            {
                Columns.Clear();
                foreach (DataColumn c in dv.Table.Columns) Columns.Add(new GridColumn { FieldName = c.ColumnName, Visible = true });
                autoCols = true;
            }
            Hook();
            Rebuild();
            Layout();
        }

        void OnListChanged(object s, ListChangedEventArgs e)
        {
            Rebuild();
            var d = Dgv;
            if (d != null && d.IsHandleCreated && (inEvent > 0 || d.IsCurrentCellInEditMode))
            {
                if (!pending) { pending = true; d.BeginInvoke((Action)(() => { pending = false; Sync(); })); }
            }
            else Sync();
        }

        internal void Rebuild()
        {
            var rows = new List<object>();
            if (bound != null) foreach (var o in bound) if (Passes(o)) rows.Add(o);
            IOrderedEnumerable<object> q = null;
            foreach (GridColumnSortInfo si in SortInfo)
            {
                if (si.Column == null || si.SortOrder == Data.ColumnSortOrder.None) continue;
                var f = si.Column.FieldName; var cmp = Comparer<object>.Create(Val.Compare);
                bool desc = si.SortOrder == Data.ColumnSortOrder.Descending;
                q = q == null ? (desc ? rows.OrderByDescending(r => Val.Field(r, f), cmp) : rows.OrderBy(r => Val.Field(r, f), cmp))
                              : (desc ? q.ThenByDescending(r => Val.Field(r, f), cmp) : q.ThenBy(r => Val.Field(r, f), cmp));
            }
            Rows = q == null ? rows : q.ToList();
            if (Rows.Count == 0) { focused = InvalidRowHandle; focusedItem = null; return; }
            int at = focusedItem == null ? -1 : Rows.FindIndex(r => Same(r, focusedItem));
            focused = at >= 0 ? at : Math.Max(0, Math.Min(focused, Rows.Count - 1));
            focusedItem = Rows[focused];
        }

        static bool Same(object a, object b) => a == b || (a is DataRowView x && b is DataRowView y && x.Row == y.Row);

        bool Passes(object row)
        {
            if (!OptionsView.ShowAutoFilterRow) return true;
            foreach (var kv in filters)
                if (kv.Value.Length > 0 && !DisplayText(row, kv.Key).StartsWith(kv.Value, StringComparison.CurrentCultureIgnoreCase)) return false;
            return true;
        }

        internal string DisplayText(object row, GridColumn c)
        {
            var v = Val.Field(row, c.FieldName);
            if (c.ColumnEdit is RepositoryItemLookUpEdit lu) return LookupText(lu, v) ?? "";
            // byte[] values show as empty text here. DevExpress shows such fields in an image
            // editor.
            if (v is byte[]) return "";
            if (v is DateTime d && c.Format.FormatType == FormatType.None) return d.ToShortDateString();
            return c.Format.GetDisplayText(v);
        }

        static string LookupText(RepositoryItemLookUpEdit lu, object v)
        {
            foreach (var r in Val.Rows(lu.DataSource) ?? new object[0])
                if (Val.Same(Val.Field(r, lu.ValueMember), v)) return Convert.ToString(Val.Field(r, lu.DisplayMember));
            return null;
        }

        static object LookupValue(RepositoryItemLookUpEdit lu, object text)
        {
            foreach (var r in Val.Rows(lu.DataSource) ?? new object[0])
                if (Convert.ToString(Val.Field(r, lu.DisplayMember)) == Convert.ToString(text)) return Val.Field(r, lu.ValueMember);
            return null;
        }

        void Put(int h, string field, object v)
        {
            // Only rows from a DataView source are written. For other sources, unknown fields or
            // values that fail to convert, the call silently does nothing. DevExpress also writes
            // to the properties of plain list objects.
            if (h < 0 || h >= Rows.Count || !(Rows[h] is DataRowView r) || !r.Row.Table.Columns.Contains(field)) return;
            var t = r.Row.Table.Columns[field].DataType;
            if (Val.IsNull(v) || (v is string s && s.Length == 0 && t != typeof(string))) v = DBNull.Value;
            else if (!t.IsInstanceOfType(v))
                try { v = Convert.ChangeType(v, t, CultureInfo.CurrentCulture); } catch (Exception) { return; }
            r.Row[field] = v;
        }

        // ---- row access ----
        public int RowCount => Rows.Count;
        public int FocusedRowHandle
        {
            get => focused;
            set
            {
                if (Rows.Count == 0) return;
                focused = Math.Max(0, Math.Min(value, Rows.Count - 1));
                focusedItem = Rows[focused];
                Sync();
            }
        }
        public GridColumn FocusedColumn => Dgv?.CurrentCell?.OwningColumn?.Tag as GridColumn;
        public DataRow GetDataRow(int rowHandle) => rowHandle >= 0 && rowHandle < Rows.Count ? (Rows[rowHandle] as DataRowView)?.Row : null;
        public object GetRowCellValue(int rowHandle, string fieldName) => rowHandle >= 0 && rowHandle < Rows.Count ? Val.Field(Rows[rowHandle], fieldName) : null;
        public object GetRowCellValue(int rowHandle, GridColumn column) => GetRowCellValue(rowHandle, column?.FieldName);
        public object GetFocusedRowCellValue(string fieldName) => GetRowCellValue(focused, fieldName);
        public object GetFocusedRowCellValue(GridColumn column) => GetRowCellValue(focused, column?.FieldName);
        public void SetRowCellValue(int rowHandle, string fieldName, object value) => Put(rowHandle, fieldName, value);
        public void SetRowCellValue(int rowHandle, GridColumn column, object value) => Put(rowHandle, column?.FieldName, value);

        /// <summary>The selected row handles (multi-select), or the focused row.</summary>
        public int[] GetSelectedRows()
        {
            var d = Dgv;
            if (OptionsSelection.MultiSelect && d != null)
                return d.SelectedRows.Cast<DataGridViewRow>().Select(r => r.Index).Where(i => i < Rows.Count).OrderBy(i => i).ToArray();
            return focused >= 0 ? new[] { focused } : new int[0];
        }
        public void SelectRow(int rowHandle) { var d = Dgv; if (d != null && rowHandle >= 0 && rowHandle < d.RowCount) d.Rows[rowHandle].Selected = true; }
        public void ClearSelection() => Dgv?.ClearSelection();
        public void BestFitColumns() { var d = Dgv; if (d != null && !OptionsView.ColumnAutoWidth) d.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells); }
        public void CloseEditor() { var d = Dgv; if (d != null && d.IsCurrentCellInEditMode) d.EndEdit(); }
        /// <summary>
        /// This only closes the cell editor. DevExpress also ends the focused row's edit and posts
        /// it to the data source.
        /// </summary>
        public void UpdateCurrentRow() => CloseEditor();

        // ---- the DataGridView ----
        IEnumerable<GridColumn> Shown()
        {
            var all = Columns.Cast<GridColumn>().ToList();
            var grouped = SortInfo.Cast<GridColumnSortInfo>().Take(Groups).Select(s => s.Column).Where(c => c != null).ToList();
            return grouped.Concat(all.Where(c => c.Visible && !grouped.Contains(c)).Select((c, i) => new { c, i })
                .OrderBy(x => x.c.VisibleIndex).ThenBy(x => x.i).Select(x => x.c));
        }

        bool Editable(GridColumn c) => OptionsBehavior.Editable && c.OptionsColumn.AllowEdit && !c.OptionsColumn.ReadOnly && !(c.ColumnEdit?.ReadOnly ?? false);

        Type FieldType(string f) => bound is DataView dv && dv.Table.Columns.Contains(f) ? dv.Table.Columns[f].DataType : typeof(object);

        internal void Layout()
        {
            var d = Dgv;
            if (d == null || Init > 0) return;
            if (inEvent > 0 && d.IsHandleCreated)
            {
                if (!pendingLayout) { pendingLayout = true; d.BeginInvoke((Action)(() => { pendingLayout = false; Layout(); })); }
                return;
            }
            syncing = true;
            try
            {
                if (d.IsCurrentCellInEditMode) d.CancelEdit();
                d.Columns.Clear();
                foreach (var c in Shown())
                {
                    DataGridViewColumn col;
                    if (c.ColumnEdit is RepositoryItemCheckEdit || (c.ColumnEdit == null && FieldType(c.FieldName) == typeof(bool)))
                        col = new DataGridViewCheckBoxColumn();
                    else if (c.ColumnEdit is RepositoryItemLookUpEdit lu)
                    {
                        var cb = new DataGridViewComboBoxColumn { DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox, FlatStyle = FlatStyle.Flat };
                        foreach (var r in Val.Rows(lu.DataSource) ?? new object[0]) cb.Items.Add(Convert.ToString(Val.Field(r, lu.DisplayMember)));
                        col = cb;
                    }
                    else if (c.ColumnEdit is RepositoryItemButtonEdit) col = new DataGridViewButtonColumn();
                    else
                    {
                        var tc = new DataGridViewTextBoxColumn();
                        if (c.ColumnEdit is RepositoryItemTextEdit te && te.MaxLength > 0) tc.MaxInputLength = te.MaxLength;
                        col = tc;
                    }
                    col.Tag = c;
                    col.Name = c.Name ?? c.FieldName;
                    col.HeaderText = c.Caption;
                    col.Width = Math.Max(20, c.Width);
                    col.FillWeight = Math.Max(1, c.Width);
                    col.SortMode = c.OptionsColumn.AllowSort == DefaultBoolean.False ? DataGridViewColumnSortMode.NotSortable : DataGridViewColumnSortMode.Programmatic;
                    col.ReadOnly = !Editable(c);
                    var fmt = c.Format;
                    if (fmt.FormatType != FormatType.None && !fmt.FormatString.Contains("{0")) col.DefaultCellStyle.Format = fmt.NetFormat;
                    else if (FieldType(c.FieldName) == typeof(DateTime)) col.DefaultCellStyle.Format = "d";
                    if (c.AppearanceHeader.Font != null) col.HeaderCell.Style.Font = c.AppearanceHeader.Font;
                    if (c.AppearanceHeader.TextOptions.WordWrap == WordWrap.Wrap) col.HeaderCell.Style.WrapMode = DataGridViewTriState.True;
                    var a = c.AppearanceHeader.Align;
                    if (a != null) col.HeaderCell.Style.Alignment = a == HorizontalAlignment.Right ? DataGridViewContentAlignment.MiddleRight : a == HorizontalAlignment.Center ? DataGridViewContentAlignment.MiddleCenter : DataGridViewContentAlignment.MiddleLeft;
                    d.Columns.Add(col);
                }
                d.AutoSizeColumnsMode = OptionsView.ColumnAutoWidth ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None;
                d.MultiSelect = OptionsSelection.MultiSelect;
                if (headH > 0) { d.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing; d.ColumnHeadersHeight = headH; }
                Grid.FilterBar.Visible = OptionsView.ShowAutoFilterRow;
                Grid.FilterBar.Controls.Clear();
                if (OptionsView.ShowAutoFilterRow)
                    foreach (DataGridViewColumn col in d.Columns)
                    {
                        var c = (GridColumn)col.Tag;
                        var tb = new TextBox { Tag = c, BorderStyle = BorderStyle.FixedSingle };
                        filters.TryGetValue(c, out var txt);
                        tb.Text = txt ?? "";
                        tb.TextChanged += (s, e) => { filters[c] = tb.Text; Rebuild(); Sync(); };
                        Grid.FilterBar.Controls.Add(tb);
                    }
            }
            finally { syncing = false; }
            Sync();
        }

        void PlaceFilters()
        {
            var d = Dgv; if (d == null) return;
            int x = (d.RowHeadersVisible ? d.RowHeadersWidth : 0) - d.HorizontalScrollingOffset + 1;
            for (int i = 0; i < d.Columns.Count && i < Grid.FilterBar.Controls.Count; i++)
            {
                Grid.FilterBar.Controls[i].SetBounds(x, 0, d.Columns[i].Width, Grid.FilterBar.Height);
                x += d.Columns[i].Width;
            }
        }

        void Sync()
        {
            var d = Dgv;
            if (d == null || syncing) return;
            syncing = true;
            try
            {
                if (d.Columns.Count > 0 && d.RowCount != Rows.Count)
                {
                    if (d.IsCurrentCellInEditMode) d.CancelEdit();
                    d.RowCount = Rows.Count;
                }
                d.Invalidate();
                if (focused >= 0 && focused < d.RowCount && (d.CurrentCell == null || d.CurrentCell.RowIndex != focused))
                    d.CurrentCell = d[Math.Max(0, d.CurrentCell?.ColumnIndex ?? 0), focused];
                foreach (DataGridViewColumn col in d.Columns)
                {
                    if (col.SortMode != DataGridViewColumnSortMode.Programmatic) continue;
                    var si = SortInfo.Cast<GridColumnSortInfo>().FirstOrDefault(s => s.Column == col.Tag);
                    col.HeaderCell.SortGlyphDirection = si == null ? SortOrder.None : si.SortOrder == Data.ColumnSortOrder.Descending ? SortOrder.Descending : SortOrder.Ascending;
                }
                PlaceFilters();
            }
            catch (InvalidOperationException) { }
            finally { syncing = false; }
        }

        bool hooked;
        void Hook()
        {
            var d = Dgv;
            if (d == null || hooked) return;
            hooked = true;
            d.CellValueNeeded += (s, e) =>
            {
                if (e.RowIndex >= Rows.Count || e.ColumnIndex < 0) return;
                var c = (GridColumn)d.Columns[e.ColumnIndex].Tag;
                var v = Val.Field(Rows[e.RowIndex], c.FieldName);
                if (d.Columns[e.ColumnIndex] is DataGridViewCheckBoxColumn) { try { e.Value = !Val.IsNull(v) && Convert.ToBoolean(v); } catch (Exception) { e.Value = false; } }
                else if (c.ColumnEdit is RepositoryItemLookUpEdit lu) e.Value = LookupText(lu, v);
                else e.Value = v is byte[] || v is DBNull ? null : v;
            };
            d.CellValuePushed += (s, e) =>
            {
                if (e.RowIndex >= Rows.Count) return;
                var c = (GridColumn)d.Columns[e.ColumnIndex].Tag;
                var a = new BaseContainerValidateEditorEventArgs(c.ColumnEdit is RepositoryItemLookUpEdit lu ? LookupValue(lu, e.Value) : e.Value);
                inEvent++;
                try
                {
                    // When the handler sets Valid to false, the value is dropped and only the
                    // row's error text is set. DevExpress keeps the editor open and shows the
                    // error on the cell.
                    ValidatingEditor?.Invoke(this, a);
                    d.Rows[e.RowIndex].ErrorText = a.Valid ? "" : a.ErrorText;
                    if (a.Valid) Put(e.RowIndex, c.FieldName, a.Value);
                }
                finally { inEvent--; }
            };
            d.CellFormatting += (s, e) =>
            {
                if (e.RowIndex < 0 || e.RowIndex >= Rows.Count || e.ColumnIndex < 0) return;
                var c = (GridColumn)d.Columns[e.ColumnIndex].Tag;
                var row = Rows[e.RowIndex];
                foreach (var fc in FormatConditions)
                    if (fc.Column != null && (fc.ApplyToRow || fc.Column == c) && fc.Matches(Val.Field(row, fc.Column.FieldName))) fc.Appearance.ApplyTo(e.CellStyle);
                if (CustomDrawCell != null)
                {
                    // The handler gets a fresh appearance whose changes are copied onto the cell
                    // style. There is no Graphics or cell bounds to paint with, and Handled is
                    // ignored, whereas in DevExpress setting Handled skips the default painting.
                    var a = new RowCellCustomDrawEventArgs(e.RowIndex, c, Val.Field(row, c.FieldName), new AppearanceObject());
                    CustomDrawCell(this, a);
                    a.Appearance.ApplyTo(e.CellStyle);
                }
                if (c.Format.FormatString.Contains("{0") && !(d.Columns[e.ColumnIndex] is DataGridViewCheckBoxColumn))
                { e.Value = c.Format.GetDisplayText(Val.Field(row, c.FieldName)); e.FormattingApplied = true; }
            };
            d.CurrentCellChanged += (s, e) =>
            {
                if (syncing || d.CurrentCell == null || d.CurrentCell.RowIndex >= Rows.Count) return;
                focused = d.CurrentCell.RowIndex; focusedItem = Rows[focused];
            };
            d.CurrentCellDirtyStateChanged += (s, e) => { if (d.IsCurrentCellDirty && d.CurrentCell is DataGridViewCheckBoxCell) d.CommitEdit(DataGridViewDataErrorContexts.Commit); };
            d.CellContentClick += (s, e) =>
            {
                if (e.RowIndex < 0 || e.RowIndex >= Rows.Count) return;
                if (((GridColumn)d.Columns[e.ColumnIndex].Tag).ColumnEdit is RepositoryItemButtonEdit be && !(be is RepositoryItemLookUpEdit))
                { focused = e.RowIndex; focusedItem = Rows[focused]; inEvent++; try { be.RaiseClick(this); } finally { inEvent--; } }
            };
            d.EditingControlShowing += (s, e) =>
            {
                var c = d.CurrentCell?.OwningColumn?.Tag as GridColumn;
                if (c?.ColumnEdit is RepositoryItemGridLookUpEdit g) g.RaiseEnter(this);
                if (e.Control is TextBox tb && tb.Tag == null)
                {
                    tb.Tag = this;
                    tb.KeyPress += (o, k) =>
                    {
                        var m = (d.CurrentCell?.OwningColumn?.Tag as GridColumn)?.ColumnEdit as RepositoryItemTextEdit;
                        if (m == null || char.IsControl(k.KeyChar)) return;
                        var t = tb.Text.Substring(0, tb.SelectionStart) + k.KeyChar + tb.Text.Substring(tb.SelectionStart + tb.SelectionLength);
                        if (!m.Mask.Accepts(t)) k.Handled = true;
                    };
                }
            };
            d.CellEndEdit += (s, e) =>
            {
                if (e.ColumnIndex >= 0 && ((GridColumn)d.Columns[e.ColumnIndex].Tag).ColumnEdit is RepositoryItemGridLookUpEdit g && e.RowIndex < Rows.Count)
                    g.RaiseCloseUp(this, GetRowCellValue(e.RowIndex, ((GridColumn)d.Columns[e.ColumnIndex].Tag).FieldName));
            };
            d.ColumnHeaderMouseClick += (s, e) =>
            {
                var col = d.Columns[e.ColumnIndex];
                if (col.SortMode != DataGridViewColumnSortMode.Programmatic || e.Button != MouseButtons.Left) return;
                var c = (GridColumn)col.Tag;
                // A header click always replaces the sorting of all non-grouped columns with this
                // one column. DevExpress keeps the other sorted columns when Shift is held and
                // clears the column's sort on Ctrl+click.
                var keep = SortInfo.Cast<GridColumnSortInfo>().Take(Groups).ToList();
                var old = SortInfo.Cast<GridColumnSortInfo>().FirstOrDefault(x => x.Column == c);
                var order = old != null && old.SortOrder == Data.ColumnSortOrder.Ascending ? Data.ColumnSortOrder.Descending : Data.ColumnSortOrder.Ascending;
                var ch = SortInfo.Changed; SortInfo.Changed = null;
                SortInfo.Clear();
                foreach (var k in keep) if (k.Column != c) SortInfo.Add(k); else SortInfo.Add(new GridColumnSortInfo(c, order));
                if (!keep.Any(k => k.Column == c)) SortInfo.Add(new GridColumnSortInfo(c, order));
                SortInfo.Changed = ch;
                Rebuild(); Sync();
            };
            d.KeyDown += (s, e) => KeyDown?.Invoke(this, e);
            d.ColumnWidthChanged += (s, e) => PlaceFilters();
            d.Scroll += (s, e) => PlaceFilters();
            d.Resize += (s, e) => PlaceFilters();
        }

        // ---- exports ----
        /// <summary>The visible columns' captions then each row's display texts; widths from the columns.</summary>
        internal List<string[]> Table(out float[] widths)
        {
            var cols = Shown().ToList();
            widths = cols.Select(c => (float)Math.Max(30, c.Width)).ToArray();
            var t = new List<string[]> { cols.Select(c => c.Caption ?? "").ToArray() };
            foreach (var r in Rows) t.Add(cols.Select(c => DisplayText(r, c)).ToArray());
            return t;
        }

        /// <summary>SpreadsheetML 2003 workbook (opens in Excel as .xls).</summary>
        public void ExportToXls(string path)
        {
            var t = Table(out _);
            var sb = new StringBuilder("<?xml version=\"1.0\"?>\r\n<?mso-application progid=\"Excel.Sheet\"?>\r\n<Workbook xmlns=\"urn:schemas-microsoft-com:office:spreadsheet\" xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\">\r\n<Worksheet ss:Name=\"Sheet1\"><Table>\r\n");
            foreach (var row in t)
            {
                sb.Append("<Row>");
                foreach (var cell in row)
                {
                    bool num = row != t[0] && decimal.TryParse(cell, NumberStyles.Number, CultureInfo.CurrentCulture, out var d);
                    var text = num ? decimal.Parse(cell, NumberStyles.Number, CultureInfo.CurrentCulture).ToString(CultureInfo.InvariantCulture) : cell;
                    sb.Append("<Cell><Data ss:Type=\"").Append(num ? "Number" : "String").Append("\">").Append(System.Security.SecurityElement.Escape(text)).Append("</Data></Cell>");
                }
                sb.Append("</Row>\r\n");
            }
            File.WriteAllText(path, sb.Append("</Table></Worksheet>\r\n</Workbook>\r\n").ToString(), new UTF8Encoding(false));
        }

        public void ExportToHtml(string path)
        {
            var t = Table(out _);
            var sb = new StringBuilder("<!DOCTYPE html>\r\n<html><head><meta charset=\"utf-8\"><title>").Append(WebUtility.HtmlEncode(Name)).Append("</title></head><body>\r\n<table border=\"1\" cellspacing=\"0\" cellpadding=\"3\">\r\n");
            for (int i = 0; i < t.Count; i++)
                sb.Append("<tr>").Append(string.Concat(t[i].Select(c => (i == 0 ? "<th>" : "<td>") + WebUtility.HtmlEncode(c) + (i == 0 ? "</th>" : "</td>")))).Append("</tr>\r\n");
            File.WriteAllText(path, sb.Append("</table>\r\n</body></html>\r\n").ToString(), new UTF8Encoding(false));
        }

        public void ExportToRtf(string path)
        {
            var t = Table(out var w);
            float total = w.Sum(); double scale = total > 0 ? 10000 / total : 1;
            var sb = new StringBuilder("{\\rtf1\\ansi\\deff0{\\fonttbl{\\f0 Arial;}}\\f0\\fs18\r\n");
            for (int i = 0; i < t.Count; i++)
            {
                sb.Append("\\trowd\\trgaph60");
                double x = 0;
                foreach (var cw in w) { x += cw * scale; sb.Append("\\clbrdrt\\brdrs\\clbrdrl\\brdrs\\clbrdrb\\brdrs\\clbrdrr\\brdrs\\cellx").Append((int)x); }
                sb.Append("\r\n");
                foreach (var c in t[i]) sb.Append("\\pard\\intbl").Append(i == 0 ? "\\b " : " ").Append(Rtf(c)).Append(i == 0 ? "\\b0" : "").Append("\\cell");
                sb.Append("\\row\r\n");
            }
            File.WriteAllText(path, sb.Append("}\r\n").ToString(), Encoding.ASCII);
        }

        static byte[] Latin(string s) => s.Select(c => c < 256 ? (byte)c : (byte)'?').ToArray();

        static string Rtf(string s)
        {
            var sb = new StringBuilder();
            foreach (var ch in s)
                if (ch == '\\' || ch == '{' || ch == '}') sb.Append('\\').Append(ch);
                else if (ch > 127) sb.Append("\\u").Append((int)(short)ch).Append('?');
                else if (ch == '\n') sb.Append("\\line ");
                else if (ch != '\r') sb.Append(ch);
            return sb.ToString();
        }

        /// <summary>A PDF of text lines in Courier (A4 landscape), columns padded to their widths.</summary>
        public void ExportToPdf(string path)
        {
            var t = Table(out _);
            int n = t[0].Length;
            var cw = Enumerable.Range(0, n).Select(i => Math.Min(40, t.Max(r => r[i].Length))).ToArray();
            var lines = t.Select(r => string.Join("  ", r.Select((c, i) => (c.Length > cw[i] ? c.Substring(0, cw[i]) : c).PadRight(cw[i])))).ToList();
            lines.Insert(1, new string('-', lines[0].Length));
            int chars = Math.Max(1, lines.Max(l => l.Length));
            double size = Math.Max(4, Math.Min(9, (842 - 72) / (chars * 0.6))), lead = size * 1.25;
            int per = (int)((595 - 72) / lead);
            var pages = new List<List<string>>();
            for (int i = 0; i < lines.Count; i += per) pages.Add(lines.Skip(i).Take(per).ToList());
            var objs = new List<string> { "<< /Type /Catalog /Pages 2 0 R >>", null, "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>" };
            var kids = new List<string>();
            foreach (var p in pages)
            {
                var s = new StringBuilder(FormattableString.Invariant($"BT /F1 {size:0.##} Tf {lead:0.##} TL 36 {595 - 36 - size:0.##} Td\n"));
                foreach (var l in p) s.Append('(').Append(l.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)")).Append(") Tj T*\n");
                s.Append("ET");
                var body = s.ToString();
                objs.Add($"<< /Length {Latin(body).Length} >>\nstream\n{body}\nendstream");
                objs.Add($"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 842 595] /Resources << /Font << /F1 3 0 R >> >> /Contents {objs.Count} 0 R >>");
                kids.Add($"{objs.Count} 0 R");
            }
            objs[1] = $"<< /Type /Pages /Kids [{string.Join(" ", kids)}] /Count {kids.Count} >>";
            using (var ms = new MemoryStream())
            {
                void W(string x) { var b = Latin(x); ms.Write(b, 0, b.Length); }
                W("%PDF-1.4\n");
                var offs = new List<long>();
                for (int i = 0; i < objs.Count; i++) { offs.Add(ms.Position); W($"{i + 1} 0 obj\n{objs[i]}\nendobj\n"); }
                long x0 = ms.Position;
                W($"xref\n0 {objs.Count + 1}\n0000000000 65535 f \n");
                foreach (var o in offs) W($"{o:D10} 00000 n \n");
                W($"trailer\n<< /Size {objs.Count + 1} /Root 1 0 R >>\nstartxref\n{x0}\n%%EOF\n");
                File.WriteAllBytes(path, ms.ToArray());
            }
        }
    }
}
