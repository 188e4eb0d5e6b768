// Stand-in for the DevExpress WinForms suite: forms, panels, tabs, layout control and the editors
// (text, memo, check, date, combo box, lookup, checked list, buttons, labels) with their repository
// items and masks. Each editor hosts a plain System.Windows.Forms control.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Mask;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }

    public class XtraForm : Form
    {
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    /// <summary>Value helpers shared by the editors and the grid.</summary>
    internal static class Val
    {
        internal static bool IsNull(object v) => v == null || v is DBNull;

        /// <summary>Equality that lets 5, 5L and 5.0 match and compares other kinds by text.</summary>
        internal static bool Same(object a, object b)
        {
            if (IsNull(a) || IsNull(b)) return IsNull(a) && IsNull(b);
            if (a.Equals(b)) return true;
            if (IsNum(a) && IsNum(b)) return Convert.ToDecimal(a) == Convert.ToDecimal(b);
            return Convert.ToString(a, CultureInfo.InvariantCulture) == Convert.ToString(b, CultureInfo.InvariantCulture);
        }

        internal static bool IsNum(object v) => v is IConvertible && !(v is string) && !(v is DateTime) && !(v is bool) && !(v is char);

        internal static int Compare(object a, object b)
        {
            if (IsNull(a) || IsNull(b)) return IsNull(a) ? (IsNull(b) ? 0 : -1) : 1;
            if (IsNum(a) && IsNum(b)) return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b));
            if (a.GetType() == b.GetType() && a is IComparable c) return c.CompareTo(b);
            return string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase);
        }

        /// <summary>The rows of a DataTable/DataView or the items of a list.</summary>
        internal static IList Rows(object src) => src is DataTable t ? t.DefaultView : src is IListSource ls ? ls.GetList() : src as IList;

        /// <summary>A field of a row (DataRowView) or a property of an item; Nothing when there is no such field.</summary>
        internal static object Field(object item, string member)
        {
            if (string.IsNullOrEmpty(member)) return item;
            if (item is DataRowView v) return v.Row.Table.Columns.Contains(member) ? v[member] : null;
            return item == null ? null : TypeDescriptor.GetProperties(item)[member]?.GetValue(item);
        }

        internal static string StripHtml(string s) => s == null ? "" : Regex.Replace(s, "<[^>]*>", "");
    }

    public class BaseControl : Control
    {
        string tip; SuperToolTip super;
        public string ToolTip { get => tip; set { tip = value; SetTip(); } }
        public SuperToolTip SuperTip { get => super; set { super = value; SetTip(); } }
        public object StyleController { get; set; }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        internal void SetTip()
        {
            string t = !string.IsNullOrEmpty(tip) ? tip : super?.ToString();
            PagePrinter.Tips.SetToolTip(this, t);
            foreach (Control c in Controls) PagePrinter.Tips.SetToolTip(c, t);
        }
    }

    public class LabelControl : BaseControl
    {
        public LabelControl()
        {
            SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            SetStyle(ControlStyles.Selectable, false);
            BackColor = Color.Transparent;
            Appearance.Changed = () => { Fit(); Invalidate(); };
        }
        public bool AllowHtmlString { get; set; }
        public DefaultBoolean AllowHtmlTextInToolTip { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        LabelAutoSizeMode mode;
        public LabelAutoSizeMode AutoSizeMode { get => mode; set { mode = value; Fit(); } }
        BorderStyles border;
        public BorderStyles BorderStyle { get => border; set { border = value; Invalidate(); } }
        /// <summary>
        /// Tags are removed and the rest is drawn as plain text in this stub, unlike DevExpress,
        /// whose labels with AllowHtmlString set render tags such as bold and italic as formatting.
        /// </summary>
        string Shown => AllowHtmlString ? Val.StripHtml(Text) : Text;
        Font DrawFont => Appearance.Font ?? Font;
        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Fit(); Invalidate(); }
        /// <summary>Behind its siblings: WinForms transparency shows only the parent, so a label grown past its editor would hide it.</summary>
        protected override void OnCreateControl() { base.OnCreateControl(); if (Dock == DockStyle.None) SendToBack(); }
        void Fit()
        {
            if (mode == LabelAutoSizeMode.None || mode == LabelAutoSizeMode.Vertical || Dock != DockStyle.None) return;
            var s = TextRenderer.MeasureText(Shown, DrawFont);
            Width = s.Width + 2;
            if (mode == LabelAutoSizeMode.Default) Height = s.Height;
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            var f = TextFormatFlags.WordBreak | TextFormatFlags.VerticalCenter;
            var a = Appearance.Align;
            if (a == HorizontalAlignment.Right) f |= TextFormatFlags.Right; else if (a == HorizontalAlignment.Center) f |= TextFormatFlags.HorizontalCenter;
            var fore = Enabled ? (Appearance.ForeColor != Color.Empty ? Appearance.ForeColor : ForeColor) : SystemColors.GrayText;
            TextRenderer.DrawText(e.Graphics, Shown, DrawFont, ClientRectangle, fore, f);
            if (border != BorderStyles.NoBorder && border != BorderStyles.Default) e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
        }
    }

    public class SimpleButton : BaseControl, IButtonControl
    {
        internal readonly Button Btn = new Button { Dock = DockStyle.Fill, UseVisualStyleBackColor = true };
        public SimpleButton()
        {
            Controls.Add(Btn);
            Btn.Click += (s, e) => OnClick(e);
            Size = new Size(75, 23);
        }
        public override string Text { get => base.Text; set { base.Text = value; Btn.Text = value; } }
        public DialogResult DialogResult { get; set; }
        public int ImageIndex { get; set; } = -1;
        public void NotifyDefault(bool value) { }
        /// <summary>Clicks the button when it is enabled, as a mouse click would.</summary>
        public void PerformClick() { if (Enabled) OnClick(EventArgs.Empty); }
        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            var f = FindForm();
            if (f != null && DialogResult != DialogResult.None) f.DialogResult = DialogResult;
        }
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Btn.Focus(); }
    }

    public class DropDownButton : SimpleButton
    {
        public object DropDownControl { get; set; }
        public object MenuManager { get; set; }
        /// <summary>
        /// Any click on this button opens DropDownControl here, unlike DevExpress, where the main
        /// part of a DropDownButton raises Click and the popup opens from its arrow unless the
        /// button is set to act as a drop-down.
        /// </summary>
        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            (DropDownControl as XtraBars.PopupMenu)?.ShowPopup(this, new Point(0, Height));
        }
    }

    public class PanelControl : Panel, ISupportInitialize
    {
        public PanelControl() { base.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle; }
        BorderStyles border;
        public new BorderStyles BorderStyle
        {
            get => border;
            set { border = value; base.BorderStyle = value == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
        }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A panel with a caption bar across its top.</summary>
    public class GroupControl : PanelControl
    {
        bool show = true;
        public GroupControl() { SetStyle(ControlStyles.ResizeRedraw, true); Padding = new Padding(2, 21, 2, 2); }
        public bool ShowCaption { get => show; set { show = value; Padding = new Padding(2, value ? 21 : 2, 2, 2); Invalidate(); } }
        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (!show) return;
            var r = new Rectangle(0, 0, ClientSize.Width, 20);
            e.Graphics.FillRectangle(SystemBrushes.ControlLight, r);
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 20, r.Width, 20);
            using (var b = new Font(Font, FontStyle.Bold))
                TextRenderer.DrawText(e.Graphics, Text, b, new Rectangle(4, 0, r.Width - 8, 20), Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }
    }

    /// <summary>Base of the editors: hosts one plain control that fills it and holds EditValue.</summary>
    public class BaseEdit : BaseControl
    {
        internal Control Inner;
        internal RepositoryItem Props;
        internal object Value;
        internal bool Quiet;
        public BaseEdit()
        {
            Props = CreateProps();
            Props.Owner = this;
            Inner = CreateInner();
            Inner.Dock = DockStyle.Fill;
            Controls.Add(Inner);
            Inner.TextChanged += (s, e) => { OnTextChanged(e); if (!Quiet) InnerChanged(); };
            Inner.KeyDown += (s, e) => OnKeyDown(e);
            Inner.KeyPress += (s, e) => OnKeyPress(e);
            Inner.Click += (s, e) => OnClick(e);
            Inner.DoubleClick += (s, e) => OnDoubleClick(e);
            Size = new Size(100, 20);
        }
        internal virtual RepositoryItem CreateProps() => new RepositoryItem();
        internal virtual Control CreateInner() => new TextBox();
        internal virtual void InnerChanged() { }
        internal virtual void Apply() { }
        public override string Text { get => Inner == null ? base.Text : Inner.Text; set { if (Inner == null) base.Text = value; else Inner.Text = value; } }
        public event EventHandler EditValueChanged;
        public object MenuManager { get; set; }
        public virtual object EditValue { get => Value; set => SetValue(value, true); }
        internal void SetValue(object v, bool show)
        {
            bool changed = !Val.Same(v, Value) || (v == null) != (Value == null);
            Value = v;
            if (show) { Quiet = true; try { Show(v); } finally { Quiet = false; } }
            if (changed) EditValueChanged?.Invoke(this, EventArgs.Empty);
        }
        internal virtual void Show(object v) { }
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Inner.Focus(); }
        protected override void OnCreateControl() { base.OnCreateControl(); Apply(); }
        protected override void OnEnabledChanged(EventArgs e) { base.OnEnabledChanged(e); Apply(); }
    }

    /// <summary>A text box; EditValue is the text (a number for numeric masks) or the value last set.</summary>
    public class TextEdit : BaseEdit
    {
        internal TextBox Box => (TextBox)Inner;
        public TextEdit() { if (Inner is TextBox b) b.KeyPress += (s, e) => { if (!char.IsControl(e.KeyChar) && !Properties.Mask.Accepts(Candidate(e.KeyChar))) e.Handled = true; }; }
        string Candidate(char c) => Box.Text.Substring(0, Box.SelectionStart) + c + Box.Text.Substring(Box.SelectionStart + Box.SelectionLength);
        internal override RepositoryItem CreateProps() => new RepositoryItemTextEdit();
        public RepositoryItemTextEdit Properties => (RepositoryItemTextEdit)Props;
        internal override void InnerChanged() => SetValue(Properties.Mask.Parse(Inner.Text), false);
        internal override void Show(object v) => Inner.Text = Properties.DisplayFormat.GetDisplayText(v);
        internal override void Apply()
        {
            var p = Properties;
            Box.ReadOnly = p.ReadOnly;
            Box.MaxLength = p.MaxLength > 0 ? p.MaxLength : 32767;
            if (p.PasswordChar != '\0') Box.PasswordChar = p.PasswordChar;
            Box.TextAlign = p.Appearance.Align ?? HorizontalAlignment.Left;
            Box.BackColor = p.Appearance.BackColor != Color.Empty ? p.Appearance.BackColor : p.ReadOnly ? SystemColors.Control : SystemColors.Window;
            if (!Enabled && p.AppearanceDisabled.ForeColor != Color.Empty) Box.ForeColor = p.AppearanceDisabled.ForeColor;
        }
        public string SelectedText => Inner is TextBox b ? b.SelectedText : Inner is ComboBox c ? c.SelectedText : "";
    }

    public class ButtonEdit : TextEdit
    {
        internal override RepositoryItem CreateProps() => new RepositoryItemButtonEdit();
        public new RepositoryItemButtonEdit Properties => (RepositoryItemButtonEdit)Props;
    }

    public class PopupBaseEdit : ButtonEdit { }

    public class MemoEdit : TextEdit
    {
        public MemoEdit() { Box.Multiline = true; Box.ScrollBars = ScrollBars.Vertical; Box.AcceptsReturn = true; }
        internal override RepositoryItem CreateProps() => new RepositoryItemMemoEdit();
        public new RepositoryItemMemoEdit Properties => (RepositoryItemMemoEdit)Props;
    }

    public class CheckEdit : BaseEdit
    {
        CheckBox Chk => (CheckBox)Inner;
        public CheckEdit() { Chk.CheckedChanged += (s, e) => { SetValue(Chk.Checked, false); CheckedChanged?.Invoke(this, e); }; Value = false; }
        internal override Control CreateInner() => new CheckBox();
        internal override RepositoryItem CreateProps() => new RepositoryItemCheckEdit();
        public RepositoryItemCheckEdit Properties => (RepositoryItemCheckEdit)Props;
        internal override void Apply() { Chk.Text = Properties.Caption; Chk.Enabled = !Properties.ReadOnly; }
        public bool Checked { get => Chk.Checked; set => Chk.Checked = value; }
        public event EventHandler CheckedChanged;
        public override object EditValue { get => Chk.Checked; set => Chk.Checked = !Val.IsNull(value) && Convert.ToBoolean(value); }
        public override string Text { get => Properties?.Caption ?? ""; set { if (Properties != null) Properties.Caption = value; } }
    }

    /// <summary>A date picker; EditValue is a Date, or Nothing when empty (shown blank).</summary>
    public class DateEdit : PopupBaseEdit
    {
        DateTimePicker Dtp => (DateTimePicker)Inner;
        public DateEdit()
        {
            Dtp.ValueChanged += (s, e) => { if (!Quiet) { SetValue(Dtp.Value.Date, false); Format(); } };
            Dtp.KeyDown += (s, e) => { if (e.KeyCode == Keys.Delete && Properties.AllowNullInput != DefaultBoolean.False) EditValue = null; };
            Format();
        }
        internal override Control CreateInner() => new DateTimePicker { Format = DateTimePickerFormat.Custom };
        internal override RepositoryItem CreateProps() => new RepositoryItemDateEdit();
        public new RepositoryItemDateEdit Properties => (RepositoryItemDateEdit)Props;
        internal override void InnerChanged() { }
        public override object EditValue { get => Value; set => SetValue(ToDate(value), true); }
        public DateTime DateTime { get => Value is DateTime d ? d : DateTime.MinValue; set => EditValue = value; }
        public override string Text { get => Inner == null || Value == null ? "" : Inner.Text; set => EditValue = value; }
        static object ToDate(object v)
        {
            if (Val.IsNull(v)) return null;
            if (v is DateTime d) return d;
            if (v is string s) return DateTime.TryParse(s, out var p) ? (object)p : null;
            return Convert.ToDateTime(v);
        }
        internal override void Show(object v)
        {
            if (v is DateTime d)
            {
                if (d < Dtp.MinDate) d = Dtp.MinDate; else if (d > Dtp.MaxDate) d = Dtp.MaxDate;
                Dtp.Value = d;
            }
            Format();
        }
        void Format()
        {
            var m = Properties.Mask.EditMask ?? "";
            var dtf = CultureInfo.CurrentCulture.DateTimeFormat;
            string f = m == "" || m == "d" ? dtf.ShortDatePattern : m == "D" ? dtf.LongDatePattern : m == "y" || m == "Y" ? dtf.YearMonthPattern : m == "M" || m == "m" ? dtf.MonthDayPattern : m;
            Dtp.CustomFormat = Value == null ? " " : f;
        }
        internal override void Apply()
        {
            var p = Properties;
            if (p.MinValue > DateTimePicker.MinimumDateTime) Dtp.MinDate = p.MinValue;
            if (p.MaxValue > p.MinValue && p.MaxValue < DateTimePicker.MaximumDateTime) Dtp.MaxDate = p.MaxValue;
            Dtp.Enabled = Enabled && !p.ReadOnly;
            Quiet = true; try { Show(Value); } finally { Quiet = false; }
        }
    }

    public class ComboBoxEdit : PopupBaseEdit
    {
        ComboBox Cmb => (ComboBox)Inner;
        public ComboBoxEdit() { Cmb.SelectedIndexChanged += (s, e) => SelectedIndexChanged?.Invoke(this, e); }
        internal override Control CreateInner() => new ComboBox();
        internal override RepositoryItem CreateProps() => new RepositoryItemComboBox();
        public new RepositoryItemComboBox Properties => (RepositoryItemComboBox)Props;
        internal override void InnerChanged() => SetValue(Cmb.SelectedItem ?? Cmb.Text, false);
        internal override void Show(object v) { int i = Cmb.Items.IndexOf(v); if (i >= 0) Cmb.SelectedIndex = i; else Cmb.Text = Convert.ToString(v); }
        internal void Fill()
        {
            var cur = Cmb.Text;
            Cmb.BeginUpdate(); Cmb.Items.Clear();
            foreach (var o in Properties.Items) Cmb.Items.Add(o);
            Cmb.EndUpdate();
            if (Cmb.DropDownStyle != ComboBoxStyle.DropDownList) Cmb.Text = cur;
        }
        internal override void Apply()
        {
            var p = Properties;
            Cmb.DropDownStyle = p.TextEditStyle == TextEditStyles.Standard ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
            Cmb.Sorted = p.Sorted;
            Cmb.MaxLength = p.MaxLength;
            Cmb.Enabled = Enabled && !p.ReadOnly;
            if (p.Appearance.BackColor != Color.Empty) Cmb.BackColor = p.Appearance.BackColor;
        }
        public int SelectedIndex { get => Cmb.SelectedIndex; set => Cmb.SelectedIndex = value; }
        public object SelectedItem { get => Cmb.SelectedItem; set => Cmb.SelectedItem = value; }
        public event EventHandler SelectedIndexChanged;
    }

    public class LookUpEditBase : PopupBaseEdit { }

    /// <summary>A drop-down list of the DataSource rows showing DisplayMember; EditValue is the ValueMember of the chosen row.</summary>
    public class LookUpEdit : LookUpEditBase
    {
        ComboBox Cmb => (ComboBox)Inner;
        IList rows = new object[0];
        IBindingList hooked;
        public LookUpEdit() { Cmb.SelectedIndexChanged += (s, e) => { if (!Quiet && Cmb.SelectedIndex >= 0) SetValue(Val.Field(rows[Cmb.SelectedIndex], Properties.ValueMember), false); }; }
        internal override Control CreateInner() => new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
        internal override RepositoryItem CreateProps() => new RepositoryItemLookUpEdit();
        public new RepositoryItemLookUpEdit Properties => (RepositoryItemLookUpEdit)Props;
        internal override void InnerChanged() { }
        internal void Fill()
        {
            if (hooked != null) hooked.ListChanged -= Relist;
            rows = Val.Rows(Properties.DataSource) ?? new object[0];
            hooked = rows as IBindingList;
            if (hooked != null) hooked.ListChanged += Relist;
            Quiet = true;
            try
            {
                Cmb.BeginUpdate(); Cmb.Items.Clear();
                // Only the DisplayMember text of each row is listed here and the Columns
                // collection is ignored, unlike DevExpress, whose LookUpEdit popup shows the
                // listed columns side by side.
                foreach (var r in rows) Cmb.Items.Add(Convert.ToString(Val.Field(r, Properties.DisplayMember)));
                Cmb.EndUpdate();
                Show(Value);
            }
            finally { Quiet = false; }
        }
        void Relist(object s, ListChangedEventArgs e) => Fill();
        internal override void Show(object v)
        {
            int at = -1;
            if (!Val.IsNull(v)) for (int i = 0; i < rows.Count && at < 0; i++) if (Val.Same(Val.Field(rows[i], Properties.ValueMember), v)) at = i;
            Cmb.SelectedIndex = at;
        }
        internal override void Apply() { Cmb.Enabled = Enabled && !Properties.ReadOnly; }
        /// <summary>The text shown for the chosen row.</summary>
        public new string SelectedText => Cmb.SelectedIndex >= 0 ? Cmb.Text : "";
        public override string Text { get => Inner == null ? "" : Cmb.SelectedIndex >= 0 ? Cmb.Text : Properties.NullText ?? ""; set { } }
    }

    public class CheckedListBoxControl : BaseControl, ISupportInitialize
    {
        readonly CheckedListBox box = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
        IList rows = new object[0];
        object src; string vm = "", dm = "";
        public CheckedListBoxControl()
        {
            Controls.Add(box);
            box.ItemCheck += (s, e) => ItemCheck?.Invoke(this, new DevExpress.XtraEditors.Controls.ItemCheckEventArgs(e.Index, e.NewValue));
        }
        public object DataSource { get => src; set { src = value; Fill(); } }
        public string ValueMember { get => vm; set { vm = value ?? ""; Fill(); } }
        public string DisplayMember { get => dm; set { dm = value ?? ""; Fill(); } }
        void Fill()
        {
            rows = Val.Rows(src) ?? new object[0];
            box.BeginUpdate(); box.Items.Clear();
            foreach (var r in rows) box.Items.Add(Convert.ToString(Val.Field(r, dm)));
            box.EndUpdate();
        }
        public int ItemCount => box.Items.Count;
        public bool GetItemChecked(int i) => box.GetItemChecked(i);
        public void SetItemChecked(int i, bool v) => box.SetItemChecked(i, v);
        public object GetItemValue(int i) => i >= 0 && i < rows.Count ? Val.Field(rows[i], vm) : null;
        public event DevExpress.XtraEditors.Controls.ItemCheckEventHandler ItemCheck;
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); box.Focus(); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraEditors.Controls
{
    public enum BestFitMode { None, BestFit, BestFitResizePopup }
    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }
    public enum ButtonPredefines { Glyph, Close, Right, Left, Up, Down, Ellipsis, Combo, Plus, Minus, Delete, OK }
    public enum TextEditStyles { Standard, DisableTextEditor, HideTextEditor }

    public class EditorButton
    {
        public EditorButton() : this(ButtonPredefines.Ellipsis) { }
        public EditorButton(ButtonPredefines kind) { Kind = kind; }
        public ButtonPredefines Kind { get; set; }
    }

    public class LookUpColumnInfo
    {
        public LookUpColumnInfo() { }
        public LookUpColumnInfo(string fieldName, string caption) { FieldName = fieldName; Caption = caption; }
        public LookUpColumnInfo(string fieldName, string caption, int width, FormatType formatType, string formatString, bool visible, HorzAlignment alignment)
            : this(fieldName, caption) { Width = width; Visible = visible; }
        public string FieldName { get; set; }
        public string Caption { get; set; }
        public int Width { get; set; } = 20;
        public bool Visible { get; set; } = true;
    }

    public class ItemCheckEventArgs : EventArgs
    {
        public ItemCheckEventArgs(int index, CheckState state) { Index = index; State = state; }
        public int Index { get; }
        public CheckState State { get; }
    }
    public delegate void ItemCheckEventHandler(object sender, ItemCheckEventArgs e);

    public class CloseUpEventArgs : EventArgs
    {
        public CloseUpEventArgs(object value) { Value = value; }
        public object Value { get; set; }
        public bool AcceptValue { get; set; } = true;
    }
    public delegate void CloseUpEventHandler(object sender, CloseUpEventArgs e);

    public class BaseContainerValidateEditorEventArgs : EventArgs
    {
        public BaseContainerValidateEditorEventArgs(object value) { Value = value; }
        public object Value { get; set; }
        public bool Valid { get; set; } = true;
        public string ErrorText { get; set; } = "";
    }
    public delegate void BaseContainerValidateEditorEventHandler(object sender, BaseContainerValidateEditorEventArgs e);
}

