// 外部ライブラリ C1.Win.C1FlexGrid (グリッドコントロール) の代替。
// 本プログラムが呼ぶメンバーだけを持ち、セルの保持・描画 (OwnerDraw)・スクロール・マウス/キーでの選択を自前で行う。
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    /// <summary>
    /// Keeps each cell's data, user data and style in a dictionary keyed by row and column, and
    /// lays rows and columns out as running pixel offsets. It paints each visible cell or merged
    /// range through OwnerDrawCell, or else with a plain fill and text, and it scrolls by pixel.
    /// Unlike C1FlexGrid, OwnerDrawCell fires whatever DrawMode holds and no grid lines or focus
    /// rectangle are drawn. AllowEditing, KeyActionEnter, KeyActionTab, FocusRect, BorderStyle,
    /// SelectionMode and AllowMerging are never read, so no cell editor opens and merged ranges
    /// apply in any mode.
    /// </summary>
    public class C1FlexGrid : Control
    {
        internal class Cell { public object D, U; public CellStyle S; }
        readonly Dictionary<(int, int), Cell> _cells = new Dictionary<(int, int), Cell>();
        readonly HScrollBar _hb = new HScrollBar { Visible = false };
        readonly VScrollBar _vb = new VScrollBar { Visible = false };
        // 現在セル・選択端・スクロール量 (ピクセル, 0 以上)
        int _r = -1, _c = -1, _rs = -1, _cs = -1, _sx, _sy;
        // 行・列の累積位置, 固定部の幅/高さ, 表示域, 最大スクロール量
        int[] _x = { 0 }, _y = { 0 };
        int _fw, _fh, _vw, _vh, _mx, _my;
        bool _hv, _vv, _dirty = true, _redraw = true, _drag, _sync;
        ScrollBars _bars = ScrollBars.Both;
        HighLightEnum _hl;

        public C1FlexGrid()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            // Rows and Cols start empty in this stub, unlike C1FlexGrid, which starts with 50 rows
            // and 10 columns. A cell can hold data only after Count has been set to cover it.
            Rows = new RowColCollection<Row>(this, Font.Height + 4);
            Cols = new RowColCollection<Column>(this, 64);
            Styles = new CellStyleCollection(this);
            MergedRanges = new MergedRangeCollection(this);
            _hb.ValueChanged += (s, e) => { if (!_sync) ScrollTo(_hb.Value, _sy); };
            _vb.ValueChanged += (s, e) => { if (!_sync) ScrollTo(_sx, _vb.Value); };
            Controls.Add(_hb);
            Controls.Add(_vb);
        }

        public event EventHandler<RangeEventArgs> BeforeRowColChange, AfterRowColChange, BeforeSelChange, AfterSelChange, BeforeScroll;
        public event EventHandler<OwnerDrawCellEventArgs> OwnerDrawCell;
        public event EventHandler<BeforeMouseDownEventArgs> BeforeMouseDown;

        public RowColCollection<Row> Rows { get; }
        public RowColCollection<Column> Cols { get; }
        public CellStyleCollection Styles { get; }
        public MergedRangeCollection MergedRanges { get; }
        public Util.BaseControls.BorderStyleEnum BorderStyle { get; set; }
        public bool AllowEditing { get; set; }
        public KeyActionEnum KeyActionEnter { get; set; }
        public KeyActionEnum KeyActionTab { get; set; }
        public FocusRectEnum FocusRect { get; set; }
        public AllowMergingEnum AllowMerging { get; set; }
        public DrawModeEnum DrawMode { get; set; }
        public SelectionModeEnum SelectionMode { get; set; }
        public HighLightEnum HighLight { get => _hl; set { _hl = value; Invalidate(); } }
        public ScrollBars ScrollBars { get => _bars; set { _bars = value; Changed(); } }
        public bool Redraw { get => _redraw; set { _redraw = value; if (value) Changed(); } }
        public int Row { get => _r; set => Select(value, _c); }
        public int Col { get => _c; set => Select(_r, value); }
        public int RowSel => _rs;
        public int ColSel => _cs;
        // 左上からのずれ (スクロールすると負)
        public Point ScrollPosition { get => new Point(-_sx, -_sy); set => ScrollTo(-value.X, -value.Y); }
        public int TopRow => View.TopRow;
        public int BottomRow => View.BottomRow;
        public int LeftCol => View.LeftCol;
        public int RightCol => View.RightCol;

        public bool IsCellValid(int row, int col) => row >= 0 && col >= 0 && row < Rows.Count && col < Cols.Count;
        public object GetUserData(int row, int col) => At(row, col, false)?.U;
        public void SetUserData(int row, int col, object data) => At(row, col, true).U = data;
        public string GetDataDisplay(int row, int col) => Convert.ToString(At(row, col, false)?.D);
        public CellStyle GetCellStyle(int row, int col) => At(row, col, false)?.S;
        public CellRange GetCellRange(int row, int col) => GetCellRange(row, col, row, col);
        public CellRange GetCellRange(int r1, int c1, int r2, int c2) => new CellRange(this, Math.Min(r1, r2), Math.Min(c1, c2), Math.Max(r1, r2), Math.Max(c1, c2));
        public CellRange GetMergedRange(int row, int col) => MergedRanges.Find(row, col) ?? GetCellRange(row, col);

        public void Select(int row, int col) => Go(row, col, row, col);
        public void Select(CellRange range) => Go(range.TopRow, range.LeftCol, range.BottomRow, range.RightCol);

        // 画面上のセル矩形 (固定部・表示域で切り取る。見えなければ Empty)
        public Rectangle GetCellRect(int row, int col)
        {
            if (!IsCellValid(row, col)) return Rectangle.Empty;
            Lay();
            var r = Rectangle.Intersect(Raw(row, col), Clip(row, col));
            return r.Width > 0 && r.Height > 0 ? r : Rectangle.Empty;
        }

        public HitTestInfo HitTest(Point p) => HitTest(p.X, p.Y);
        public HitTestInfo HitTest(int x, int y)
        {
            Lay();
            if (x < 0 || y < 0 || x >= _vw || y >= _vh) return new HitTestInfo(-1, -1);
            return new HitTestInfo(Find(_y, y < _fh ? y : y + _sy), Find(_x, x < _fw ? x : x + _sx));
        }

        public void ShowCell(int row, int col)
        {
            if (!IsCellValid(row, col)) return;
            Lay();
            ScrollTo(Into(_sx, col >= Cols.Fixed, _x[col] - _fw, _x[col + 1] - _fw, _vw - _fw),
                     Into(_sy, row >= Rows.Fixed, _y[row] - _fh, _y[row + 1] - _fh, _vh - _fh));
        }

        static int Into(int s, bool scroll, int a, int b, int view)
        {
            if (!scroll) return s;
            if (b - s > view) s = b - view;
            return a < s ? a : s;
        }

        internal Cell At(int r, int c, bool make)
        {
            if (!_cells.TryGetValue((r, c), out var x) && make && IsCellValid(r, c)) _cells[(r, c)] = x = new Cell();
            return x;
        }

        // 行数・列数の変更: 範囲外のセルと現在セルを捨てる
        internal void Counted()
        {
            foreach (var k in _cells.Keys.Where(k => !IsCellValid(k.Item1, k.Item2)).ToList()) _cells.Remove(k);
            if (!IsCellValid(_r, _c) || !IsCellValid(_rs, _cs)) _r = _c = _rs = _cs = -1;
            Changed();
        }

        internal void Changed()
        {
            _dirty = true;
            if (!_redraw) return;
            Lay();
            SyncBars();
            Invalidate();
        }

        void Lay()
        {
            if (_dirty) { _x = Cum(Cols); _y = Cum(Rows); _dirty = false; }
            int w = ClientSize.Width, h = ClientSize.Height, cw = _x[_x.Length - 1], ch = _y[_y.Length - 1];
            int bw = SystemInformation.VerticalScrollBarWidth, bh = SystemInformation.HorizontalScrollBarHeight;
            bool av = (_bars & ScrollBars.Vertical) != 0, ah = (_bars & ScrollBars.Horizontal) != 0;
            _vv = av && ch > h;
            _hv = ah && cw > w - (_vv ? bw : 0);
            if (_hv && !_vv) _vv = av && ch > h - bh;
            _vw = w - (_vv ? bw : 0);
            _vh = h - (_hv ? bh : 0);
            _fw = _x[Math.Min(Cols.Fixed, Cols.Count)];
            _fh = _y[Math.Min(Rows.Fixed, Rows.Count)];
            _mx = Math.Max(0, cw - _vw);
            _my = Math.Max(0, ch - _vh);
            _sx = Math.Min(_sx, _mx);
            _sy = Math.Min(_sy, _my);
        }

        static int[] Cum<T>(RowColCollection<T> l) where T : RowCol, new()
        {
            var a = new int[l.Count + 1];
            for (int i = 0; i < l.Count; i++) a[i + 1] = a[i] + l[i].D;
            return a;
        }

        static int Find(int[] a, int p)
        {
            for (int i = 0; i < a.Length - 1; i++) if (p >= a[i] && p < a[i + 1]) return i;
            return -1;
        }

        Rectangle Raw(int r, int c) => new Rectangle(_x[c] - (c >= Cols.Fixed ? _sx : 0), _y[r] - (r >= Rows.Fixed ? _sy : 0), _x[c + 1] - _x[c], _y[r + 1] - _y[r]);

        Rectangle Clip(int r, int c) => Rectangle.FromLTRB(c < Cols.Fixed ? 0 : _fw, r < Rows.Fixed ? 0 : _fh,
            c < Cols.Fixed ? Math.Min(_fw, _vw) : _vw, r < Rows.Fixed ? Math.Min(_fh, _vh) : _vh);

        CellRange View
        {
            get
            {
                Lay();
                return new CellRange(this, First(_y, Rows.Fixed, _sy, _fh), First(_x, Cols.Fixed, _sx, _fw), Last(_y, Rows.Fixed, _sy, _vh), Last(_x, Cols.Fixed, _sx, _vw));
            }
        }

        static int First(int[] a, int f, int s, int edge)
        {
            for (int i = f; i < a.Length - 1; i++) if (a[i + 1] - s > edge) return i;
            return -1;
        }

        static int Last(int[] a, int f, int s, int edge)
        {
            for (int i = a.Length - 2; i >= f; i--) if (a[i] - s < edge) return i;
            return -1;
        }

        void ScrollTo(int x, int y)
        {
            Lay();
            x = Math.Max(0, Math.Min(x, _mx));
            y = Math.Max(0, Math.Min(y, _my));
            if ((x != _sx || y != _sy) && !Raise(BeforeScroll, new CellRange(this, First(_y, Rows.Fixed, y, _fh), First(_x, Cols.Fixed, x, _fw), Last(_y, Rows.Fixed, y, _vh), Last(_x, Cols.Fixed, x, _vw))))
            {
                _sx = x;
                _sy = y;
                Invalidate();
            }
            if (_redraw) SyncBars();
        }

        void SyncBars()
        {
            _sync = true;
            Bar(_vb, _vv, new Rectangle(_vw, 0, ClientSize.Width - _vw, _vh), _y[_y.Length - 1] - _fh, _vh - _fh, _sy);
            Bar(_hb, _hv, new Rectangle(0, _vh, _vw, ClientSize.Height - _vh), _x[_x.Length - 1] - _fw, _vw - _fw, _sx);
            _sync = false;
        }

        static void Bar(ScrollBar b, bool on, Rectangle r, int all, int view, int v)
        {
            b.Visible = on;
            if (!on) return;
            b.Bounds = r;
            b.Value = 0;
            b.Maximum = Math.Max(0, all - 1);
            b.LargeChange = Math.Max(1, view);
            b.SmallChange = 16;
            b.Value = Math.Min(v, b.Maximum);
        }

        bool Raise(EventHandler<RangeEventArgs> h, CellRange range)
        {
            var e = new RangeEventArgs(range);
            h?.Invoke(this, e);
            return e.Cancel;
        }

        // 現在セル (r, c) と選択の他端 (rs, cs) を変える。Before* で取り消せる
        void Go(int r, int c, int rs, int cs)
        {
            bool cc = r != _r || c != _c;
            if (!cc && rs == _rs && cs == _cs || !IsCellValid(r, c) || !IsCellValid(rs, cs)) return;
            if (cc && Raise(BeforeRowColChange, GetCellRange(r, c))) return;
            if (Raise(BeforeSelChange, GetCellRange(r, c, rs, cs))) return;
            _r = r; _c = c; _rs = rs; _cs = cs;
            ShowCell(rs, cs);
            Invalidate();
            if (cc) Raise(AfterRowColChange, GetCellRange(r, c));
            Raise(AfterSelChange, GetCellRange(r, c, rs, cs));
        }

        protected override void OnPaint(PaintEventArgs pe)
        {
            Lay();
            var g = pe.Graphics;
            using (var b = new SolidBrush(Styles[CellStyleEnum.EmptyArea].BackColor)) g.FillRectangle(b, ClientRectangle);
            int fr = Math.Min(Rows.Fixed, Rows.Count), fc = Math.Min(Cols.Fixed, Cols.Count);
            // スクロール部, 固定列, 固定行, 左上の順 (後のものが上に重なる)
            PaintPart(g, fr, Rows.Count, fc, Cols.Count);
            PaintPart(g, fr, Rows.Count, 0, fc);
            PaintPart(g, 0, fr, fc, Cols.Count);
            PaintPart(g, 0, fr, 0, fc);
            g.ResetClip();
            base.OnPaint(pe);
        }

        void PaintPart(Graphics g, int r0, int r1, int c0, int c1)
        {
            if (r0 >= r1 || c0 >= c1) return;
            var clip = Clip(r0, c0);
            if (clip.Width <= 0 || clip.Height <= 0) return;
            var done = new HashSet<(int, int)>();
            for (int r = r0; r < r1; r++)
                for (int c = c0; c < c1; c++)
                {
                    if (!Raw(r, c).IntersectsWith(clip)) continue;
                    var m = GetMergedRange(r, c);
                    if (!done.Add((m.TopRow, m.LeftCol))) continue;
                    var rc = Raw(m.TopRow, m.LeftCol);
                    rc.Size = new Size(_x[m.RightCol + 1] - _x[m.LeftCol], _y[m.BottomRow + 1] - _y[m.TopRow]);
                    g.SetClip(clip);
                    var e = new OwnerDrawCellEventArgs(g, rc, m.TopRow, m.LeftCol);
                    OwnerDrawCell?.Invoke(this, e);
                    if (!e.Handled) DefaultDraw(e);
                }
        }

        void DefaultDraw(OwnerDrawCellEventArgs e)
        {
            var s = GetCellStyle(e.Row, e.Col) ?? Styles[CellStyleEnum.Normal];
            var h = Styles[CellStyleEnum.Highlight];
            bool sel = (_hl == HighLightEnum.Always || _hl == HighLightEnum.WithFocus && Focused) && _r >= 0 && GetCellRange(_r, _c, _rs, _cs).Contains(e.Row, e.Col);
            using (var b = new SolidBrush(s.BackColor)) e.Graphics.FillRectangle(b, e.Bounds);
            if (sel) using (var b = new SolidBrush(h.BackColor)) e.Graphics.FillRectangle(b, e.Bounds);
            var t = GetDataDisplay(e.Row, e.Col);
            if (t.Length == 0) return;
            int a = (int)s.TextAlign;
            using (var b = new SolidBrush(sel ? h.ForeColor : s.ForeColor))
            using (var f = new StringFormat { Alignment = (StringAlignment)(a / 3), LineAlignment = (StringAlignment)(a % 3) })
                e.Graphics.DrawString(t, s.Font ?? Font, b, e.Bounds, f);
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            Changed();
        }

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            BeforeMouseDown?.Invoke(this, new BeforeMouseDownEventArgs(e.Button, e.X, e.Y));
            if (CanFocus) Focus();
            base.OnMouseDown(e);
            if (e.Button != MouseButtons.Left) return;
            var h = HitTest(e.X, e.Y);
            if (h.Type != HitTestTypeEnum.Cell || h.Row < Rows.Fixed || h.Column < Cols.Fixed) return;
            _drag = true;
            if ((ModifierKeys & Keys.Shift) != 0 && _r >= 0) Go(_r, _c, h.Row, h.Column);
            else Select(h.Row, h.Column);
        }

        // ドラッグで選択を広げる (表示域の外では端のセルを選び、スクロールさせる)
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (!_drag || e.Button != MouseButtons.Left || _r < 0) return;
            Lay();
            var h = HitTest(Math.Max(_fw, Math.Min(e.X, _vw - 1)), Math.Max(_fh, Math.Min(e.Y, _vh - 1)));
            if (h.Type == HitTestTypeEnum.Cell) Go(_r, _c, h.Row, h.Column);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            _drag = false;
            base.OnMouseUp(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            ScrollTo(_sx, _sy - e.Delta / 2);
        }

        protected override bool IsInputKey(Keys k)
        {
            var c = k & Keys.KeyCode;
            return c == Keys.Up || c == Keys.Down || c == Keys.Left || c == Keys.Right || base.IsInputKey(k);
        }

        // 矢印キー: 結合範囲の外隣へ移る。Shift で選択を広げる
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            var k = e.KeyCode;
            bool v = k == Keys.Up || k == Keys.Down;
            if (e.Handled || !v && k != Keys.Left && k != Keys.Right) return;
            e.Handled = true;
            if (_r < 0) { Select(Rows.Fixed, Cols.Fixed); return; }
            int d = k == Keys.Up || k == Keys.Left ? -1 : 1, r = e.Shift ? _rs : _r, c = e.Shift ? _cs : _c;
            var m = GetMergedRange(r, c);
            if (v) r = Step(Rows, d < 0 ? m.TopRow : m.BottomRow, d, r);
            else c = Step(Cols, d < 0 ? m.LeftCol : m.RightCol, d, c);
            if (e.Shift) Go(_r, _c, r, c);
            else Select(r, c);
        }

        static int Step<T>(RowColCollection<T> l, int i, int d, int cur) where T : RowCol, new()
        {
            for (i += d; i >= l.Fixed && i < l.Count; i += d) if (l[i].D > 0) return i;
            return cur;
        }
    }
}
