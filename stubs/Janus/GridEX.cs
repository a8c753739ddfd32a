// Stand-in for Janus.Windows.GridEX.GridEX (Janus Systems' data grid), built on DataGridView:
// it shows the items of its DataSource (DataTable, DataView, typed array or list; DataMember as in
// data binding) through the columns of its RootTable (the designer's layout, columns added in
// code, or RetrieveStructure - also done when there are no columns yet), one row per item with
// the item kept on the row. Current and selected rows, Find, cell values written back to the item
// on edit, value lists as combo cells, image and button columns, format styles as cell styles,
// FormattingRow once per row after loading, ColumnButtonClick, layout files. Only the members the
// Client calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using JSortOrder = Janus.Windows.GridEX.SortOrder;

namespace Janus.Windows.GridEX
{
    public class GridEX : DataGridView
    {
        GridEXTable root;
        object dataSource;
        string dataMember = "";
        bool filling;
        Font boldFont;
        InheritableBoolean allowEdit;
        SelectionMode selectionMode;
        GridEXLayout designTimeLayout;

        public GridEX()
        {
            AutoGenerateColumns = false;
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            AllowUserToResizeRows = false;
            RowHeadersWidth = 24;
            BackgroundColor = SystemColors.Window;
            base.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            MultiSelect = false;
            RootTable = new GridEXTable();
        }

        public event EventHandler<RowLoadEventArgs> FormattingRow;
        public event EventHandler<ColumnActionEventArgs> ColumnButtonClick;