namespace DevExpress.XtraEditors.Mask
{
    public enum MaskType { None, DateTime, DateTimeAdvancingCaret, Numeric, RegEx, Regular, Simple, Custom }

    /// <summary>Input mask: RegEx and Numeric masks refuse keystrokes that would make the text impossible to complete.</summary>
    public class MaskProperties
    {
        public MaskType MaskType { get; set; }
        public string EditMask { get; set; } = "";
        public bool UseMaskAsDisplayFormat { get; set; }
        public bool ShowPlaceHolders { get; set; } = true;
        public bool IgnoreMaskBlank { get; set; } = true;

        /// <summary>True when the text matches the mask or can still grow into a match (tried by appending a digit).</summary>
        public bool Accepts(string s)
        {
            if (MaskType == MaskType.RegEx)
            {
                var re = new Regex("^(?:" + EditMask + ")$");
                return re.IsMatch(s) || re.IsMatch(s + "0");
            }
            if (MaskType == MaskType.Numeric)
            {
                var sep = Regex.Escape(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator);
                int dec = Decimals();
                return Regex.IsMatch(s.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, ""), "^-?\\d*" + (dec > 0 ? "(" + sep + "\\d{0," + dec + "})?" : "") + "$");
            }
            // Every other mask type, including Simple, Regular and DateTime, accepts each
            // keystroke in this stub, unlike DevExpress, which enforces each of those masks while
            // the user types.
            return true;
        }

