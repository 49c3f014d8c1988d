// 外部ライブラリ C1.Win.C1FlexGrid の代替: セル範囲・行/列・スタイル・イベント引数・列挙型。
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    // 範囲への Data / UserData / Style の設定はグリッドの全セルに書き込む。取得は左上セルから
    public struct CellRange
    {
        /// <summary>
        /// Rows and columns hold a size and a visible flag, and a hidden one reports zero size.
        /// Every change to size, visibility, Count or Fixed calls the grid's Changed or Counted so
        /// that it lays the grid out again. Ranges read and write through the grid's cell
        /// dictionary. Merged ranges are stored for each cell they cover, so a later Add over the
        /// same cells replaces the earlier range there.
        /// </summary>
        readonly C1FlexGrid g;
        internal CellRange(C1FlexGrid grid, int r1, int c1, int r2, int c2) { g = grid; TopRow = r1; LeftCol = c1; BottomRow = r2; RightCol = c2; }
        public int TopRow { get; }
        public int LeftCol { get; }
        public int BottomRow { get; }
        public int RightCol { get; }
        public bool IsValid => g != null && g.IsCellValid(TopRow, LeftCol) && g.IsCellValid(BottomRow, RightCol);
        public bool Contains(int row, int col) => ContainsRow(row) && ContainsCol(col);
        public bool ContainsRow(int row) => row >= TopRow && row <= BottomRow;
        public bool ContainsCol(int col) => col >= LeftCol && col <= RightCol;
        public object Data { get => g.At(TopRow, LeftCol, false)?.D; set => Each(x => x.D = value); }
        public object UserData { get => g.At(TopRow, LeftCol, false)?.U; set => Each(x => x.U = value); }
        public CellStyle Style { get => g.At(TopRow, LeftCol, false)?.S; set => Each(x => x.S = value); }

        void Each(Action<C1FlexGrid.Cell> a)
        {
            for (int r = TopRow; r <= BottomRow; r++)
                for (int c = LeftCol; c <= RightCol; c++) a(g.At(r, c, true));
            g.Invalidate();
        }
    }

    public class RowCol
    {
        internal C1FlexGrid G;
        internal int S;
        bool _v = true;
        internal int D => _v ? S : 0;
        public bool Visible { get => _v; set { _v = value; G.Changed(); } }
    }

    public class Row : RowCol
    {
        public int Height { get => S; set { S = value; G.Changed(); } }
        public int HeightDisplay => D;
    }

    public class Column : RowCol
    {
        public int Width { get => S; set { S = value; G.Changed(); } }
        public int WidthDisplay => D;
    }

    public class RowColCollection<T> where T : RowCol, new()
    {
        readonly List<T> _l = new List<T>();
        readonly C1FlexGrid _g;
        readonly int _d;
        int _f = 1;
        internal RowColCollection(C1FlexGrid g, int size) { _g = g; _d = size; }
        public T this[int index] => _l[index];
        public int Count
        {
            get => _l.Count;
            set
            {
                if (_l.Count > value) _l.RemoveRange(value, _l.Count - value);
                while (_l.Count < value) _l.Add(new T { G = _g, S = _d });
                _g.Counted();
            }
        }
        public int Fixed { get => _f; set { _f = value; _g.Changed(); } }
    }

    public class MergedRangeCollection
    {
        readonly Dictionary<(int, int), CellRange> _m = new Dictionary<(int, int), CellRange>();
        readonly C1FlexGrid _g;
        internal MergedRangeCollection(C1FlexGrid g) { _g = g; }
        public void Add(CellRange range)
        {
            for (int r = range.TopRow; r <= range.BottomRow; r++)
                for (int c = range.LeftCol; c <= range.RightCol; c++) _m[(r, c)] = range;
            _g.Invalidate();
        }
        public void Clear() { _m.Clear(); _g.Invalidate(); }
        internal CellRange? Find(int r, int c) => _m.TryGetValue((r, c), out var x) && x.IsValid ? x : (CellRange?)null;
    }

    public class CellBorder
    {
        public BorderStyleEnum Style { get; set; }
    }

    public class CellStyle
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public TextAlignEnum TextAlign { get; set; }
        public CellBorder Border { get; private set; } = new CellBorder();
        internal CellStyle Copy()
        {
            var s = (CellStyle)MemberwiseClone();
            s.Border = new CellBorder { Style = Border.Style };
            return s;
        }
    }

    // 名前付きスタイル。Clear は追加分を捨て、組み込みのスタイルを初期値に戻す
    public class CellStyleCollection
    {
        readonly Dictionary<string, CellStyle> _d = new Dictionary<string, CellStyle>();
        readonly C1FlexGrid _g;
        internal CellStyleCollection(C1FlexGrid g) { _g = g; Clear(); }
        public CellStyle this[string name] => _d[name];
        public CellStyle this[CellStyleEnum style] => _d[style.ToString()];
        public bool Contains(string name) => _d.ContainsKey(name);
        public CellStyle Add(string name, CellStyle basedOn) => _d[name] = basedOn.Copy();
        public void Clear()
        {
            _d.Clear();
            _d[nameof(CellStyleEnum.Normal)] = new CellStyle { BackColor = SystemColors.Window, ForeColor = SystemColors.WindowText, Font = _g.Font, TextAlign = TextAlignEnum.LeftCenter };
            _d[nameof(CellStyleEnum.Highlight)] = new CellStyle { BackColor = SystemColors.Highlight, ForeColor = SystemColors.HighlightText, Font = _g.Font };
            _d[nameof(CellStyleEnum.EmptyArea)] = new CellStyle { BackColor = SystemColors.AppWorkspace, ForeColor = SystemColors.WindowText, Font = _g.Font };
        }
    }

    public struct HitTestInfo
    {
        internal HitTestInfo(int row, int col) { Row = row; Column = col; Type = row < 0 || col < 0 ? HitTestTypeEnum.None : HitTestTypeEnum.Cell; }
        public HitTestTypeEnum Type { get; }
        public int Row { get; }
        public int Column { get; }
    }

    public class RangeEventArgs : EventArgs
    {
        /// <summary>
        /// Only the new range is carried here, while C1FlexGrid's RangeEventArgs also gives
        /// OldRange.
        /// </summary>
        internal RangeEventArgs(CellRange range) { NewRange = range; }
        public CellRange NewRange { get; }
        public bool Cancel { get; set; }
    }

    public class OwnerDrawCellEventArgs : EventArgs
    {
        internal OwnerDrawCellEventArgs(Graphics g, Rectangle bounds, int row, int col) { Graphics = g; Bounds = bounds; Row = row; Col = col; }
        public Graphics Graphics { get; }
        public Rectangle Bounds { get; }
        public int Row { get; }
        public int Col { get; }
        public bool Handled { get; set; }
    }

    public class BeforeMouseDownEventArgs : EventArgs
    {
        internal BeforeMouseDownEventArgs(MouseButtons button, int x, int y) { Button = button; X = x; Y = y; }
        public MouseButtons Button { get; }
        public int X { get; }
        public int Y { get; }
    }

    // 並びは保存ファイルの数値 (DiagramDrawingItem.TextAlign) と合わせる: 横 = 値 / 3, 縦 = 値 Mod 3
    public enum TextAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom }
    public enum HighLightEnum { Never, Always, WithFocus }
    public enum HitTestTypeEnum { None, Cell }
    public enum CellStyleEnum { Normal, Highlight, EmptyArea }
    [Flags] public enum DrawCellFlags { Background = 1, Border = 2, Content = 4, All = 7 }
    public enum BorderStyleEnum { None }
    public enum KeyActionEnum { None }
    public enum FocusRectEnum { None }
    public enum AllowMergingEnum { Custom }
    public enum DrawModeEnum { OwnerDraw }
    public enum SelectionModeEnum { CellRange }
}

namespace C1.Win.C1FlexGrid.Util.BaseControls
{
    public enum BorderStyleEnum { None }
}