        public InheritableBoolean AllowEdit { get => allowEdit; set { allowEdit = value; ReadOnly = value == InheritableBoolean.False; } }
        public new SelectionMode SelectionMode { get => selectionMode; set { selectionMode = value; MultiSelect = value == SelectionMode.MultipleSelection; } }
        public bool AlternatingColors { get; set; }
        public GridEXFormatStyle AlternatingRowFormatStyle { get; } = new GridEXFormatStyle();
        public GridEXFormatStyle CardCaptionFormatStyle { get; } = new GridEXFormatStyle();
        public GridEXFormatStyle CardColumnHeaderFormatStyle { get; } = new GridEXFormatStyle();
        public EditorsControlStyle EditorsControlStyle { get; } = new EditorsControlStyle();
        public string BuiltInTextsData { get; set; }
        /// <summary>
        /// GroupByBoxVisible, RecordNavigator and the card settings down to View are only stored.
        /// No group-by box, record navigator or card view is shown, whereas Janus GridEX draws
        /// them.
        /// </summary>
        public bool GroupByBoxVisible { get; set; }
        public bool RecordNavigator { get; set; }
        public bool AllowCardSizing { get; set; }
        public int CardWidth { get; set; }
        public string CardCaptionPrefix { get; set; }
        public View View { get; set; }
        /// <summary>
        /// The Tab and Enter behaviours, CellToolTip and HideSelection are only stored, so keys,
        /// tooltips and selection act as in DataGridView rather than as these settings ask in Janus
        /// GridEX.
        /// </summary>
        public TabKeyBehavior TabKeyBehavior { get; set; }
        public EnterKeyBehavior EnterKeyBehavior { get; set; }
        public CellToolTip CellToolTip { get; set; }
        public HideSelection HideSelection { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public ImageList ExternalImageList { get; set; }

        public GridEXLayout DesignTimeLayout
        {
            get => designTimeLayout;
            set { designTimeLayout = value; RootTable = GridEXTable.FromLayout(value?.LayoutString); }
        }

        public GridEXTable RootTable { get => root; set { root = value ?? new GridEXTable(); root.Grid = this; Fill(); } }
        /// <summary>
        /// Only the root table is offered, while Janus GridEX can also show the child tables of a
        /// hierarchy.
        /// </summary>
        public GridEXTable[] Tables => new[] { root };
        public new object DataSource { get => dataSource; set { dataSource = value; Fill(); } }
        public new string DataMember { get => dataMember; set { dataMember = value ?? ""; Fill(); } }

        /// Position of the current row, -1 when there is none.
        public int Row => CurrentCellAddress.Y;
        public GridEXRow GetRow() => CurrentRow == null ? null : new GridEXRow(this, CurrentRow);
        public GridEXRow GetRow(int position) => position >= 0 && position < Rows.Count ? new GridEXRow(this, Rows[position]) : null;

        public List<GridEXSelectedItem> SelectedItems =>
            SelectedRows.Cast<DataGridViewRow>().OrderBy(r => r.Index).Select(r => new GridEXSelectedItem(new GridEXRow(this, r))).ToList();

        public int VerticalScrollPosition
        {
            get => FirstDisplayedScrollingRowIndex;
            set { if (value >= 0 && value < Rows.Count) try { FirstDisplayedScrollingRowIndex = value; } catch (InvalidOperationException) { } }
        }

        internal Font BoldFont => boldFont ??= new Font(Font, FontStyle.Bold);
        protected override void OnFontChanged(EventArgs e) { boldFont = null; base.OnFontChanged(e); }

        public void RetrieveStructure() { root.Columns.Clear(); Fill(); }
        public void ClearStructure() => RootTable = new GridEXTable();
        public void Reset() { dataSource = null; RootTable = new GridEXTable(); }
        public void UpdateData() => EndEdit();

        /// Makes the first row (after startRow, going by direction) whose cell in column equals
        /// (or, with NotEqual, differs from) value the current row.
        public bool Find(GridEXColumn column, ConditionOperator op, object value, int startRow, int direction)
        {
            if (column?.View == null || column.View.DataGridView != this) return false;
            int step = direction < 0 ? -1 : 1;
            for (int i = startRow + step; i >= 0 && i < Rows.Count; i += step)
                if (Same(Rows[i].Cells[column.View.Index].Value, value) == (op == ConditionOperator.Equal)) { MoveTo(i); return true; }
            return false;
        }

        public GridEXColumn ColumnFromPoint(int x, int y)
        {
            var hit = HitTest(x, y);
            return hit.ColumnIndex >= 0 ? Columns[hit.ColumnIndex].Tag as GridEXColumn : null;
        }

        /// A small window listing the columns that may be shown; ticking one shows it.
        public void ShowFieldChooser(Form owner)
        {
            var cols = root.Columns.Where(c => c.ShowInFieldChooser).ToList();
            var list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
            foreach (var c in cols) list.Items.Add(c.Caption != "" ? c.Caption : c.Key, c.Visible);
            list.ItemCheck += (s, e) => cols[e.Index].Visible = e.NewValue == CheckState.Checked;
            var f = new Form { Text = "Στήλες", Size = new Size(220, 300), FormBorderStyle = FormBorderStyle.SizableToolWindow, StartPosition = FormStartPosition.CenterParent, ShowInTaskbar = false };
            f.Controls.Add(list);
            f.Show(owner);
        }

        public void SaveLayoutFile(Stream stream)
        {
            var bytes = Encoding.UTF8.GetBytes(root.ToLayout());
            stream.Write(bytes, 0, bytes.Length);
        }

        public void LoadLayoutFile(Stream stream) => RootTable = GridEXTable.FromLayout(new StreamReader(stream, Encoding.UTF8).ReadToEnd());

        IList GetList()
        {
            if (dataSource == null) return null;
            var list = ListBindingHelper.GetList(dataSource, dataMember);
            return list as IList ?? (list as IEnumerable)?.Cast<object>().ToList();
        }

        /// Rebuilds the columns from RootTable and the rows from the DataSource.
        internal void Fill()
        {
            if (filling || root == null) return;
            filling = true;
            try
            {
                Rows.Clear();
                Columns.Clear();
                SortColumn = null;
                var list = GetList();
                PropertyDescriptorCollection props = null;
                if (list != null)
                {
                    props = ListBindingHelper.GetListItemProperties(list);
                    if (props.Count == 0 && list.Count > 0 && list[0] != null) props = TypeDescriptor.GetProperties(list[0]);
                    if (root.Columns.Count == 0)
                        foreach (PropertyDescriptor p in props)
                            root.Columns.Add(new GridEXColumn { Key = p.Name, Caption = p.DisplayName, DataMember = p.Name });
                }
                foreach (var c in root.Columns)
                {
                    c.Table = root;
                    c.Prop = c.Bound && props != null && c.DataMember != "" ? props.Find(c.DataMember, true) : null;
                    Columns.Add(c.View = MakeColumn(c));
                }
                if (list != null && Columns.Count > 0)
                {
                    var rows = new List<DataGridViewRow>(list.Count);
                    foreach (var item in list)
                    {
                        var r = new DataGridViewRow { Tag = item };
                        r.CreateCells(this, root.Columns.Select(c => c.Prop?.GetValue(item)).ToArray());
                        rows.Add(r);
                    }
                    Rows.AddRange(rows.ToArray());
                    // Only the layout's first sort key is applied, and a header click sorts by one
                    // column. Janus GridEX sorts by every key in its sort keys.
                    var key = root.LayoutSortKeys.FirstOrDefault();
                    if (key?.Column.View?.DataGridView == this) SortBy(key.Column, key.SortOrder);
                    if (Rows.Count > 0) MoveTo(0);
                }
            }
            finally { filling = false; }
            // FormattingRow is raised only once per row at the end of Fill, not again after a sort
            // or a cell edit, whereas Janus GridEX raises it whenever a row is formatted for
            // display.
            if (FormattingRow != null)
                foreach (DataGridViewRow r in Rows) FormattingRow(this, new RowLoadEventArgs(new GridEXRow(this, r)));
        }

        DataGridViewColumn MakeColumn(GridEXColumn c)
        {
            var type = c.Prop == null ? null : Nullable.GetUnderlyingType(c.Prop.PropertyType) ?? c.Prop.PropertyType;
            DataGridViewColumn v;
            if (c.ColumnType == ColumnType.Image) v = new DataGridViewImageColumn { DefaultCellStyle = { NullValue = null } };
            else if (c.HasValueList) v = new DataGridViewComboBoxColumn { CellTemplate = new ValueListCell(), DataSource = c.ValueList.ToList(), ValueMember = "Value", DisplayMember = "Text" };
            else if (c.ButtonText != null) v = new DataGridViewButtonColumn();
            else if (type == typeof(bool)) v = new DataGridViewCheckBoxColumn();
            else v = new DataGridViewTextBoxColumn();
            v.Name = c.Key;
            v.HeaderText = c.Caption;
            v.Width = c.Width;
            v.Visible = c.Visible;
            v.Tag = c;
            v.SortMode = DataGridViewColumnSortMode.Programmatic;
            if (type != null && type != typeof(object) && !(v is DataGridViewComboBoxColumn)) v.ValueType = type;
            if (c.EditType == EditType.NoEdit || c.Prop == null || c.Prop.IsReadOnly) v.ReadOnly = true;
            return v;
        }

        void MoveTo(int row)
        {
            var first = Columns.Cast<DataGridViewColumn>().FirstOrDefault(col => col.Visible);
            if (first != null) CurrentCell = Rows[row].Cells[first.Index];
        }

        static bool IsNull(object v) => v == null || v is DBNull;
        static bool IsNumber(object v) => v is int || v is long || v is short || v is byte || v is decimal || v is double || v is float;

        static bool Same(object a, object b) =>
            Equals(a, b) || !IsNull(a) && !IsNull(b) && (IsNumber(a) && IsNumber(b) ? Convert.ToDecimal(a) == Convert.ToDecimal(b) : Convert.ToString(a) == Convert.ToString(b));

        internal GridEXColumn SortColumn;
        internal JSortOrder SortDirection;

        /// Sorts the rows by the column's values (numbers as numbers, empty values first).
        internal void SortBy(GridEXColumn c, JSortOrder order)
        {
            SortColumn = c;
            SortDirection = order;
            foreach (DataGridViewColumn col in Columns) col.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.None;
            c.View.HeaderCell.SortGlyphDirection = order == JSortOrder.Descending ? System.Windows.Forms.SortOrder.Descending : System.Windows.Forms.SortOrder.Ascending;
            int i = c.View.Index, sign = order == JSortOrder.Descending ? -1 : 1;
            Sort(Comparer<DataGridViewRow>.Create((x, y) => sign * Compare(x.Cells[i].Value, y.Cells[i].Value)));
        }

        static int Compare(object a, object b) =>
            IsNull(a) || IsNull(b) ? (IsNull(a) ? 0 : 1) - (IsNull(b) ? 0 : 1)
            : a.GetType() == b.GetType() && a is IComparable ca ? ca.CompareTo(b)
            : IsNumber(a) && IsNumber(b) ? Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
            : string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture);