        int Decimals()
        {
            var m = Regex.Match(EditMask ?? "", "^[nNfFcC](\\d+)$");
            if (m.Success) return int.Parse(m.Groups[1].Value);
            if (Regex.IsMatch(EditMask ?? "", "^[dD]\\d*$")) return 0;
            int dot = (EditMask ?? "").IndexOf('.');
            return dot < 0 ? (string.IsNullOrEmpty(EditMask) ? 2 : 0) : EditMask.Length - dot - 1;
        }

        /// <summary>The edit value for typed text: a Decimal for numeric masks (Nothing when empty), otherwise the text.</summary>
        internal object Parse(string s)
        {
            if (MaskType != MaskType.Numeric) return s;
            if (s.Trim() == "") return null;
            return decimal.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, out var d) ? (object)d : s;
        }
    }
}

namespace DevExpress.XtraEditors.DXErrorProvider
{
    public enum ErrorType { None, Default, Information, Warning, Critical }

    /// <summary>
    /// This stub holds no errors and shows no icons, unlike DevExpress, whose DXErrorProvider shows
    /// an error icon and text beside the editors it is given.
    /// </summary>
    public class DXErrorProvider : Component
    {
        public DXErrorProvider() { }
        public DXErrorProvider(IContainer c) { c?.Add(this); }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    /// <summary>Editor settings; an editor's own Properties, or a grid column's editor.</summary>
    public class RepositoryItem : Component, ISupportInitialize
    {
        internal BaseEdit Owner;
        internal XtraGrid.Views.Grid.GridView GridOf;
        internal void Changed() { Owner?.Apply(); GridOf?.Layout(); }
        public string Name { get; set; }
        public bool AutoHeight { get; set; } = true;
        bool ro;
        public bool ReadOnly { get => ro; set { ro = value; Changed(); } }
        public void BeginInit() { }
        public void EndInit() => Changed();
    }

