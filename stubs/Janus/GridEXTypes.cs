// Stand-in for the Janus.Windows.GridEX object model (Janus Systems' GridEX grid): layout,
// tables, columns, rows, cells, format styles, value lists, event arguments and the enums the
// Client's designers set. The layout string is the GridEXLayoutData XML the designers hold.
// Only the members the Client calls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Janus.Windows.GridEX
{
    /// <summary>
    /// Models GridEX columns, rows and cells on top of a WinForms DataGridView. A GridEXTable built
    /// from the layout XML holds the columns, each tied to a DataGridViewColumn. Rows and cells
    /// wrap DataGridView rows and cells, and each cell's image index and format style are kept in
    /// the cell's Tag.
    /// </summary>
    public enum InheritableBoolean { Default, True, False }
    public enum TriState { Empty, True, False }
    public enum View { TableView, CardView, Table, AllRecords, SingleRecord }
    public enum SelectionMode { SingleSelection, MultipleSelection }
    public enum ConditionOperator { Equal, NotEqual }
    public enum CellToolTip { NoToolTip, TrimmedText, TruncatedText, RecordText }
    public enum ButtonAppearance { Regular, Flat }
    public enum TabKeyBehavior { ControlNavigation, NextCell }
    public enum EnterKeyBehavior { None, NextCell, TabCell, EnterMovesNextControl }
    public enum HideSelection { Highlight, HighlightInactive }
    public enum EditType { NoEdit, TextBox, CalendarCombo, MultiColumnCombo, Combo }
    public enum ColumnType { Text, Image, CheckBox }
    public enum TextAlignment { Near, Center, Far }
    public enum VisualStyle { Standard, VS2005, Office2003, Office2007 }
    public enum SortOrder { None, Ascending, Descending }

    public class GridEXLayout
    {
        public string LayoutString { get; set; } = "";
    }

    public class EditorsControlStyle
    {
        public ButtonAppearance ButtonAppearance { get; set; }
    }

    public class GridEXFormatStyle
    {
        internal Action Changed;
        Color back, fore;
        TriState bold;
        public Color BackColor { get => back; set { back = value; Changed?.Invoke(); } }
        public Color ForeColor { get => fore; set { fore = value; Changed?.Invoke(); } }
        public TriState FontBold { get => bold; set { bold = value; Changed?.Invoke(); } }

        internal void ApplyTo(DataGridViewCellStyle s, GridEX grid)
        {
            if (!back.IsEmpty) s.BackColor = back;
            if (!fore.IsEmpty) s.ForeColor = fore;
            if (bold == TriState.True) s.Font = grid.BoldFont;
            else if (bold == TriState.False) s.Font = grid.Font;
        }
    }

    public class GridEXValueListItem
    {
        public GridEXValueListItem(object value, string text) { Value = value; Text = text; }
        public object Value { get; set; }
        public string Text { get; set; }
    }

    public class GridEXValueListItemCollection : List<GridEXValueListItem> { }

    public class GridEXColumn
    {
        internal GridEXTable Table;
        internal DataGridViewColumn View;
        internal PropertyDescriptor Prop;
        internal bool Bound = true;
        internal string ButtonText;
        string caption = "", dataMember = "";
        int width = 100;
        bool visible = true;

        public GridEXColumn() { CellStyle.Changed = () => Table?.Grid?.Invalidate(); }

        public string Key { get; set; } = "";
        public string Caption { get => caption; set { caption = value ?? ""; if (View != null) View.HeaderText = caption; } }
        public string DataMember { get => dataMember; set { dataMember = value ?? ""; Table?.Grid?.Fill(); } }
        public int Width { get => width; set { width = value; if (View != null) View.Width = value; } }
        internal void TakeWidth(int w) => width = w;
        public bool Visible { get => visible; set { visible = value; if (View != null) View.Visible = value; } }
        public bool ShowInFieldChooser { get; set; } = true;
        public CellToolTip CellToolTip { get; set; }
        public GridEXFormatStyle CellStyle { get; } = new GridEXFormatStyle();
        public ColumnType ColumnType { get; set; }
        public EditType EditType { get; set; } = EditType.TextBox;
        public bool HasValueList { get; set; }
        public bool LimitToList { get; set; }
        public GridEXValueListItemCollection ValueList { get; } = new GridEXValueListItemCollection();
        /// The value-list item for a cell value, compared as is or as text.
        internal GridEXValueListItem ItemOf(object value) => ValueList.FirstOrDefault(i => Equals(i.Value, value) || Convert.ToString(i.Value) == Convert.ToString(value));
        public SortOrder SortOrder => Table?.Grid?.SortColumn == this ? Table.Grid.SortDirection : SortOrder.None;
    }

    public class GridEXColumnCollection : List<GridEXColumn>
    {
        internal GridEXTable Table;

        public GridEXColumn this[string key] =>
            this.FirstOrDefault(c => c.Key == key) ?? this.FirstOrDefault(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase));

        public new GridEXColumn this[int index] => base[index];

        public new void Add(GridEXColumn c) { c.Table = Table; base.Add(c); Table?.Grid?.Fill(); }
        public GridEXColumn Add(string key) { var c = new GridEXColumn { Key = key, Caption = key }; Add(c); return c; }
    }

    public class GridEXSortKey
    {
        public GridEXSortKey(GridEXColumn column, SortOrder order) { Column = column; SortOrder = order; }
        public GridEXColumn Column { get; }
        public SortOrder SortOrder { get; }
    }

    public class GridEXTable
    {
        GridEX grid;
        /// <summary>
        /// Sort keys read from the layout are held here, apart from SortKeys. SortKeys is rebuilt
        /// from each column's SortOrder on every get, so adding a key to the list it returns does
        /// not change the sort, unlike Janus's SortKeys collection.
        /// </summary>
        internal List<GridEXSortKey> LayoutSortKeys = new List<GridEXSortKey>();
        public GridEXTable() { Columns = new GridEXColumnCollection { Table = this }; }
        public GridEXColumnCollection Columns { get; }
        internal GridEX Grid { get => grid; set { grid = value; foreach (var c in Columns) c.Table = this; } }

        /// The grid's current sort (the layout's first sort key is applied when rows load).
        public List<GridEXSortKey> SortKeys =>
            Columns.Where(c => c.SortOrder != SortOrder.None).Select(c => new GridEXSortKey(c, c.SortOrder)).ToList();

        internal static GridEXTable FromLayout(string layout)
        {
            var t = new GridEXTable();
            if (string.IsNullOrWhiteSpace(layout)) return t;
            var root = XElement.Parse(layout).Element("RootTable");
            var cols = root?.Element("Columns");
            if (cols != null)
                foreach (var e in cols.Elements())
                {
                    // Only the elements read below are taken from each column, and any other
                    // column setting in the layout is dropped.
                    string V(string n) => (string)e.Element(n);
                    var c = new GridEXColumn { Key = V("Key") ?? (string)e.Attribute("ID") ?? "", Table = t };
                    c.Caption = V("Caption") ?? "";
                    c.DataMember = V("DataMember") ?? "";
                    c.Bound = V("Bound") != "False";
                    if (int.TryParse(V("Width"), out var w)) c.Width = w;
                    c.Visible = V("Visible") != "False";
                    if (V("ShowInFieldChooser") == "False") c.ShowInFieldChooser = false;
                    if (Enum.TryParse(V("ColumnType"), out ColumnType ct)) c.ColumnType = ct;
                    if (Enum.TryParse(V("EditType"), out EditType et)) c.EditType = et;
                    if (Enum.TryParse(V("CellToolTip"), out CellToolTip tt)) c.CellToolTip = tt;
                    if (V("ButtonStyle") != null) c.ButtonText = V("ButtonText") ?? "...";
                    t.Columns.Add(c);
                }
            foreach (var k in root?.Element("SortKeys")?.Elements() ?? Enumerable.Empty<XElement>())
                if (int.TryParse((string)k.Element("ColIndex"), out var i) && i < t.Columns.Count)
                    t.LayoutSortKeys.Add(new GridEXSortKey(t.Columns[i], (string)k.Element("SortOrder") == "Descending" ? SortOrder.Descending : SortOrder.Ascending));
            return t;
        }

        /// <summary>
        /// Writes columns only, with no sort keys, value lists or cell styles, so a layout read
        /// back from this string loses them, unlike a GridEX layout string.
        /// </summary>
        internal string ToLayout() =>
            new XElement("GridEXLayoutData", new XElement("RootTable", new XElement("Columns", new XAttribute("Collection", "true"),
                Columns.Select((c, i) => new XElement("Column" + i, new XAttribute("ID", c.Key),
                    new XElement("Caption", c.Caption), new XElement("DataMember", c.DataMember), new XElement("Key", c.Key),
                    c.Bound ? null : new XElement("Bound", "False"),
                    c.ColumnType == ColumnType.Text ? null : new XElement("ColumnType", c.ColumnType),
                    c.EditType == EditType.TextBox ? null : new XElement("EditType", c.EditType),
                    c.ButtonText == null ? null : new XElement("ButtonStyle", "Ellipsis"),
                    c.ButtonText == null ? null : new XElement("ButtonText", c.ButtonText),
                    new XElement("Position", i), new XElement("ShowInFieldChooser", c.ShowInFieldChooser ? "True" : "False"),
                    new XElement("Visible", c.Visible ? "True" : "False"), new XElement("Width", c.Width))))))
            .ToString(SaveOptions.DisableFormatting);
    }

    /// What the grid keeps on each cell besides its value: the image index and a row format style.
    internal class CellInfo
    {
        public int ImageIndex = -1;
        public GridEXFormatStyle Style;
    }

    public class GridEXCell
    {
        readonly DataGridViewCell cell;
        internal GridEXCell(DataGridViewCell cell, GridEXColumn column) { this.cell = cell; Column = column; }
        CellInfo Info => (CellInfo)(cell.Tag ??= new CellInfo());

        public GridEXColumn Column { get; }
        public object Value { get => cell.Value; set => cell.Value = value; }

        /// The value as shown: a value-list item's text, else the value as a string ("" for null).
        public string Text
        {
            get
            {
                var v = cell.Value;
                if (Column.HasValueList) v = Column.ItemOf(v)?.Text ?? v;
                return v == null || v is DBNull ? "" : Convert.ToString(v);
            }
            set => cell.Value = value;
        }

        public int ImageIndex { get => Info.ImageIndex; set { Info.ImageIndex = value; cell.DataGridView?.InvalidateCell(cell); } }
        public GridEXFormatStyle FormatStyle { get => Info.Style; set { Info.Style = value; cell.DataGridView?.InvalidateCell(cell); } }
    }

    public class GridEXCellCollection
    {
        readonly GridEXRow row;
        internal GridEXCellCollection(GridEXRow row) { this.row = row; }
        public GridEXCell this[int index] => Make(row.Grid.RootTable.Columns[index]);
        public GridEXCell this[string key] => Make(row.Grid.RootTable.Columns[key] ?? throw new ArgumentException("No column " + key));
        public GridEXCell this[GridEXColumn column] => Make(column);
        public int Count => row.Grid.RootTable.Columns.Count;
        GridEXCell Make(GridEXColumn c) => new GridEXCell(row.View.Cells[c.View.Index], c);
    }

    public class GridEXRow
    {
        internal readonly GridEX Grid;
        internal readonly DataGridViewRow View;
        internal GridEXRow(GridEX grid, DataGridViewRow view) { Grid = grid; View = view; }
        public GridEXCellCollection Cells => new GridEXCellCollection(this);
        /// The list item the row shows: the object, or the DataRowView of a DataTable's row.
        public object DataRow => View.Tag;
        public int Position => View.Index;
        public void BeginEdit() => (View.Tag as IEditableObject)?.BeginEdit();
        public void EndEdit() => (View.Tag as IEditableObject)?.EndEdit();
    }

    public class GridEXSelectedItem
    {
        readonly GridEXRow row;
        internal GridEXSelectedItem(GridEXRow row) { this.row = row; }
        public GridEXRow GetRow() => row;
        public int Position => row.Position;
    }

    public class RowLoadEventArgs : EventArgs
    {
        public RowLoadEventArgs(GridEXRow row) { Row = row; }
        public GridEXRow Row { get; }
    }

    public class ColumnActionEventArgs : EventArgs
    {
        public ColumnActionEventArgs(GridEXColumn column) { Column = column; }
        public GridEXColumn Column { get; }
    }
}