        protected override void OnColumnHeaderMouseClick(DataGridViewCellMouseEventArgs e)
        {
            base.OnColumnHeaderMouseClick(e);
            if (e.Button == MouseButtons.Left && e.ColumnIndex >= 0 && Columns[e.ColumnIndex].Tag is GridEXColumn c && c.ColumnType != ColumnType.Image)
                SortBy(c, SortColumn == c && SortDirection == JSortOrder.Ascending ? JSortOrder.Descending : JSortOrder.Ascending);
        }

        protected override void OnCellFormatting(DataGridViewCellFormattingEventArgs e)
        {
            base.OnCellFormatting(e);
            if (e.RowIndex < 0 || e.ColumnIndex < 0 || !(Columns[e.ColumnIndex].Tag is GridEXColumn c)) return;
            if (AlternatingColors && e.RowIndex % 2 == 1 && !AlternatingRowFormatStyle.BackColor.IsEmpty) e.CellStyle.BackColor = AlternatingRowFormatStyle.BackColor;
            c.CellStyle.ApplyTo(e.CellStyle, this);
            var info = Rows.SharedRow(e.RowIndex).Cells[e.ColumnIndex].Tag as CellInfo;
            info?.Style?.ApplyTo(e.CellStyle, this);
            if (c.ColumnType == ColumnType.Image)
            {
                var il = ExternalImageList;
                e.Value = info != null && il != null && info.ImageIndex >= 0 && info.ImageIndex < il.Images.Count ? il.Images[info.ImageIndex] : null;
                e.FormattingApplied = true;
            }
            else if (c.HasValueList && c.ItemOf(e.Value) is GridEXValueListItem item)
            {
                e.Value = item.Text;
                e.FormattingApplied = true;
            }
            else if (c.ButtonText != null && (IsNull(e.Value) || e.Value as string == ""))
            {
                e.Value = c.ButtonText;
                e.FormattingApplied = true;
            }
        }