    public class RepositoryItemTextEdit : RepositoryItem
    {
        public RepositoryItemTextEdit()
        {
            Appearance.Changed = AppearanceDisabled.Changed = DisplayFormat.Changed = Changed;
        }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public AppearanceObject AppearanceDisabled { get; } = new AppearanceObject();
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public FormatInfo EditFormat { get; } = new FormatInfo();
        public MaskProperties Mask { get; } = new MaskProperties();
        int max; char pwd;
        public int MaxLength { get => max; set { max = value; Changed(); } }
        public char PasswordChar { get => pwd; set { pwd = value; Changed(); } }
    }

    public class RepositoryItemButtonEdit : RepositoryItemTextEdit
    {
        /// <summary>
        /// A standalone ButtonEdit here hosts only a text box, so buttons added to this list are
        /// never drawn beside it, unlike DevExpress, which shows each button in the editor.
        /// </summary>
        public List<EditorButton> Buttons { get; } = new List<EditorButton>();
        TextEditStyles style;
        public TextEditStyles TextEditStyle { get => style; set { style = value; Changed(); } }
        /// <summary>Raised when a grid cell's button of this editor is clicked.</summary>
        public event EventHandler Click;
        internal void RaiseClick(object sender) => Click?.Invoke(sender, EventArgs.Empty);
    }

