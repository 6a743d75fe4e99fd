// Stands in for C1.Win.C1FlexGrid (ComponentOne FlexGrid for WinForms): the enums, event
// arguments, styles, ranges, rows, columns and tree nodes the program uses. The grid control
// itself is in C1FlexGrid.cs.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;

namespace C1.Win.C1FlexGrid
{
    public enum KeyActionEnum { None, MoveDown, MoveAcross }
    public enum SelectionModeEnum { Default, Row, RowRange, CellRange, ListBox }
    public enum FocusRectEnum { None, Light, Heavy }
    public enum AllowSortingEnum { None, SingleColumn }
    public enum AllowResizingEnum { None, Columns }
    public enum AllowDraggingEnum { None, Columns }
    public enum AllowMergingEnum { None, FixedOnly, Nodes }
    public enum AutoSearchEnum { None, FromTop }
    public enum ShowSortPositionEnum { None, Arrows }
    [Flags] public enum EditFlags { None = 0, All = 1 }
    public enum CellStyleEnum { Normal, Fixed, Highlight, NewRow, EmptyArea, Subtotal0, Subtotal1 }
    public enum CheckEnum { None, Checked, Unchecked }
    [Flags] public enum FileFlags { None = 0, IncludeFixedCells = 1 }
    [Flags] public enum TreeStyleFlags { None = 0, Lines = 1, Symbols = 2, Leaf = 8, Simple = Lines | Symbols, SimpleLeaf = Simple | Leaf }
    [Flags] public enum PrintGridFlags { None = 0, ShowPreviewDialog = 1 }
    [Flags] public enum SortFlags { None = 0, Ascending = 1, Descending = 2 }

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
        public bool Cancel { get; set; }
    }

    public delegate void RowColEventHandler(object sender, RowColEventArgs e);

    public class SortColEventArgs : EventArgs
    {
        public SortColEventArgs(int col, SortFlags order) { Col = col; Order = order; }
        public int Col { get; }
        public SortFlags Order { get; }
    }

    public delegate void SortColEventHandler(object sender, SortColEventArgs e);

    // A block of cells from (r1, c1) to (r2, c2).
    public struct CellRange
    {
        public int r1, c1, r2, c2;
    }

    /// <summary>
    /// Only back color, fore color and font are kept here; C1FlexGrid's CellStyle also has text
    /// alignment, a format string, borders and other settings.
    /// </summary>
    public class CellStyle
    {
        internal CellStyle(string name) { Name = name; }
        public string Name { get; }
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        public Font Font { get; set; }
    }

    public class CellStyleCollection : IEnumerable<CellStyle>
    {
        private readonly Dictionary<string, CellStyle> _styles = new Dictionary<string, CellStyle>(StringComparer.OrdinalIgnoreCase);

        /// <summary>
        /// Only the styles named in this CellStyleEnum exist at start, with the colors set below;
        /// C1FlexGrid's grid starts with more built-in styles, such as Alternate, Focus and further
        /// subtotal levels.
        /// </summary>
        internal CellStyleCollection()
        {
            foreach (var n in Enum.GetNames(typeof(CellStyleEnum))) _styles[n] = new CellStyle(n);
            this[CellStyleEnum.Fixed].BackColor = SystemColors.Control;
            this[CellStyleEnum.Highlight].BackColor = SystemColors.Highlight;
            this[CellStyleEnum.Highlight].ForeColor = SystemColors.HighlightText;
            this[CellStyleEnum.Subtotal0].BackColor = Color.Black; this[CellStyleEnum.Subtotal0].ForeColor = Color.White;
            this[CellStyleEnum.Subtotal1].BackColor = Color.DarkGray; this[CellStyleEnum.Subtotal1].ForeColor = Color.White;
            this[CellStyleEnum.EmptyArea].BackColor = SystemColors.AppWorkspace;
            this[CellStyleEnum.NewRow].ForeColor = SystemColors.GrayText;
        }

        // Adds a style of that name; a name already in the collection gives the existing style.
        public CellStyle Add(string name)
        {
            if (!_styles.TryGetValue(name, out var s)) _styles[name] = s = new CellStyle(name);
            return s;
        }

        public CellStyle this[string name] => _styles.TryGetValue(name, out var s) ? s : null;
        public CellStyle this[CellStyleEnum e] => _styles[e.ToString()];
        internal CellStyle Normal => this[CellStyleEnum.Normal];
        internal CellStyle Fixed => this[CellStyleEnum.Fixed];
        internal CellStyle Highlight => this[CellStyleEnum.Highlight];
        public IEnumerator<CellStyle> GetEnumerator() => _styles.Values.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class Row
    {
        internal C1FlexGrid _grid;
        internal int _index;
        internal System.Data.DataRowView _drv;
        internal bool _isNewTemplate;
        internal Dictionary<Column, object> _data;
        internal Dictionary<Column, CellStyle> _cellStyles;
        internal Dictionary<Column, CheckEnum> _checks;
        internal bool _isNode, _collapsed, _visible = true;
        internal int _level, _height = -1;
        private Node _node;

        internal Row(C1FlexGrid grid) { _grid = grid; }

        public int Index => _grid == null ? -1 : _index;
        public object this[string colName]
        {
            get => _grid[_index, colName];
            set => _grid[_index, colName] = value;
        }
        public object this[int col]
        {
            get => _grid[_index, col];
            set => _grid[_index, col] = value;
        }
        public bool IsNode
        {
            get => _isNode;
            set { _isNode = value; _grid?.StructureChanged(); }
        }
        public Node Node => _node ?? (_node = new Node(this));
        // Shown: not inside a collapsed node.
        public bool IsVisible => _grid != null && _grid.IsRowShown(_index);
        internal int Height => _height < 0 ? (_grid?.Rows.DefaultSize ?? 20) : _height;
        public CellStyle Style { get; set; }
        internal bool Selected { get; set; }

        internal object GetUnbound(Column c) => _data != null && _data.TryGetValue(c, out var v) ? v : null;
        internal void SetUnbound(Column c, object v) { (_data ?? (_data = new Dictionary<Column, object>()))[c] = v; }
    }

    public class Column
    {
        internal C1FlexGrid _grid;
        internal int _index, _width = -1;
        internal string _dataField;
        private string _caption;
        private bool _visible = true;
        private CellStyle _style;

        internal Column(C1FlexGrid grid) { _grid = grid; }

        public int Index => _grid == null ? -1 : _index;
        public string Name { get; set; } = "";
        public string Caption
        {
            get => _caption ?? "";
            set { _caption = value; _grid?.Invalidate(); }
        }
        public int Width
        {
            get => _width < 0 ? (_grid?.Cols.DefaultSize ?? 100) : _width;
            set { _width = value; _grid?.StructureChanged(); }
        }
        public bool Visible
        {
            get => _visible;
            set { _visible = value; _grid?.StructureChanged(); }
        }
        public bool AllowEditing { get; set; } = true;
        public string ComboList { get; set; } = "";
        public string Format { get; set; } = "";
        public Type DataType { get; set; }
        public CellStyle Style
        {
            get
            {
                if (_style == null && _grid != null)
                {
                    _style = new CellStyle(Name);
                    _style.Font = _grid.Font;
                }
                return _style;
            }
            set { _style = value; _grid?.Invalidate(); }
        }
        internal CellStyle StyleIfSet => _style;

        // Moves this column to position index.
        public void Move(int index) => _grid?.MoveColumn(this, index);
    }

    public class RowCollection : IEnumerable<Row>
    {
        private readonly C1FlexGrid _g;
        private int _defaultSize = 20;
        internal RowCollection(C1FlexGrid g) { _g = g; }

        public int Count
        {
            get => _g._rows.Count;
            set => _g.SetRowCount(value);
        }
        public int Fixed
        {
            get => _g._rowsFixed;
            set => _g.SetRowsFixed(value);
        }
        public int DefaultSize
        {
            get => _defaultSize;
            set { _defaultSize = value; _g.StructureChanged(); }
        }
        public Row this[int index] => _g._rows[index];
        public Row Add() => _g.AddRow();
        public void Remove(int index) => _g.RemoveRow(index);
        public void Remove(Row row) => _g.RemoveRow(row.Index);
        public Node InsertNode(int index, int level)
        {
            var r = _g.InsertRow(index);
            r._isNode = true;
            r._level = level;
            _g.StructureChanged();
            return r.Node;
        }
        public IEnumerator<Row> GetEnumerator() => _g._rows.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class ColumnCollection : IEnumerable<Column>
    {
        private readonly C1FlexGrid _g;
        private int _defaultSize = 100;
        internal ColumnCollection(C1FlexGrid g) { _g = g; }

        public int Count
        {
            get => _g._cols.Count;
            set => _g.SetColCount(value);
        }
        public int Fixed
        {
            get => _g._colsFixed;
            set => _g.SetColsFixed(value);
        }
        internal int DefaultSize
        {
            get => _defaultSize;
            set { _defaultSize = value; _g.StructureChanged(); }
        }
        public Column this[int index] => _g._cols[index];
        // The column of that name (an exact match first, then ignoring case), or Nothing.
        public Column this[string name]
        {
            get
            {
                int i = IndexOf(name);
                return i < 0 ? null : _g._cols[i];
            }
        }
        public int IndexOf(string name)
        {
            if (name == null) return -1;
            for (int i = 0; i < _g._cols.Count; i++) if (_g._cols[i].Name == name) return i;
            for (int i = 0; i < _g._cols.Count; i++) if (string.Equals(_g._cols[i].Name, name, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }
        public bool Contains(string name) => IndexOf(name) >= 0;
        public Column Add() => _g.InsertColumn(_g._cols.Count);
        public IEnumerator<Column> GetEnumerator() => _g._cols.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    // An outline node: a row marked IsNode, whose level places it in the tree. A node's children are
    // the node rows below it, up to the next node of its own level or higher.
    public class Node
    {
        private readonly Row _row;
        internal Node(Row row) { _row = row; }

        public Row Row => _row;
        public int Level
        {
            get => _row._level;
            set { _row._level = value; _row._isNode = true; _row._grid?.StructureChanged(); }
        }
        public Node Parent
        {
            get
            {
                var g = _row._grid;
                if (g == null) return null;
                int p = g.ParentNodeRow(_row.Index);
                return p < 0 ? null : g._rows[p].Node;
            }
        }
        public Node[] Nodes
        {
            get
            {
                var g = _row._grid;
                var list = new List<Node>();
                if (g == null) return list.ToArray();
                for (int i = _row.Index + 1; i < g._rows.Count; i++)
                {
                    var r = g._rows[i];
                    if (!r._isNode) continue;
                    if (r._level <= _row._level) break;
                    if (g.ParentNodeRow(i) == _row.Index) list.Add(r.Node);
                }
                return list.ToArray();
            }
        }
        public int Children => Nodes.Length;
        // The child node at that position among this node's children.
        public Node GetNode(int index)
        {
            var n = Nodes;
            return index >= 0 && index < n.Length ? n[index] : null;
        }
        /// <summary>
        /// Code outside this library cannot reach this here, whereas C1FlexGrid's Node.Collapsed is
        /// public.
        /// </summary>
        internal bool Collapsed
        {
            get => _row._collapsed;
            set { _row._collapsed = value; _row._grid?.StructureChanged(); }
        }
    }

    public class GridTree
    {
        private readonly C1FlexGrid _g;
        private int _column = -1;
        internal GridTree(C1FlexGrid g) { _g = g; }

        public int Column
        {
            get => _column;
            set { _column = value; _g.Invalidate(); }
        }
        public TreeStyleFlags Style { get; set; } = TreeStyleFlags.Simple;
        /// <summary>
        /// The indent is fixed at 16 pixels here; in C1FlexGrid, Tree.Indent can be set.
        /// </summary>
        internal int Indent => 16;

        // Expands the nodes above level and collapses the nodes at level and below.
        public void Show(int level)
        {
            foreach (var r in _g._rows)
                if (r._isNode) r._collapsed = r._level >= level;
            _g.StructureChanged();
        }
    }
}
