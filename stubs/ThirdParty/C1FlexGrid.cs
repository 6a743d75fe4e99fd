// Stands in for C1.Win.C1FlexGrid.C1FlexGrid (ComponentOne FlexGrid for WinForms): a working grid
// with the members the program calls. Unbound, it keeps its cells itself; bound (DataSource set to a
// DataView or DataTable), its rows are the view's rows and its columns the table's, after the fixed
// ones. It paints its cells, scrolls, sorts on a header click, edits cells (text box, drop-down list
// from ComboList, check boxes for Boolean columns), adds rows through the add-new row, deletes rows
// with the Delete key, shows an outline tree, and raises its events on click and edit.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid : Control, ISupportInitialize
    {
        internal readonly List<Row> _rows = new List<Row>();
        internal readonly List<Column> _cols = new List<Column>();
        internal int _rowsFixed = 1, _colsFixed = 1;

        private DataView _view;
        private object _dataSource;
        private int _row = -1, _col = -1, _rowSel = -1, _colSel = -1;
        private int _updateLock;
        private bool _allowAddNew;
        private int _sortCol = -1;
        private SortFlags _sortOrder = SortFlags.None;

        private readonly VScrollBar _vbar = new VScrollBar();
        private readonly HScrollBar _hbar = new HScrollBar();
        private int _topRow;          // index in _rows of the first scrollable row shown
        private int _scrollX;         // pixels the scrollable columns are shifted left
        private List<int> _shown;     // scrollable rows shown (not hidden, not in collapsed nodes)

        public C1FlexGrid()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint |
                     ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            BackColor = SystemColors.Window;
            Rows = new RowCollection(this);
            Cols = new ColumnCollection(this);
            Styles = new CellStyleCollection();
            Tree = new GridTree(this);
            _vbar.Visible = _hbar.Visible = false;
            _vbar.Scroll += (s, e) => { _topRow = _vbar.Value; Invalidate(); };
            _hbar.Scroll += (s, e) => { _scrollX = _hbar.Value; Invalidate(); };
            _vbar.TabStop = _hbar.TabStop = false;
            Controls.Add(_vbar);
            Controls.Add(_hbar);
            SetColCount(10);
            SetRowCount(50);
            Size = new Size(240, 150);
        }

        // ---------------------------------------------------------------- properties

        public RowCollection Rows { get; }
        public ColumnCollection Cols { get; }
        public CellStyleCollection Styles { get; }
        public GridTree Tree { get; }

        public bool AllowEditing { get; set; } = true;
        public bool AllowDelete { get; set; }
        public bool AllowAddNew
        {
            get => _allowAddNew;
            set
            {
                if (_allowAddNew == value) return;
                _allowAddNew = value;
                if (value) _rows.Add(new Row(this) { _isNewTemplate = true });
                else if (_rows.Count > 0 && _rows[_rows.Count - 1]._isNewTemplate) _rows.RemoveAt(_rows.Count - 1);
                StructureChanged();
            }
        }
        public AllowSortingEnum AllowSorting { get; set; } = AllowSortingEnum.SingleColumn;
        public AllowDraggingEnum AllowDragging { get; set; } = AllowDraggingEnum.Columns;
        public AllowResizingEnum AllowResizing { get; set; } = AllowResizingEnum.Columns;
        public AllowMergingEnum AllowMerging { get; set; }
        public bool AllowFiltering { get; set; }
        public AutoSearchEnum AutoSearch { get; set; }
        // With AutoResize the columns are sized to their contents when data is bound.
        public bool AutoResize { get; set; }
        public EditFlags EditOptions { get; set; } = EditFlags.All;
        public bool ExtendLastCol { get; set; }
        public FocusRectEnum FocusRect { get; set; } = FocusRectEnum.Light;
        public KeyActionEnum KeyActionEnter { get; set; } = KeyActionEnum.MoveDown;
        public KeyActionEnum KeyActionTab { get; set; } = KeyActionEnum.None;
        public SelectionModeEnum SelectionMode { get; set; } = SelectionModeEnum.Default;
        public bool ShowCellLabels { get; set; }
        public ShowSortPositionEnum ShowSortPosition { get; set; } = ShowSortPositionEnum.Arrows;
        public string NewRowWatermark { get; set; } = "";
        // The designer's serialized styles; the resources they came from are not kept.
        public string StyleInfo { get; set; } = "";

        // "count,fixed,...,defaultWidth,Columns:..." as the designer writes it.
        public string ColumnInfo
        {
            // Gives only the column count, fixed count and default width, with nothing after
            // "Columns:"; ComponentOne's ColumnInfo also writes each column's own settings after
            // that colon.
            get => Cols.Count + "," + Cols.Fixed + ",0,0,0," + Cols.DefaultSize + ",Columns:";
            set
            {
                if (string.IsNullOrEmpty(value)) return;
                // Everything after the first colon is dropped here, so the designer's per-column
                // settings such as names, captions and widths are not applied, whereas
                // ComponentOne applies them; of the leading fields only the count, fixed count and
                // default width are read.
                var parts = value.Split(':')[0].Split(',');
                if (parts.Length > 0 && int.TryParse(parts[0], out int n)) SetColCount(n);
                if (parts.Length > 1 && int.TryParse(parts[1], out int f)) SetColsFixed(f);
                if (parts.Length > 5 && int.TryParse(parts[5], out int w) && w > 0) Cols.DefaultSize = w;
            }
        }

        public object DataSource
        {
            get => _dataSource;
            set => Bind(value);
        }
        /// <summary>
        /// Read only when DataSource is set, so changing DataMember afterwards does not rebind this
        /// stub, unlike ComponentOne, which rebinds to the new member.
        /// </summary>
        public string DataMember { get; set; } = "";

        public int Row
        {
            get => _row;
            set => Select(value, _col < 0 && value >= 0 ? Math.Min(_colsFixed, _cols.Count - 1) : _col, true);
        }
        public int Col
        {
            get => _col;
            set => Select(_row, value, true);
        }
        public int RowSel => _rowSel;
        public CellRange Selection => new CellRange { r1 = Math.Min(_row, _rowSel), c1 = Math.Min(_col, _colSel), r2 = Math.Max(_row, _rowSel), c2 = Math.Max(_col, _colSel) };
        public int MouseRow { get; private set; } = -1;
        private int MouseCol { get; set; } = -1;

        public int TopRow
        {
            get { EnsureShown(); return _shown.Count == 0 ? -1 : _shown[Math.Min(_topRow, _shown.Count - 1)]; }
            set
            {
                EnsureShown();
                int i = _shown.IndexOf(value);
                if (i < 0) i = _shown.FindIndex(r => r >= value);
                if (i < 0) i = _shown.Count - 1;
                _topRow = Math.Max(0, Math.Min(i, MaxTopRow()));
                UpdateScrollBars();
                Invalidate();
            }
        }

        // ---------------------------------------------------------------- events

        public event RowColEventHandler BeforeEdit;
        public event RowColEventHandler AfterEdit;
        public event RowColEventHandler BeforeAddRow;
        public event RowColEventHandler AfterAddRow;
        public event RowColEventHandler BeforeDeleteRow;
        public event RowColEventHandler AfterDeleteRow;
        public event RowColEventHandler CellChecked;
        public event RowColEventHandler CellButtonClick;
        public event RowColEventHandler MouseEnterCell;
        public event EventHandler RowColChange;
        public event EventHandler SelChange;
        public event SortColEventHandler AfterSort;

        protected virtual void OnRowColChange(EventArgs e) => RowColChange?.Invoke(this, e);

        // ---------------------------------------------------------------- cells

        public object this[int row, int col]
        {
            get => GetData(row, col);
            set => SetData(row, col, value);
        }

        public object this[int row, string colName]
        {
            get => GetData(row, ColIndex(colName));
            set => SetData(row, ColIndex(colName), value);
        }

        private int ColIndex(string name)
        {
            int c = Cols.IndexOf(name);
            if (c < 0) throw new ArgumentException("Column '" + name + "' not found.");
            return c;
        }

        private object GetData(int row, int col)
        {
            var r = _rows[row];
            var c = _cols[col];
            if (row == 0 && _rowsFixed > 0) return c.Caption;
            if (r._drv != null && c._dataField != null)
            {
                var dr = r._drv.Row;
                if (dr.RowState == DataRowState.Deleted || dr.RowState == DataRowState.Detached && !r._drv.IsNew) return null;
                return r._drv[c._dataField];
            }
            return r.GetUnbound(c);
        }

        private bool SetData(int row, int col, object value)
        {
            var r = _rows[row];
            var c = _cols[col];
            if (row == 0 && _rowsFixed > 0)
            {
                c.Caption = value == null || value == DBNull.Value ? "" : Convert.ToString(value);
                return true;
            }
            if (r._drv != null && c._dataField != null)
            {
                var dc = r._drv.DataView.Table.Columns[c._dataField];
                r._drv[c._dataField] = Coerce(value, dc.DataType);
            }
            else
            {
                r.SetUnbound(c, c.DataType != null ? Coerce(value, c.DataType) : value);
            }
            Invalidate();
            return true;
        }

        private static object Coerce(object value, Type t)
        {
            if (value == null || value == DBNull.Value) return DBNull.Value;
            if (t == null || t == typeof(object) || t.IsInstanceOfType(value)) return value;
            if (value is string s)
            {
                if (s.Length == 0 && t != typeof(string)) return DBNull.Value;
                if (t == typeof(bool))
                {
                    if (bool.TryParse(s, out bool b)) return b;
                    if (double.TryParse(s, out double d)) return d != 0;
                }
                if (t == typeof(Guid)) return new Guid(s);
                if (t == typeof(TimeSpan)) return TimeSpan.Parse(s);
            }
            if (t == typeof(string)) return Convert.ToString(value);
            return Convert.ChangeType(value, t);
        }

        private string GetDataDisplay(int row, int col)
        {
            var v = GetData(row, col);
            if (v == null || v == DBNull.Value) return "";
            var fmt = _cols[col].Format;
            if (!string.IsNullOrEmpty(fmt) && v is IFormattable f) return f.ToString(fmt, CultureInfo.CurrentCulture);
            return Convert.ToString(v);
        }

        public void SetCellStyle(int row, int col, CellStyle style)
        {
            var r = _rows[row];
            var c = _cols[col];
            if (style == null) r._cellStyles?.Remove(c);
            else (r._cellStyles ?? (r._cellStyles = new Dictionary<Column, CellStyle>()))[c] = style;
            Invalidate();
        }

        public CheckEnum GetCellCheck(int row, int col)
        {
            var r = _rows[row];
            var c = _cols[col];
            if (r._checks != null && r._checks.TryGetValue(c, out var ce)) return ce;
            if (IsBoolCol(c))
            {
                var v = GetData(row, col);
                if (v is bool b) return b ? CheckEnum.Checked : CheckEnum.Unchecked;
                return CheckEnum.Unchecked;
            }
            return CheckEnum.None;
        }

        public void SetCellCheck(int row, int col, CheckEnum check)
        {
            var r = _rows[row];
            var c = _cols[col];
            if (IsBoolCol(c) && (check == CheckEnum.Checked || check == CheckEnum.Unchecked)) SetData(row, col, check == CheckEnum.Checked);
            else (r._checks ?? (r._checks = new Dictionary<Column, CheckEnum>()))[c] = check;
            Invalidate();
        }

        private bool IsBoolCol(Column c)
        {
            if (c._dataField != null && _view != null && _view.Table.Columns.Contains(c._dataField)) return _view.Table.Columns[c._dataField].DataType == typeof(bool);
            return c.DataType == typeof(bool);
        }

        // ---------------------------------------------------------------- binding

        private void Bind(object value)
        {
            FinishEditing(true);
            if (_view != null) _view.ListChanged -= View_ListChanged;
            _dataSource = value;
            DataView view = null;
            // Only a DataView, DataTable or DataSet binds here; any other source, such as a
            // BindingSource or a list, leaves the grid unbound with its data rows removed, while
            // ComponentOne binds to any IList or IListSource.
            if (value is DataView dv) view = dv;
            else if (value is DataTable dt) view = dt.DefaultView;
            else if (value is DataSet ds)
            {
                var t = !string.IsNullOrEmpty(DataMember) && ds.Tables.Contains(DataMember) ? ds.Tables[DataMember] : ds.Tables.Count > 0 ? ds.Tables[0] : null;
                view = t?.DefaultView;
            }
            _view = view;
            _sortCol = -1;
            _sortOrder = SortFlags.None;

            // Columns: the fixed ones stay, the table's follow.
            for (int i = _cols.Count - 1; i >= _colsFixed; i--) _cols.RemoveAt(i);
            // Rows: the fixed ones stay.
            Row template = _allowAddNew && _rows.Count > 0 && _rows[_rows.Count - 1]._isNewTemplate ? _rows[_rows.Count - 1] : null;
            for (int i = _rows.Count - 1; i >= _rowsFixed; i--) _rows.RemoveAt(i);
            if (_view != null)
            {
                foreach (DataColumn dc in _view.Table.Columns)
                {
                    var c = new Column(this) { Name = dc.ColumnName, Caption = dc.Caption, _dataField = dc.ColumnName, DataType = dc.DataType };
                    if (dc.ReadOnly) c.AllowEditing = false;
                    _cols.Add(c);
                }
                _view.ListChanged += View_ListChanged;
            }
            if (template != null) { template._data = null; _rows.Add(template); }
            SyncRows();
            _row = _col = _rowSel = _colSel = -1;
            _topRow = 0;
            _scrollX = 0;
            Reindex();
            StructureChanged();
            if (AutoResize && _view != null) AutoSizeCols();
            if (_view != null && _view.Count > 0) Select(_rowsFixed, Math.Min(_colsFixed, _cols.Count - 1), false);
        }

        private void View_ListChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.ItemChanged) { Invalidate(); return; }
            if (e.ListChangedType == ListChangedType.PropertyDescriptorAdded || e.ListChangedType == ListChangedType.PropertyDescriptorDeleted ||
                e.ListChangedType == ListChangedType.PropertyDescriptorChanged)
            {
                foreach (DataColumn dc in _view.Table.Columns)
                    if (!_cols.Any(c => c._dataField == dc.ColumnName)) _cols.Add(new Column(this) { Name = dc.ColumnName, Caption = dc.Caption, _dataField = dc.ColumnName, DataType = dc.DataType });
                _cols.RemoveAll(c => c._dataField != null && !_view.Table.Columns.Contains(c._dataField));
                Reindex();
            }
            int oldRow = _row;
            SyncRows();
            if (_row >= _rows.Count) { _row = _rowSel = _rows.Count > _rowsFixed ? _rows.Count - 1 : -1; }
            StructureChanged();
            if (_row != oldRow) OnRowColChange(EventArgs.Empty);
        }

        // Matches the data rows to the view's rows, keeping row objects (and their styles) by position.
        private void SyncRows()
        {
            if (_view == null) return;
            Row template = _rows.Count > 0 && _rows[_rows.Count - 1]._isNewTemplate ? _rows[_rows.Count - 1] : null;
            if (template != null) _rows.RemoveAt(_rows.Count - 1);
            int want = _rowsFixed + _view.Count;
            while (_rows.Count > want) _rows.RemoveAt(_rows.Count - 1);
            while (_rows.Count < want) _rows.Add(new Row(this));
            for (int i = 0; i < _view.Count; i++) _rows[_rowsFixed + i]._drv = _view[i];
            if (template != null) _rows.Add(template);
            Reindex();
        }

        // ---------------------------------------------------------------- structure

        internal void Reindex()
        {
            for (int i = 0; i < _rows.Count; i++) _rows[i]._index = i;
            for (int i = 0; i < _cols.Count; i++) _cols[i]._index = i;
        }

        internal void StructureChanged()
        {
            Reindex();
            _shown = null;
            if (_updateLock > 0) return;
            UpdateScrollBars();
            Invalidate();
        }

        internal void SetRowCount(int n)
        {
            if (n < 0) n = 0;
            bool hasTemplate = _rows.Count > 0 && _rows[_rows.Count - 1]._isNewTemplate;
            int dataEnd = hasTemplate ? _rows.Count - 1 : _rows.Count;
            int want = hasTemplate ? Math.Max(0, n - 1) : n;
            while (dataEnd > want) { _rows.RemoveAt(dataEnd - 1); dataEnd--; }
            while (dataEnd < want) { _rows.Insert(dataEnd, new Row(this)); dataEnd++; }
            if (_row >= _rows.Count) _row = _rowSel = _rows.Count - 1;
            StructureChanged();
        }

        internal void SetColCount(int n)
        {
            if (n < 0) n = 0;
            while (_cols.Count > n) _cols.RemoveAt(_cols.Count - 1);
            while (_cols.Count < n) _cols.Add(new Column(this));
            if (_col >= _cols.Count) _col = _colSel = _cols.Count - 1;
            StructureChanged();
        }

        internal void SetRowsFixed(int n)
        {
            if (n < 0) n = 0;
            if (_view != null)
            {
                // Bound: header rows are added or removed in front of the data rows.
                while (_rowsFixed > n) { _rows.RemoveAt(0); _rowsFixed--; }
                while (_rowsFixed < n) { _rows.Insert(0, new Row(this)); _rowsFixed++; }
            }
            else
            {
                _rowsFixed = n;
                while (_rows.Count < n) _rows.Insert(0, new Row(this));
            }
            StructureChanged();
        }

        internal void SetColsFixed(int n)
        {
            if (n < 0) n = 0;
            if (_view != null)
            {
                // Bound: the fixed columns stand in front of the data columns, so they are added or removed.
                while (_colsFixed > n && _cols.Count > 0 && _cols[0]._dataField == null) { _cols.RemoveAt(0); _colsFixed--; }
                while (_colsFixed < n) { _cols.Insert(0, new Column(this)); _colsFixed++; }
                _colsFixed = n;
            }
            else
            {
                _colsFixed = n;
                while (_cols.Count < n) _cols.Add(new Column(this));
            }
            if (_col >= _cols.Count) _col = _colSel = _cols.Count - 1;
            StructureChanged();
        }

        internal Row AddRow()
        {
            FinishEditing(false);
            int templateIndex = _rows.Count > 0 && _rows[_rows.Count - 1]._isNewTemplate ? _rows.Count - 1 : -1;
            var template = templateIndex >= 0 ? _rows[templateIndex] : null;
            if (_view != null)
            {
                var drv = _view.AddNew();
                if (template?._data != null)
                    foreach (var kv in template._data)
                        if (kv.Key._dataField != null) drv[kv.Key._dataField] = Coerce(kv.Value, _view.Table.Columns[kv.Key._dataField].DataType);
                var dataRow = drv.Row;
                drv.EndEdit();
                if (template != null) template._data = null;
                SyncRows();
                StructureChanged();
                var added = _rows.FirstOrDefault(r => r._drv != null && r._drv.Row == dataRow);
                return added ?? _rows[Math.Max(0, _rows.Count - (template != null ? 2 : 1))];
            }
            var row = new Row(this);
            if (template != null)
            {
                row._data = template._data;
                template._data = null;
                _rows.Insert(templateIndex, row);
            }
            else _rows.Add(row);
            StructureChanged();
            return row;
        }

        internal Row InsertRow(int index)
        {
            var row = new Row(this);
            _rows.Insert(Math.Max(0, Math.Min(index, _rows.Count)), row);
            if (_row >= index && _row >= 0) { _row++; _rowSel++; }
            StructureChanged();
            return row;
        }

        internal void RemoveRow(int index)
        {
            FinishEditing(true);
            var r = _rows[index];
            if (r._isNewTemplate) return;
            if (r._drv != null && _view != null)
            {
                r._drv.Delete();
                SyncRows();
            }
            else _rows.RemoveAt(index);
            if (_row >= _rows.Count) _row = _rowSel = _rows.Count - 1;
            StructureChanged();
        }

        // Removes the row (the data row too, when bound).
        public void RemoveItem(int index) => RemoveRow(index);
        // Removes the last row (the add-new row stays).
        public void RemoveItem()
        {
            int last = _rows.Count - 1 - (_rows.Count > 0 && _rows[_rows.Count - 1]._isNewTemplate ? 1 : 0);
            if (last >= _rowsFixed) RemoveRow(last);
        }

        internal Column InsertColumn(int index)
        {
            var c = new Column(this);
            _cols.Insert(Math.Max(0, Math.Min(index, _cols.Count)), c);
            StructureChanged();
            return c;
        }

        internal void RemoveColumn(int index)
        {
            _cols.RemoveAt(index);
            if (_col >= _cols.Count) _col = _colSel = _cols.Count - 1;
            StructureChanged();
        }

        internal void MoveColumn(Column c, int index)
        {
            int from = _cols.IndexOf(c);
            if (from < 0) return;
            index = Math.Max(0, Math.Min(index, _cols.Count - 1));
            if (from == index) return;
            _cols.RemoveAt(from);
            _cols.Insert(index, c);
            StructureChanged();
        }

        // Clears the cells' own contents, styles and check marks (bound data stays in its table).
        public void Clear()
        {
            foreach (var r in _rows) { r._data = null; r._cellStyles = null; r._checks = null; r.Style = null; }
            Invalidate();
        }

        // ---------------------------------------------------------------- tree

        internal int ParentNodeRow(int row)
        {
            var r = _rows[row];
            if (r._isNode)
            {
                for (int i = row - 1; i >= 0; i--) if (_rows[i]._isNode && _rows[i]._level < r._level) return i;
                return -1;
            }
            for (int i = row - 1; i >= 0; i--) if (_rows[i]._isNode) return i;
            return -1;
        }

        // Shown: not inside a collapsed node (a row belongs to the node row above it).
        internal bool IsRowShown(int row)
        {
            if (row < 0 || row >= _rows.Count) return false;
            if (row < _rowsFixed) return _rows[row]._visible;
            EnsureShown();
            return _shownFlags[row];
        }

        private bool[] _shownFlags;

        private void EnsureShown()
        {
            if (_shown != null) return;
            _shown = new List<int>();
            _shownFlags = new bool[_rows.Count];
            var stack = new List<(int level, bool hidesBelow)>();
            for (int i = _rowsFixed; i < _rows.Count; i++)
            {
                var r = _rows[i];
                if (r._isNode)
                    while (stack.Count > 0 && stack[stack.Count - 1].level >= r._level) stack.RemoveAt(stack.Count - 1);
                bool shown = r._visible && (stack.Count == 0 || !stack[stack.Count - 1].hidesBelow);
                if (r._isNode) stack.Add((r._level, !shown || r._collapsed));
                _shownFlags[i] = shown;
                if (shown) _shown.Add(i);
            }
            if (_topRow >= _shown.Count) _topRow = Math.Max(0, _shown.Count - 1);
        }


        // ---------------------------------------------------------------- selection

        public void Select(int row, int col) => Select(row, col, true);

        private void Select(int row, int col, bool show)
        {
            if (_editor != null) FinishEditing(false);
            if (row >= _rows.Count) row = _rows.Count - 1;
            if (col >= _cols.Count) col = _cols.Count - 1;
            if (row < -1) row = -1;
            if (col < -1) col = -1;
            bool changed = row != _row || col != _col;
            _row = _rowSel = row;
            _col = _colSel = col;
            if (show && row >= 0) ShowCell(row, col);
            Invalidate();
            if (changed) OnRowColChange(EventArgs.Empty);
            SelChange?.Invoke(this, EventArgs.Empty);
        }

        public void Select(CellRange rg)
        {
            Select(rg.r1, rg.c1, true);
            _rowSel = Math.Min(rg.r2, _rows.Count - 1);
            _colSel = Math.Min(rg.c2, _cols.Count - 1);
            Invalidate();
            SelChange?.Invoke(this, EventArgs.Empty);
        }

        private void ShowCell(int row, int col)
        {
            EnsureShown();
            if (row >= _rowsFixed)
            {
                int i = _shown.IndexOf(row);
                if (i >= 0)
                {
                    if (i < _topRow) _topRow = i;
                    else
                    {
                        int h = DataAreaHeight(), y = 0, first = i;
                        for (int k = i; k >= 0; k--)
                        {
                            y += _rows[_shown[k]].Height;
                            if (y > h) break;
                            first = k;
                        }
                        if (_topRow < first) _topRow = first;
                    }
                }
            }
            if (col >= _colsFixed && col < _cols.Count && _cols[col].Visible)
            {
                int x = 0;
                for (int c = _colsFixed; c < col; c++) if (_cols[c].Visible) x += _cols[c].Width;
                int w = DataAreaWidth();
                if (x < _scrollX) _scrollX = x;
                else if (x + _cols[col].Width > _scrollX + w) _scrollX = Math.Max(0, x + _cols[col].Width - w);
            }
            UpdateScrollBars();
            Invalidate();
        }

        // Searches column col from row rowStart down for a cell equal to value (or starting with it when
        // not fullMatch); with wrap it goes on from the top. Returns the row, or -1.
        public int FindRow(object value, int rowStart, int col, bool caseSensitive) => FindRow(value, rowStart, col, caseSensitive, true, false);

        public int FindRow(object value, int rowStart, int col, bool caseSensitive, bool fullMatch, bool wrap)
        {
            if (col < 0 || col >= _cols.Count) return -1;
            int n = _rows.Count;
            if (rowStart < 0) rowStart = 0;
            for (int pass = 0; pass < (wrap ? 2 : 1); pass++)
            {
                int from = pass == 0 ? rowStart : _rowsFixed, to = pass == 0 ? n : Math.Min(rowStart, n);
                for (int r = from; r < to; r++)
                {
                    if (_rows[r]._isNewTemplate) continue;
                    if (CellMatches(GetData(r, col), value, caseSensitive, fullMatch)) return r;
                }
            }
            return -1;
        }

        private static bool CellMatches(object cell, object value, bool caseSensitive, bool fullMatch)
        {
            if (cell == null || cell == DBNull.Value) return value == null || value == DBNull.Value || (value is string vs0 && vs0.Length == 0 && fullMatch);
            if (value == null || value == DBNull.Value) return false;
            if (!(value is string) && !(cell is string) && IsNumber(value) && IsNumber(cell))
                return Convert.ToDecimal(cell) == Convert.ToDecimal(value);
            string a = Convert.ToString(cell), b = Convert.ToString(value);
            var cmp = caseSensitive ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            return fullMatch ? string.Equals(a, b, cmp) : a.StartsWith(b, cmp);
        }

        private static bool IsNumber(object o) => o is int || o is long || o is short || o is byte || o is decimal || o is double || o is float || o is uint || o is ulong || o is ushort || o is sbyte;

        // ---------------------------------------------------------------- update, sizing

        public void BeginUpdate() { _updateLock++; }

        public void EndUpdate()
        {
            if (_updateLock > 0) _updateLock--;
            if (_updateLock == 0) StructureChanged();
        }

        public void BeginInit() { _updateLock++; }
        public void EndInit() { EndUpdate(); }

        public void AutoSizeCols()
        {
            for (int c = 0; c < _cols.Count; c++) AutoSizeCol(c);
            StructureChanged();
        }

        public void AutoSizeCols(int col)
        {
            if (col >= 0 && col < _cols.Count) AutoSizeCol(col);
            StructureChanged();
        }

        private void AutoSizeCol(int col)
        {
            int w = 16;
            using (var g = CreateGraphics())
            {
                int last = Math.Min(_rows.Count, 2000);
                for (int r = 0; r < last; r++)
                {
                    if (!_rows[r]._visible) continue;
                    var text = CellText(r, col);
                    var font = CellFont(r, col);
                    int tw = TextRenderer.MeasureText(g, text, font).Width + 8;
                    if (col == Tree.Column && _rows[r]._isNode) tw += (_rows[r]._level + 1) * Tree.Indent;
                    if (CellHasCheck(r, col)) tw += 18;
                    if (tw > w) w = tw;
                }
            }
            _cols[col]._width = w;
        }

        public void AutoSizeRows()
        {
            using (var g = CreateGraphics())
            {
                foreach (var r in _rows)
                {
                    int h = 0;
                    foreach (var c in _cols)
                    {
                        if (!c.Visible) continue;
                        var text = CellText(r._index, c._index);
                        int th = TextRenderer.MeasureText(g, text.Length == 0 ? "X" : text, CellFont(r._index, c._index)).Height + 4;
                        if (th > h) h = th;
                    }
                    r._height = Math.Max(h, 4);
                }
            }
            StructureChanged();
        }

        // ---------------------------------------------------------------- clipboard

        public void Copy()
        {
            var sel = Selection;
            if (sel.r1 < 0 || sel.c1 < 0) return;
            var sb = new StringBuilder();
            for (int r = sel.r1; r <= sel.r2; r++)
            {
                for (int c = sel.c1; c <= sel.c2; c++)
                {
                    if (c > sel.c1) sb.Append('\t');
                    sb.Append(CellText(r, c));
                }
                sb.Append("\r\n");
            }
            Clipboard.SetText(sb.ToString());
        }

        public void Cut()
        {
            Copy();
            var sel = Selection;
            if (sel.r1 < 0 || sel.c1 < 0) return;
            for (int r = sel.r1; r <= sel.r2; r++)
                for (int c = sel.c1; c <= sel.c2; c++)
                    if (CanEdit(r, c)) SetData(r, c, null);
        }

        public void Paste()
        {
            if (_row < 0 || _col < 0 || !Clipboard.ContainsText()) return;
            var lines = Clipboard.GetText().Replace("\r\n", "\n").TrimEnd('\n').Split('\n');
            for (int i = 0; i < lines.Length && _row + i < _rows.Count; i++)
            {
                var cells = lines[i].Split('\t');
                for (int j = 0; j < cells.Length && _col + j < _cols.Count; j++)
                    if (CanEdit(_row + i, _col + j) && !_rows[_row + i]._isNewTemplate) SetData(_row + i, _col + j, cells[j]);
            }
        }

        // ---------------------------------------------------------------- export, print

        // Writes the grid's cells to an Excel workbook (.xls, or .xlsx for any other extension).
        public void SaveExcel(string fileName, FileFlags flags)
        {
            bool xls = string.Equals(Path.GetExtension(fileName), ".xls", StringComparison.OrdinalIgnoreCase);
            NPOI.SS.UserModel.IWorkbook wb = xls ? (NPOI.SS.UserModel.IWorkbook)new NPOI.HSSF.UserModel.HSSFWorkbook() : new NPOI.XSSF.UserModel.XSSFWorkbook();
            var sheet = wb.CreateSheet(string.IsNullOrEmpty(Name) ? "Sheet1" : Name);
            bool fixedCells = (flags & FileFlags.IncludeFixedCells) != 0;
            var cols = Enumerable.Range(0, _cols.Count).Where(c => fixedCells || c >= _colsFixed).ToList();
            int outRow = 0;
            for (int r = fixedCells ? 0 : _rowsFixed; r < _rows.Count; r++)
            {
                if (_rows[r]._isNewTemplate) continue;
                var xr = sheet.CreateRow(outRow++);
                for (int i = 0; i < cols.Count; i++)
                {
                    var v = GetData(r, cols[i]);
                    if (v == null || v == DBNull.Value) continue;
                    var cell = xr.CreateCell(i);
                    if (IsNumber(v)) cell.SetCellValue(Convert.ToDouble(v));
                    else if (v is bool b) cell.SetCellValue(b);
                    else if (v is DateTime) cell.SetCellValue(GetDataDisplay(r, cols[i]).Length > 0 ? GetDataDisplay(r, cols[i]) : Convert.ToString(v));
                    else cell.SetCellValue(Convert.ToString(v));
                }
            }
            for (int i = 0; i < cols.Count; i++)
            {
                sheet.SetColumnWidth(i, Math.Min(255 * 256, Math.Max(1, _cols[cols[i]].Width) * 256 / 7));
                if (!_cols[cols[i]].Visible) sheet.SetColumnHidden(i, true);
            }
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write)) wb.Write(fs);
        }

        // Prints the grid's shown rows and columns, page after page, with the fixed rows on each page.
        public bool PrintGrid(string docName, PrintGridFlags flags)
        {
            // Of the flags only ShowPreviewDialog is read. Columns are shrunk to the page width
            // whenever the grid is wider, which ComponentOne does only with FitToPageWidth. No
            // print or page-setup dialog is shown, and true is returned even when nothing is
            // printed, where ComponentOne gives false for a cancelled dialog.
            using (var doc = new System.Drawing.Printing.PrintDocument { DocumentName = docName ?? "" })
            {
                int next = 0;
                EnsureShown();
                var shown = _shown.ToList();
                doc.BeginPrint += (s, e) => next = 0;
                doc.PrintPage += (s, e) =>
                {
                    var b = e.MarginBounds;
                    var cols = Enumerable.Range(0, _cols.Count).Where(c => _cols[c].Visible).ToList();
                    float total = cols.Sum(c => (float)_cols[c].Width);
                    float scale = total > b.Width ? b.Width / total : 1f;
                    float y = b.Top;
                    Action<int> printRow = r =>
                    {
                        float x = b.Left, h = _rows[r].Height * scale;
                        foreach (var c in cols)
                        {
                            var rc = new RectangleF(x, y, _cols[c].Width * scale, h);
                            if (r < _rowsFixed) e.Graphics.FillRectangle(SystemBrushes.Control, rc);
                            e.Graphics.DrawRectangle(Pens.Gray, rc.X, rc.Y, rc.Width, rc.Height);
                            e.Graphics.DrawString(CellText(r, c), Font, Brushes.Black, rc, new StringFormat { LineAlignment = StringAlignment.Center, Trimming = StringTrimming.EllipsisCharacter, FormatFlags = StringFormatFlags.NoWrap });
                            x += rc.Width;
                        }
                        y += h;
                    };
                    for (int r = 0; r < _rowsFixed && r < _rows.Count; r++) printRow(r);
                    while (next < shown.Count && y + _rows[shown[next]].Height * scale <= b.Bottom)
                    {
                        if (!_rows[shown[next]]._isNewTemplate) printRow(shown[next]);
                        next++;
                    }
                    e.HasMorePages = next < shown.Count;
                };
                if ((flags & PrintGridFlags.ShowPreviewDialog) != 0)
                {
                    using (var dlg = new PrintPreviewDialog { Document = doc })
                        dlg.ShowDialog(FindForm());
                    return true;
                }
                doc.Print();
                return true;
            }
        }
    }
}