    public class RepositoryItemMemoEdit : RepositoryItemTextEdit { }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        string caption = "";
        public string Caption { get => caption; set { caption = value; Changed(); } }
    }

    public class RepositoryItemDateEdit : RepositoryItemButtonEdit
    {
        public DefaultBoolean AllowNullInput { get; set; }
        public DateTime MinValue { get; set; }
        public DateTime MaxValue { get; set; }
        public RepositoryItemButtonEdit VistaTimeProperties { get; } = new RepositoryItemButtonEdit();
    }

    public class ComboBoxItemCollection : CollectionBase
    {
        internal Action Changed;
        public int Add(object o) { int i = List.Add(o); Changed?.Invoke(); return i; }
        public void AddRange(ICollection items) { foreach (var o in items) List.Add(o); Changed?.Invoke(); }
        public object this[int i] { get => List[i]; set { List[i] = value; Changed?.Invoke(); } }
        protected override void OnClearComplete() => Changed?.Invoke();
        protected override void OnRemoveComplete(int index, object value) => Changed?.Invoke();
    }

    public class RepositoryItemComboBox : RepositoryItemButtonEdit
    {
        public RepositoryItemComboBox() { Items.Changed = () => (Owner as ComboBoxEdit)?.Fill(); }
        public ComboBoxItemCollection Items { get; } = new ComboBoxItemCollection();
        bool sorted;
        public bool Sorted { get => sorted; set { sorted = value; Changed(); } }
    }