        protected override void OnCellValueChanged(DataGridViewCellEventArgs e)
        {
            base.OnCellValueChanged(e);
            if (filling || e.RowIndex < 0 || e.ColumnIndex < 0 || !(Columns[e.ColumnIndex].Tag is GridEXColumn c) || c.Prop == null || c.Prop.IsReadOnly) return;
            var row = Rows[e.RowIndex];
            if (row.Tag == null) return;
            try { c.Prop.SetValue(row.Tag, row.Cells[e.ColumnIndex].Value ?? (row.Tag is DataRowView ? DBNull.Value : null)); }
            catch (Exception ex) when (ex is ArgumentException || ex is InvalidCastException || ex is FormatException) { }
        }

        // A value list takes typed text unless LimitToList.
        protected override void OnEditingControlShowing(DataGridViewEditingControlShowingEventArgs e)
        {
            base.OnEditingControlShowing(e);
            if (e.Control is ComboBox cb) cb.DropDownStyle = ((GridEXColumn)CurrentCell.OwningColumn.Tag).LimitToList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown;
        }

        protected override void OnCellContentClick(DataGridViewCellEventArgs e)
        {
            base.OnCellContentClick(e);
            if (e.RowIndex >= 0 && e.ColumnIndex >= 0 && Columns[e.ColumnIndex].Tag is GridEXColumn c && c.ButtonText != null)
                ColumnButtonClick?.Invoke(this, new ColumnActionEventArgs(c));
        }

        protected override void OnColumnWidthChanged(DataGridViewColumnEventArgs e)
        {
            base.OnColumnWidthChanged(e);
            (e.Column.Tag as GridEXColumn)?.TakeWidth(e.Column.Width);
        }

        protected override void OnDataError(bool displayErrorDialogIfNoHandler, DataGridViewDataErrorEventArgs e) => e.ThrowException = false;

        // Enter outside cell editing goes to the form's AcceptButton, as the lookup forms expect.
        bool EnterToForm(Keys k) => (k & Keys.KeyCode) == Keys.Enter && !IsCurrentCellInEditMode && FindForm()?.AcceptButton != null;

        protected override bool ProcessDialogKey(Keys keyData)
        {
            if (!EnterToForm(keyData)) return base.ProcessDialogKey(keyData);
            FindForm().AcceptButton.PerformClick();
            return true;
        }

        protected override bool ProcessDataGridViewKey(KeyEventArgs e)
        {
            if (!EnterToForm(e.KeyData)) return base.ProcessDataGridViewKey(e);
            FindForm().AcceptButton.PerformClick();
            return true;
        }
    }

    /// A value-list cell: the chosen item's text is parsed back to its Value (Mono's combo cell would keep the text);
    /// text that matches no item stays as typed.
    class ValueListCell : DataGridViewComboBoxCell
    {
        public override object ParseFormattedValue(object formattedValue, DataGridViewCellStyle cellStyle, TypeConverter formattedValueTypeConverter, TypeConverter valueTypeConverter) =>
            ((GridEXColumn)OwningColumn.Tag).ValueList.FirstOrDefault(i => i.Text == formattedValue as string)?.Value ?? formattedValue;
    }
}
