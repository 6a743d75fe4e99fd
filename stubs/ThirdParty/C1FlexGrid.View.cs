// Stands in for C1.Win.C1FlexGrid.C1FlexGrid (ComponentOne FlexGrid for WinForms): painting,
// scrolling, mouse and keyboard handling, sorting and cell editing of the grid stand-in.
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        private Control _editor;
        private int _editRow = -1, _editCol = -1;
        private const int CheckSize = 13;

        // ---------------------------------------------------------------- layout

        private int ClientW => ClientSize.Width - (_vbar.Visible ? _vbar.Width : 0);
        private int ClientH => ClientSize.Height - (_hbar.Visible ? _hbar.Height : 0);
        private int FixedHeight { get { int h = 0; for (int r = 0; r < _rowsFixed && r < _rows.Count; r++) if (_rows[r]._visible) h += _rows[r].Height; return h; } }
        private int FixedWidth { get { int w = 0; for (int c = 0; c < _colsFixed && c < _cols.Count; c++) if (_cols[c].Visible) w += _cols[c].Width; return w; } }
        private int DataAreaHeight() => Math.Max(0, ClientH - FixedHeight);
        private int DataAreaWidth() => Math.Max(0, ClientW - FixedWidth);
        private int ScrollableWidth { get { int w = 0; for (int c = _colsFixed; c < _cols.Count; c++) if (_cols[c].Visible) w += _cols[c].Width; return w; } }

        private int LastVisibleCol()
        {
            for (int c = _cols.Count - 1; c >= 0; c--) if (_cols[c].Visible) return c;
            return -1;
        }

        // Width a column is drawn with: the last one stretches to the edge with ExtendLastCol.
        private int DrawWidth(int c)
        {
            int w = _cols[c].Width;
            if (ExtendLastCol && c == LastVisibleCol())
            {
                int total = FixedWidth + ScrollableWidth;
                if (total < ClientW) w += ClientW - total;
            }
            return w;
        }

        private int MaxTopRow()
        {
            EnsureShown();
            int h = DataAreaHeight(), y = 0, top = _shown.Count;
            for (int k = _shown.Count - 1; k >= 0; k--)
            {
                y += _rows[_shown[k]].Height;
                if (y > h) break;
                top = k;
            }
            return Math.Max(0, Math.Min(top, _shown.Count - 1));
        }

        private void UpdateScrollBars()
        {
            if (_updateLock > 0) return;
            EnsureShown();
            int totalH = _shown.Sum(r => _rows[r].Height);
            int sw = ScrollableWidth;
            bool needV = false, needH = false;
            for (int pass = 0; pass < 2; pass++)
            {
                int ch = ClientSize.Height - (needH ? _hbar.Height : 0) - FixedHeight;
                int cw = ClientSize.Width - (needV ? _vbar.Width : 0) - FixedWidth;
                needV = totalH > ch;
                needH = sw > cw;
            }
            _vbar.Visible = needV;
            _hbar.Visible = needH;
            _vbar.Bounds = new Rectangle(ClientSize.Width - _vbar.Width, 0, _vbar.Width, ClientSize.Height - (needH ? _hbar.Height : 0));
            _hbar.Bounds = new Rectangle(0, ClientSize.Height - _hbar.Height, ClientSize.Width - (needV ? _vbar.Width : 0), _hbar.Height);
            int maxTop = MaxTopRow();
            if (_topRow > maxTop) _topRow = maxTop;
            if (needV)
            {
                int page = Math.Max(1, _shown.Count - maxTop);
                _vbar.Minimum = 0;
                _vbar.LargeChange = page;
                _vbar.SmallChange = 1;
                _vbar.Maximum = maxTop + page - 1;
                _vbar.Value = Math.Max(0, Math.Min(_topRow, maxTop));
            }
            else _topRow = 0;
            int maxX = Math.Max(0, sw - DataAreaWidth());
            if (_scrollX > maxX) _scrollX = maxX;
            if (needH)
            {
                _hbar.Minimum = 0;
                _hbar.LargeChange = Math.Max(1, DataAreaWidth());
                _hbar.SmallChange = 20;
                _hbar.Maximum = sw - 1;
                _hbar.Value = Math.Max(0, Math.Min(_scrollX, maxX));
            }
            else _scrollX = 0;
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            UpdateScrollBars();
            Invalidate();
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            Invalidate();
        }

        // Row, column and rectangle of the cell under a point; row or col -1 where there is none.
        private void HitTest(Point p, out int row, out int col, out Rectangle rect)
        {
            row = col = -1;
            rect = Rectangle.Empty;
            EnsureShown();
            int y = 0, rh = 0;
            for (int r = 0; r < _rowsFixed && r < _rows.Count; r++)
            {
                if (!_rows[r]._visible) continue;
                int h = _rows[r].Height;
                if (p.Y >= y && p.Y < y + h) { row = r; rh = h; break; }
                y += h;
            }
            if (row < 0)
            {
                y = FixedHeight;
                for (int k = _topRow; k < _shown.Count && y < ClientH; k++)
                {
                    int h = _rows[_shown[k]].Height;
                    if (p.Y >= y && p.Y < y + h) { row = _shown[k]; rh = h; break; }
                    y += h;
                }
            }
            int x = 0;
            for (int c = 0; c < _cols.Count; c++)
            {
                if (!_cols[c].Visible) continue;
                if (c == _colsFixed) x = FixedWidth - _scrollX;
                int w = DrawWidth(c);
                if (p.X >= x && p.X < x + w && (c < _colsFixed || p.X >= FixedWidth)) { col = c; rect = new Rectangle(x, y, w, rh); break; }
                x += w;
            }
            if (p.X >= ClientW || p.Y >= ClientH) { row = col = -1; }
            if (row < 0 || col < 0) rect = Rectangle.Empty;
        }

        private Rectangle CellRect(int row, int col)
        {
            EnsureShown();
            int y;
            if (row < _rowsFixed)
            {
                y = 0;
                for (int r = 0; r < row; r++) if (_rows[r]._visible) y += _rows[r].Height;
            }
            else
            {
                int k = _shown.IndexOf(row);
                if (k < _topRow) return Rectangle.Empty;
                y = FixedHeight;
                for (int i = _topRow; i < k; i++) y += _rows[_shown[i]].Height;
            }
            int x = 0;
            for (int c = 0; c < col; c++)
            {
                if (c == _colsFixed) x = FixedWidth - _scrollX;
                if (_cols[c].Visible) x += DrawWidth(c);
            }
            if (col == _colsFixed) x = FixedWidth - _scrollX;
            return new Rectangle(x, y, DrawWidth(col), _rows[row].Height);
        }

        // ---------------------------------------------------------------- painting

        internal string CellText(int row, int col)
        {
            var v = GetData(row, col);
            if (v is bool && row >= _rowsFixed) return "";
            return GetDataDisplay(row, col);
        }

        internal Font CellFont(int row, int col)
        {
            var r = _rows[row];
            var c = _cols[col];
            CellStyle cs = null;
            r._cellStyles?.TryGetValue(c, out cs);
            return cs?.Font ?? r.Style?.Font ?? c.StyleIfSet?.Font ?? (row < _rowsFixed ? Styles.Fixed.Font : Styles.Normal.Font) ?? Font;
        }

        internal bool CellHasCheck(int row, int col)
        {
            if (row < _rowsFixed) return false;
            var r = _rows[row];
            if (r._checks != null && r._checks.TryGetValue(_cols[col], out var ce) && ce != CheckEnum.None) return true;
            return IsBoolCol(_cols[col]) && !r._isNewTemplate;
        }

        private bool IsSelected(int row, int col)
        {
            if (_row < 0 || row < _rowsFixed || col < 0) return false;
            switch (SelectionMode)
            {
                case SelectionModeEnum.ListBox:
                    return _rows[row].Selected || row == _row;
                case SelectionModeEnum.Row:
                case SelectionModeEnum.RowRange:
                    return row >= Math.Min(_row, _rowSel) && row <= Math.Max(_row, _rowSel);
                default:
                    if (row == _row && col == _col) return false;
                    return row >= Math.Min(_row, _rowSel) && row <= Math.Max(_row, _rowSel) && col >= Math.Min(_col, _colSel) && col <= Math.Max(_col, _colSel);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (_updateLock > 0) return;
            EnsureShown();
            var g = e.Graphics;
            g.Clear(Styles[CellStyleEnum.EmptyArea].BackColor);
            int fh = FixedHeight, fw = FixedWidth, cw = ClientW, ch = ClientH;

            // Scrollable rows, then fixed rows on top; within each, scrollable columns then fixed ones.
            var region = g.Clip;
            g.SetClip(new Rectangle(0, fh, cw, Math.Max(0, ch - fh)));
            int y = fh;
            for (int k = _topRow; k < _shown.Count && y < ch; k++)
            {
                int r = _shown[k];
                PaintRow(g, r, y, fw, cw);
                y += _rows[r].Height;
            }
            g.SetClip(new Rectangle(0, 0, cw, Math.Min(fh, ch)));
            y = 0;
            for (int r = 0; r < _rowsFixed && r < _rows.Count; r++)
            {
                if (!_rows[r]._visible) continue;
                PaintRow(g, r, y, fw, cw);
                y += _rows[r].Height;
            }
            g.Clip = region;
            if (_vbar.Visible && _hbar.Visible)
                g.FillRectangle(SystemBrushes.Control, ClientSize.Width - _vbar.Width, ClientSize.Height - _hbar.Height, _vbar.Width, _hbar.Height);
            base.OnPaint(e);
        }

        private void PaintRow(Graphics g, int r, int y, int fw, int cw)
        {
            int h = _rows[r].Height;
            var clip = g.Clip;
            var rowClip = g.ClipBounds;
            // scrollable columns
            g.SetClip(Rectangle.Intersect(Rectangle.Round(rowClip), new Rectangle(fw, y, Math.Max(0, cw - fw), h)));
            int x = fw - _scrollX;
            for (int c = _colsFixed; c < _cols.Count && x < cw; c++)
            {
                if (!_cols[c].Visible) continue;
                int w = DrawWidth(c);
                if (x + w > fw) PaintCell(g, r, c, new Rectangle(x, y, w, h));
                x += w;
            }
            g.Clip = clip;
            x = 0;
            for (int c = 0; c < _colsFixed && c < _cols.Count; c++)
            {
                if (!_cols[c].Visible) continue;
                int w = DrawWidth(c);
                PaintCell(g, r, c, new Rectangle(x, y, w, h));
                x += w;
            }
        }

        private void PaintCell(Graphics g, int r, int c, Rectangle rc)
        {
            var row = _rows[r];
            var col = _cols[c];
            bool isFixed = r < _rowsFixed || c < _colsFixed;
            var baseStyle = isFixed ? Styles.Fixed : Styles.Normal;
            Color back = baseStyle.BackColor.IsEmpty ? (isFixed ? SystemColors.Control : BackColor) : baseStyle.BackColor;
            Color fore = baseStyle.ForeColor.IsEmpty ? ForeColor : baseStyle.ForeColor;
            if (!isFixed)
            {
                // Styles.Alternate is never applied here, so alternate rows paint like the others.
                // C1FlexGrid paints alternate rows with that style when it is set.
                Apply(col.StyleIfSet, ref back, ref fore);
                Apply(row.Style, ref back, ref fore);
                if (row._cellStyles != null && row._cellStyles.TryGetValue(col, out var cs)) Apply(cs, ref back, ref fore);
                if (row._isNewTemplate) Apply(Styles[CellStyleEnum.NewRow], ref back, ref fore);
                if (IsSelected(r, c)) { back = Styles.Highlight.BackColor; fore = Styles.Highlight.ForeColor; }
            }
            using (var b = new SolidBrush(back)) g.FillRectangle(b, rc);
            var text = CellText(r, c);
            var font = CellFont(r, c);
            var inner = Rectangle.Inflate(rc, -2, 0);

            if (!isFixed && c == Tree.Column && (row._isNode || Tree.Column >= 0))
            {
                int level = row._isNode ? row._level : (ParentNodeRow(r) >= 0 ? _rows[ParentNodeRow(r)]._level + 1 : 0);
                int indent = Math.Max(0, level) * Tree.Indent;
                inner.X += indent; inner.Width -= indent;
                if (row._isNode && row.Node.Children > 0)
                {
                    var box = new Rectangle(inner.X + 2, rc.Y + (rc.Height - 9) / 2, 9, 9);
                    g.FillRectangle(Brushes.White, box);
                    g.DrawRectangle(Pens.Gray, box);
                    g.DrawLine(Pens.Black, box.X + 2, box.Y + 4, box.X + 6, box.Y + 4);
                    if (row._collapsed) g.DrawLine(Pens.Black, box.X + 4, box.Y + 2, box.X + 4, box.Y + 6);
                }
                inner.X += 14; inner.Width -= 14;
            }

            if (CellHasCheck(r, c))
            {
                var state = GetCellCheck(r, c);
                bool onlyCheck = IsBoolCol(col) && (row._checks == null || !row._checks.ContainsKey(col));
                int bx = onlyCheck ? rc.X + (rc.Width - CheckSize) / 2 : inner.X + 1;
                var box = new Rectangle(bx, rc.Y + (rc.Height - CheckSize) / 2, CheckSize, CheckSize);
                ControlPaint.DrawCheckBox(g, box, ButtonState.Flat | (state == CheckEnum.Checked ? ButtonState.Checked : ButtonState.Normal));
                if (!onlyCheck) { inner.X += CheckSize + 4; inner.Width -= CheckSize + 4; }
            }

            if (text.Length == 0 && row._isNewTemplate && !string.IsNullOrEmpty(NewRowWatermark) && c == FirstDataCol())
            {
                text = NewRowWatermark;
                fore = SystemColors.GrayText;
            }

            if (text.Length > 0 && inner.Width > 0)
            {
                var v = GetData(r, c);
                var flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix;
                if (text.Contains("\n")) flags = TextFormatFlags.WordBreak | TextFormatFlags.NoPrefix;
                else flags |= TextFormatFlags.SingleLine;
                // Alignment here depends only on whether the value is a number, and the cell
                // style's TextAlign is not consulted. C1FlexGrid aligns cell text by the style's
                // TextAlign.
                if (!isFixed && IsNumber(v)) flags |= TextFormatFlags.Right;
                TextRenderer.DrawText(g, text, font, inner, fore, flags);
            }

            if (!isFixed && r == _row && c == _col && CanEdit(r, c) && !string.IsNullOrEmpty(col.ComboList) && _editor == null)
            {
                var br = new Rectangle(rc.Right - ButtonWidth - 1, rc.Y + 1, ButtonWidth, rc.Height - 3);
                ControlPaint.DrawButton(g, br, ButtonState.Normal);
                if (HasButton(r, c)) TextRenderer.DrawText(g, "...", Font, br, SystemColors.ControlText, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine);
                else ControlPaint.DrawComboButton(g, br, ButtonState.Flat);
            }

            if (r < _rowsFixed && c == _sortCol && ShowSortPosition != ShowSortPositionEnum.None && _sortOrder != SortFlags.None)
            {
                int ax = rc.Right - 12, ay = rc.Y + rc.Height / 2;
                var pts = _sortOrder == SortFlags.Ascending
                    ? new[] { new Point(ax, ay + 3), new Point(ax + 8, ay + 3), new Point(ax + 4, ay - 3) }
                    : new[] { new Point(ax, ay - 3), new Point(ax + 8, ay - 3), new Point(ax + 4, ay + 3) };
                g.FillPolygon(Brushes.DimGray, pts);
            }

            using (var p = new Pen(isFixed ? SystemColors.ControlDark : Color.FromArgb(220, 220, 220)))
            {
                g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1);
                g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1);
            }

            if (r == _row && c == _col && FocusRect != FocusRectEnum.None && !isFixed && Focused && _editor == null)
            {
                var fr = Rectangle.Inflate(rc, -1, -1);
                fr.Width -= 1; fr.Height -= 1;
                if (FocusRect == FocusRectEnum.Light) ControlPaint.DrawFocusRectangle(g, fr);
                else using (var p = new Pen(SystemColors.WindowText, 2)) g.DrawRectangle(p, fr);
            }
        }

        private static void Apply(CellStyle s, ref Color back, ref Color fore)
        {
            if (s == null) return;
            if (!s.BackColor.IsEmpty) back = s.BackColor;
            if (!s.ForeColor.IsEmpty) fore = s.ForeColor;
        }

        private int FirstDataCol()
        {
            for (int c = _colsFixed; c < _cols.Count; c++) if (_cols[c].Visible) return c;
            return -1;
        }

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }

        // ---------------------------------------------------------------- mouse

        protected override void OnMouseDown(MouseEventArgs e)
        {
            if (_editor != null) FinishEditing(false);
            if (CanFocus && !Focused) Focus();
            if (e.Button == MouseButtons.Left && ResizeEdgeAt(e.Location, out int edgeCol))
            {
                _resizeCol = edgeCol;
                _resizeStartX = e.X;
                _resizeStartW = _cols[edgeCol].Width;
                base.OnMouseDown(e);
                return;
            }
            HitTest(e.Location, out int row, out int col, out Rectangle rc);
            if (e.Button == MouseButtons.Left && row >= 0 && col >= 0)
            {
                if (row < _rowsFixed)
                {
                    if (AllowSorting != AllowSortingEnum.None && col >= 0 && row == _rowsFixed - 1) SortByClick(col);
                }
                else if (col < _colsFixed)
                {
                    Select(row, _col < _colsFixed ? FirstDataCol() : _col, true);
                }
                else
                {
                    var r = _rows[row];
                    if (col == Tree.Column && r._isNode && r.Node.Children > 0)
                    {
                        int bx = rc.X + 2 + Math.Max(0, r._level) * Tree.Indent;
                        if (e.X >= bx && e.X < bx + 13) { r.Node.Collapsed = !r.Node.Collapsed; base.OnMouseDown(e); return; }
                    }
                    bool wasCurrent = row == _row && col == _col;
                    if ((ModifierKeys & Keys.Shift) != 0 && _row >= 0 && SelectionMode != SelectionModeEnum.Row)
                    {
                        _rowSel = row; _colSel = col;
                        Invalidate();
                        SelChange?.Invoke(this, EventArgs.Empty);
                    }
                    else
                    {
                        if (SelectionMode == SelectionModeEnum.ListBox)
                        {
                            if ((ModifierKeys & Keys.Control) != 0) r.Selected = !r.Selected;
                            else foreach (var x in _rows) x.Selected = x == r;
                        }
                        Select(row, col, true);
                    }
                    if (CellHasCheck(row, col) && CheckHit(row, col, rc, e.X)) ToggleCheck(row, col);
                    else if (HasButton(row, col) && e.X >= rc.Right - ButtonWidth && CanEdit(row, col)) CellButtonClick?.Invoke(this, new RowColEventArgs(row, col));
                    else if (wasCurrent) BeginEditCell(row, col, null);
                }
            }
            base.OnMouseDown(e);
        }

        private bool CheckHit(int row, int col, Rectangle rc, int x)
        {
            var r = _rows[row];
            bool onlyCheck = IsBoolCol(_cols[col]) && (r._checks == null || !r._checks.ContainsKey(_cols[col]));
            if (onlyCheck) return true;
            int bx = rc.X + 2;
            if (col == Tree.Column) bx += Math.Max(0, r._isNode ? r._level : 0) * Tree.Indent + 14;
            return x >= bx && x < bx + CheckSize + 2;
        }

        private void ToggleCheck(int row, int col)
        {
            var r = _rows[row];
            var c = _cols[col];
            if (r._checks != null && r._checks.TryGetValue(c, out var ce) && ce != CheckEnum.None)
            {
                if (!AllowEditing || !c.AllowEditing) return;
                r._checks[c] = ce == CheckEnum.Checked ? CheckEnum.Unchecked : CheckEnum.Checked;
                Invalidate();
                CellChecked?.Invoke(this, new RowColEventArgs(row, col));
                return;
            }
            if (!CanEdit(row, col)) return;
            var be = new RowColEventArgs(row, col);
            BeforeEdit?.Invoke(this, be);
            if (be.Cancel) return;
            var v = GetData(row, col);
            CommitValue(row, col, !(v is bool b && b));
            CellChecked?.Invoke(this, new RowColEventArgs(_row, col));
        }

        private int _resizeCol = -1, _resizeStartX, _resizeStartW;
        private const int ButtonWidth = 18;

        // A header cell's right edge, where a drag resizes the column (unless AllowResizing is None).
        private bool ResizeEdgeAt(Point p, out int col)
        {
            col = -1;
            // Any AllowResizing value other than None lets a header edge resize the column in this
            // stub, and rows are never resized. C1FlexGrid follows the enum, so with AllowResizing
            // set to Rows it resizes rows and not columns.
            if (AllowResizing == AllowResizingEnum.None || _rowsFixed == 0 || p.Y >= FixedHeight) return false;
            HitTest(p, out int r, out int c, out Rectangle rc);
            if (c < 0) return false;
            if (p.X >= rc.Right - 4) { col = c; return true; }
            if (p.X <= rc.Left + 3)
            {
                for (int k = c - 1; k >= 0; k--) if (_cols[k].Visible) { col = k; return true; }
            }
            return false;
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            _resizeCol = -1;
            base.OnMouseUp(e);
        }

        // Cells of a column whose ComboList is "..." (or starts with "|...") carry a button on the
        // current cell; clicking it raises CellButtonClick.
        private bool HasButton(int row, int col)
        {
            var cl = _cols[col].ComboList ?? "";
            return row == _row && col == _col && (cl == "..." || cl.StartsWith("|..."));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (_resizeCol >= 0)
            {
                _cols[_resizeCol].Width = Math.Max(4, _resizeStartW + e.X - _resizeStartX);
                base.OnMouseMove(e);
                return;
            }
            Cursor = e.Button == MouseButtons.None && ResizeEdgeAt(e.Location, out _) ? Cursors.VSplit : Cursors.Default;
            HitTest(e.Location, out int row, out int col, out _);
            if (row != MouseRow || col != MouseCol)
            {
                MouseRow = row; MouseCol = col;
                if (row >= 0 && col >= 0) MouseEnterCell?.Invoke(this, new RowColEventArgs(row, col));
            }
            base.OnMouseMove(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            MouseRow = MouseCol = -1;
            base.OnMouseLeave(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (_editor != null) FinishEditing(false);
            EnsureShown();
            _topRow = Math.Max(0, Math.Min(MaxTopRow(), _topRow - Math.Sign(e.Delta) * 3));
            UpdateScrollBars();
            Invalidate();
            base.OnMouseWheel(e);
        }

        // ---------------------------------------------------------------- sorting

        private void SortByClick(int col)
        {
            var order = _sortCol == col && _sortOrder == SortFlags.Ascending ? SortFlags.Descending : SortFlags.Ascending;
            Sort(order, col);
            AfterSort?.Invoke(this, new SortColEventArgs(col, order));
        }

        private void Sort(SortFlags order, int col)
        {
            if (col < 0 || col >= _cols.Count) return;
            FinishEditing(false);
            var current = _row >= 0 && _row < _rows.Count ? _rows[_row] : null;
            var currentData = current?._drv?.Row;
            bool desc = (order & SortFlags.Descending) != 0;
            var c = _cols[col];
            if (_view != null && c._dataField != null)
            {
                _view.Sort = "[" + c._dataField.Replace("]", "\\]") + "]" + (desc ? " DESC" : " ASC");
                SyncRows();
            }
            else
            {
                int end = _rows.Count - (_rows.Count > 0 && _rows[_rows.Count - 1]._isNewTemplate ? 1 : 0);
                var part = _rows.GetRange(_rowsFixed, Math.Max(0, end - _rowsFixed));
                var keyed = part.Select((r, i) => new { r, i, v = GetData(r._index, col) }).ToList();
                keyed.Sort((a, b) => { int k = CompareValues(a.v, b.v); if (desc) k = -k; return k != 0 ? k : a.i.CompareTo(b.i); });
                for (int i = 0; i < keyed.Count; i++) _rows[_rowsFixed + i] = keyed[i].r;
                Reindex();
            }
            _sortCol = col;
            _sortOrder = desc ? SortFlags.Descending : SortFlags.Ascending;
            if (current != null)
            {
                int idx = currentData != null ? _rows.FindIndex(r => r._drv != null && r._drv.Row == currentData) : _rows.IndexOf(current);
                if (idx >= 0) { _row = _rowSel = idx; }
            }
            StructureChanged();
            if (_row >= 0) ShowCell(_row, _col);
        }

        private static int CompareValues(object a, object b)
        {
            bool an = a == null || a == DBNull.Value, bn = b == null || b == DBNull.Value;
            if (an || bn) return an == bn ? 0 : an ? -1 : 1;
            if (IsNumber(a) && IsNumber(b)) return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b));
            if (a is IComparable ca && a.GetType() == b.GetType()) return ca.CompareTo(b);
            return string.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCultureIgnoreCase);
        }

        // ---------------------------------------------------------------- keyboard

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right:
                case Keys.PageUp: case Keys.PageDown: case Keys.Home: case Keys.End: case Keys.Enter:
                    return true;
                case Keys.Tab:
                    return KeyActionTab != KeyActionEnum.None && (keyData & (Keys.Control | Keys.Alt)) == 0;
            }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled || _editor != null) return;
            bool shift = e.Shift;
            switch (e.KeyCode)
            {
                case Keys.Up: MoveRow(-1, shift); break;
                case Keys.Down: MoveRow(1, shift); break;
                case Keys.Left: MoveCol(-1); break;
                case Keys.Right: MoveCol(1); break;
                case Keys.PageUp: MoveRow(-Math.Max(1, _shown.Count - MaxTopRow()), shift); break;
                case Keys.PageDown: MoveRow(Math.Max(1, _shown.Count - MaxTopRow()), shift); break;
                case Keys.Home: EnsureShown(); if (_shown.Count > 0) Select(_shown[0], _col, true); break;
                case Keys.End: EnsureShown(); if (_shown.Count > 0) Select(_shown[_shown.Count - 1], _col, true); break;
                case Keys.Enter: DoKeyAction(KeyActionEnter); break;
                case Keys.Tab: DoKeyAction(KeyActionTab, shift); break;
                case Keys.F2: BeginEditCell(_row, _col, null); break;
                case Keys.Space:
                    if (_row >= 0 && _col >= 0 && CellHasCheck(_row, _col)) ToggleCheck(_row, _col);
                    else return;
                    break;
                case Keys.Delete:
                    if (AllowDelete && _row >= _rowsFixed) DeleteSelectedRows();
                    else return;
                    break;
                default:
                    return;
            }
            e.Handled = true;
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || _editor != null || e.KeyChar < ' ' || _row < 0 || _col < 0) return;
            if (CellHasCheck(_row, _col)) return;
            if (CanEdit(_row, _col))
            {
                BeginEditCell(_row, _col, e.KeyChar);
                e.Handled = true;
            }
            else if (AutoSearch != AutoSearchEnum.None)
            {
                // The typed search text starts over after a fixed one-second pause here, whereas
                // C1FlexGrid takes that pause from its AutoSearchDelay property.
                _search = (DateTime.Now - _searchTime).TotalSeconds < 1 ? _search + e.KeyChar : e.KeyChar.ToString();
                _searchTime = DateTime.Now;
                int start = AutoSearch == AutoSearchEnum.FromTop ? _rowsFixed : Math.Max(_rowsFixed, _row);
                int found = FindRow(_search, start, _col, false, false, true);
                if (found >= 0) Select(found, _col, true);
                e.Handled = true;
            }
        }

        private string _search = "";
        private DateTime _searchTime;

        private void MoveRow(int delta, bool extend)
        {
            EnsureShown();
            if (_shown.Count == 0) return;
            int k = _shown.IndexOf(_row);
            k = k < 0 ? 0 : Math.Max(0, Math.Min(_shown.Count - 1, k + delta));
            if (extend && SelectionMode != SelectionModeEnum.Row)
            {
                int k2 = _shown.IndexOf(_rowSel);
                k2 = k2 < 0 ? k : Math.Max(0, Math.Min(_shown.Count - 1, k2 + delta));
                _rowSel = _shown[k2];
                ShowCell(_rowSel, _col);
                Invalidate();
                SelChange?.Invoke(this, EventArgs.Empty);
                return;
            }
            Select(_shown[k], _col < 0 ? FirstDataCol() : _col, true);
        }

        private void MoveCol(int delta)
        {
            int c = _col;
            do { c += delta; } while (c >= _colsFixed && c < _cols.Count && !_cols[c].Visible);
            if (c >= _colsFixed && c < _cols.Count) Select(_row, c, true);
        }

        private void DoKeyAction(KeyActionEnum action, bool back = false)
        {
            switch (action)
            {
                case KeyActionEnum.MoveDown:
                    MoveRow(back ? -1 : 1, false);
                    break;
                case KeyActionEnum.MoveAcross:
                    int d = back ? -1 : 1, c = _col;
                    do { c += d; } while (c >= _colsFixed && c < _cols.Count && !_cols[c].Visible);
                    if (c >= _colsFixed && c < _cols.Count) Select(_row, c, true);
                    else
                    {
                        EnsureShown();
                        int k = _shown.IndexOf(_row) + d;
                        if (k >= 0 && k < _shown.Count)
                        {
                            Select(_shown[k], back ? LastVisibleCol() : FirstDataCol(), true);
                        }
                    }
                    break;
            }
        }

        private void DeleteSelectedRows()
        {
            var rows = new List<int>();
            if (SelectionMode == SelectionModeEnum.ListBox)
                rows.AddRange(Enumerable.Range(0, _rows.Count).Where(i => _rows[i].Selected || i == _row));
            else
                rows.AddRange(Enumerable.Range(Math.Min(_row, _rowSel), Math.Abs(_row - _rowSel) + 1));
            foreach (int r in rows.Where(i => i >= _rowsFixed && i < _rows.Count && !_rows[i]._isNewTemplate).OrderByDescending(i => i).ToList())
            {
                var be = new RowColEventArgs(r, _col);
                BeforeDeleteRow?.Invoke(this, be);
                if (be.Cancel) continue;
                if (r >= _rows.Count || _rows[r]._isNewTemplate) continue;
                RemoveRow(r);
                AfterDeleteRow?.Invoke(this, new RowColEventArgs(r, _col));
            }
            if (_row >= 0) Select(Math.Min(_row, _rows.Count - 1), _col, true);
        }

        // ---------------------------------------------------------------- editing

        private bool CanEdit(int row, int col)
        {
            if (row < _rowsFixed || col < _colsFixed || row >= _rows.Count || col >= _cols.Count) return false;
            if (!AllowEditing || !_cols[col].AllowEditing) return false;
            if (_rows[row]._isNewTemplate && !_allowAddNew) return false;
            return true;
        }

        public bool StartEditing() => BeginEditCell(_row, _col, null);

        private bool BeginEditCell(int row, int col, char? first)
        {
            if (_editor != null) FinishEditing(false);
            if (row < 0 || col < 0 || !CanEdit(row, col)) return false;
            if (row != _row || col != _col) Select(row, col, true);
            var combo = _cols[col].ComboList ?? "";
            if (combo == "...")
            {
                CellButtonClick?.Invoke(this, new RowColEventArgs(row, col));
                return false;
            }
            if (CellHasCheck(row, col)) { ToggleCheck(row, col); return false; }
            // Only BeforeEdit is raised before the editor opens. C1FlexGrid also raises StartEdit
            // and SetupEditor at this point, and this method raises neither.
            var be = new RowColEventArgs(row, col);
            BeforeEdit?.Invoke(this, be);
            if (be.Cancel) return false;
            ShowCell(row, col);
            var rc = CellRect(row, col);
            if (rc.IsEmpty) return false;
            string text = GetData(row, col) is DateTime dt && !string.IsNullOrEmpty(_cols[col].Format) ? dt.ToString(_cols[col].Format) : (row < _rowsFixed ? CellText(row, col) : Convert.ToString(GetData(row, col) ?? ""));
            Control ed;
            var items = combo.StartsWith("|...") ? new string[0] : combo.TrimStart('|').Split(new[] { '|' }, StringSplitOptions.None).Where(s => s.Length > 0).ToArray();
            if (items.Length > 0)
            {
                var cb = new EditorComboBox { DropDownStyle = combo.StartsWith("|") ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList, Font = CellFont(row, col), IntegralHeight = false };
                cb.Items.AddRange(items);
                int i = Array.FindIndex(items, s => string.Equals(s, text, StringComparison.OrdinalIgnoreCase));
                if (i >= 0) cb.SelectedIndex = i;
                else if (cb.DropDownStyle == ComboBoxStyle.DropDown) cb.Text = text;
                cb.SelectionChangeCommitted += (s, e) => { if (!cb.DroppedDown) BeginInvoke(new Action(() => { if (_editor == cb) FinishEditing(false); })); };
                cb.DropDownClosed += (s, e) => BeginInvoke(new Action(() => { if (_editor == cb && cb.SelectedIndex >= 0) FinishEditing(false); }));
                ed = cb;
            }
            else
            {
                ed = new EditorTextBox { BorderStyle = BorderStyle.None, Font = CellFont(row, col), Text = first.HasValue ? first.Value.ToString() : text, Multiline = false };
            }
            _editRow = row; _editCol = col;
            _editor = ed;
            ed.Bounds = new Rectangle(rc.X + 1, rc.Y + 1, Math.Max(10, rc.Width - 2), Math.Max(10, rc.Height - 2));
            ed.KeyDown += Editor_KeyDown;
            ed.Leave += (s, e) => { if (_editor == ed) FinishEditing(false); };
            Controls.Add(ed);
            ed.BringToFront();
            ed.Focus();
            if (ed is TextBox t2) { if (first.HasValue) t2.SelectionStart = t2.TextLength; else t2.SelectAll(); }
            if (ed is ComboBox c2 && !first.HasValue && c2.DropDownStyle == ComboBoxStyle.DropDownList) c2.DroppedDown = true;
            Invalidate();
            return true;
        }

        // The cell editors take Enter, Escape and Tab themselves, ahead of the form's buttons.
        private class EditorTextBox : TextBox
        {
            protected override bool IsInputKey(Keys k)
            {
                var code = k & Keys.KeyCode;
                return code == Keys.Enter || code == Keys.Escape || code == Keys.Tab || code == Keys.Up || code == Keys.Down || base.IsInputKey(k);
            }
        }

        private class EditorComboBox : ComboBox
        {
            protected override bool IsInputKey(Keys k)
            {
                var code = k & Keys.KeyCode;
                return code == Keys.Enter || code == Keys.Escape || code == Keys.Tab || base.IsInputKey(k);
            }
        }

        private void Editor_KeyDown(object sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Escape:
                    e.Handled = e.SuppressKeyPress = true;
                    FinishEditing(true);
                    break;
                case Keys.Enter:
                    e.Handled = e.SuppressKeyPress = true;
                    FinishEditing(false);
                    DoKeyAction(KeyActionEnter);
                    break;
                case Keys.Tab:
                    e.Handled = e.SuppressKeyPress = true;
                    FinishEditing(false);
                    DoKeyAction(KeyActionTab == KeyActionEnum.None ? KeyActionEnum.MoveAcross : KeyActionTab, e.Shift);
                    break;
                case Keys.Up:
                case Keys.Down:
                    if (sender is ComboBox cb && cb.DroppedDown) return;
                    e.Handled = e.SuppressKeyPress = true;
                    FinishEditing(false);
                    MoveRow(e.KeyCode == Keys.Up ? -1 : 1, false);
                    break;
            }
        }

        // Ends the cell edit under way, keeping the value typed.
        public void FinishEditing() => FinishEditing(false);

        private void FinishEditing(bool cancel)
        {
            var ed = _editor;
            if (ed == null) return;
            _editor = null;
            string text = ed is ComboBox cb && cb.DropDownStyle == ComboBoxStyle.DropDownList ? (cb.SelectedItem as string ?? Convert.ToString(GetData(_editRow, _editCol))) : ed.Text;
            bool hadFocus = ed.ContainsFocus;
            Controls.Remove(ed);
            ed.Dispose();
            if (hadFocus) Focus();
            Invalidate();
            // The edited text is committed without raising ValidateEdit. C1FlexGrid fires
            // ValidateEdit before it accepts an edit, so a handler can reject the value.
            if (!cancel && _editRow >= 0 && _editRow < _rows.Count && _editCol < _cols.Count) CommitValue(_editRow, _editCol, text);
        }

        // Writes an edited value; in the add-new row this first adds the row (BeforeAddRow may cancel).
        private void CommitValue(int row, int col, object value)
        {
            var r = _rows[row];
            if (r._isNewTemplate)
            {
                var ba = new RowColEventArgs(row, col);
                BeforeAddRow?.Invoke(this, ba);
                if (ba.Cancel) return;
                r.SetUnbound(_cols[col], value);
                Row added;
                try { added = AddRow(); }
                catch (Exception) { r._data = null; Invalidate(); return; }
                int ni = added.Index;
                Select(ni, col, true);
                AfterAddRow?.Invoke(this, new RowColEventArgs(ni, col));
                AfterEdit?.Invoke(this, new RowColEventArgs(ni, col));
                return;
            }
            var dataRow = r._drv?.Row;
            // An exception from SetData is swallowed here with only a repaint. C1FlexGrid reports
            // such data errors through its GridError event.
            try { SetData(row, col, value); }
            catch (Exception) { Invalidate(); return; }
            // In a sorted view the edited row may have moved: follow it.
            if (dataRow != null && (row >= _rows.Count || _rows[row]._drv?.Row != dataRow))
            {
                int moved = _rows.FindIndex(x => x._drv != null && x._drv.Row == dataRow);
                if (moved >= 0) { row = moved; Select(row, col, true); }
            }
            AfterEdit?.Invoke(this, new RowColEventArgs(row, col));
        }
    }
}