    public class LookUpColumnInfoCollection : List<LookUpColumnInfo> { }

    public class RepositoryItemLookUpEdit : RepositoryItemButtonEdit
    {
        object src; string vm = "", dm = "";
        void Refill() { (Owner as LookUpEdit)?.Fill(); GridOf?.Layout(); }
        public object DataSource { get => src; set { src = value; Refill(); } }
        public string ValueMember { get => vm; set { vm = value ?? ""; Refill(); } }
        public string DisplayMember { get => dm; set { dm = value ?? ""; Refill(); } }
        public string NullText { get; set; } = "";
        public LookUpColumnInfoCollection Columns { get; } = new LookUpColumnInfoCollection();
    }

    /// <summary>A grid column's drop-down of rows: stores ValueMember, shows DisplayMember.</summary>
    public class RepositoryItemGridLookUpEdit : RepositoryItemLookUpEdit
    {
        public BestFitMode BestFitMode { get; set; }
        public Size PopupFormSize { get; set; }
        public XtraGrid.Views.Grid.GridView View { get; set; }
        public event CloseUpEventHandler CloseUp;
        public event EventHandler Enter;
        internal void RaiseEnter(object s) => Enter?.Invoke(s, EventArgs.Empty);
        internal void RaiseCloseUp(object s, object v) => CloseUp?.Invoke(s, new CloseUpEventArgs(v));
    }
}

namespace DevExpress.XtraTab
{
    public class XtraTabPage : TabPage { }

    public class XtraTabControl : TabControl, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public XtraTabPage SelectedTabPage { get => SelectedTab as XtraTabPage; set => SelectedTab = value; }
    }
}

namespace DevExpress.XtraLayout.Utils
{
    public enum LayoutVisibility { Always, Never, OnlyInCustomization, OnlyInRuntime }
}

namespace DevExpress.XtraLayout
{
    using DevExpress.XtraLayout.Utils;

    public class BaseLayoutItem : Component, ISupportInitialize
    {
        internal LayoutControl Owner;
        internal void Changed() => Owner?.Arrange();
        string text = ""; bool tv = true; Point loc; Size size;
        public string Name { get; set; }
        public string CustomizationFormText { get; set; }
        public string Text { get => text; set { text = value; Changed(); } }
        public bool TextVisible { get => tv; set { tv = value; Changed(); } }
        public Point Location { get => loc; set { loc = value; Changed(); } }
        public Size Size { get => size; set { size = value; Changed(); } }
        public void BeginInit() { }
        public void EndInit() => Changed();
    }

    public class LayoutControlGroup : BaseLayoutItem
    {
        public LayoutControlGroup() { Items.Changed = () => { foreach (BaseLayoutItem i in Items) i.Owner = Owner; Changed(); }; }
        public LayoutItemCollection Items { get; } = new LayoutItemCollection();
    }

    public class LayoutItemCollection : CollectionBase
    {
        internal Action Changed;
        public void AddRange(BaseLayoutItem[] items) { foreach (var i in items) List.Add(i); Changed?.Invoke(); }
        public int Add(BaseLayoutItem i) { int n = List.Add(i); Changed?.Invoke(); return n; }
        public BaseLayoutItem this[int i] => (BaseLayoutItem)List[i];
    }

    /// <summary>A captioned cell of the layout: the caption (TextSize wide) then the control.</summary>
    public class LayoutControlItem : BaseLayoutItem
    {
        Control ctl; Size ts; int dist = 5; LayoutVisibility vis;
        public Control Control { get => ctl; set { ctl = value; Changed(); } }
        public Size TextSize { get => ts; set { ts = value; Changed(); } }
        public int TextToControlDistance { get => dist; set { dist = value; Changed(); } }
        public LayoutVisibility Visibility { get => vis; set { vis = value; Changed(); } }
        public AppearanceObject AppearanceItemCaption { get; } = new AppearanceObject();
        internal bool Shown => vis == LayoutVisibility.Always || vis == LayoutVisibility.OnlyInRuntime;
    }

    /// <summary>Places each item's control at the item's Location/Size and paints the captions; hidden items hide their controls.</summary>
    public class LayoutControl : Control, ISupportInitialize
    {
        LayoutControlGroup root;
        const int Pad = 5, Inner = 2;
        public LayoutControl() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true); }
        public LayoutControlGroup Root { get => root; set { root = value; if (value != null) { value.Owner = this; foreach (BaseLayoutItem i in value.Items) i.Owner = this; } Arrange(); } }
        /// <summary>
        /// Only the LayoutControlItems directly in Root are placed and captioned; nested groups and
        /// their items are not laid out, unlike DevExpress, which arranges the whole tree of
        /// groups.
        /// </summary>
        IEnumerable<LayoutControlItem> Items()
        {
            if (root == null) yield break;
            foreach (var i in root.Items) if (i is LayoutControlItem li) yield return li;
        }
        internal void Arrange()
        {
            foreach (var i in Items())
            {
                if (i.Control == null) continue;
                i.Control.Visible = i.Shown;
                int cap = i.TextVisible ? i.TextSize.Width + i.TextToControlDistance : 0;
                i.Control.Bounds = new Rectangle(Pad + i.Location.X + Inner + cap, Pad + i.Location.Y + Inner, Math.Max(0, i.Size.Width - cap - 2 * Inner), Math.Max(0, i.Size.Height - 2 * Inner));
            }
            Invalidate();
        }
        protected override void OnPaint(PaintEventArgs e)
        {
            foreach (var i in Items())
            {
                if (!i.TextVisible || !i.Shown) continue;
                var r = new Rectangle(Pad + i.Location.X + Inner, Pad + i.Location.Y + Inner, i.TextSize.Width, i.Size.Height - 2 * Inner);
                TextRenderer.DrawText(e.Graphics, i.Text, i.AppearanceItemCaption.Font ?? Font, r, ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }
        public void BeginInit() { }
        public void EndInit() => Arrange();
    }
}
