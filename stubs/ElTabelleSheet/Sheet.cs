// 外部ライブラリ GrapeCity.Win.ElTabelleSheet (表計算グリッドコントロール) の代替: シートのデータと操作。
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using GrapeCity.Win.ElTabelleSheet.Editors;

namespace GrapeCity.Win.ElTabelleSheet
{
    /// <summary>セルを持ち、描画し、キーとマウスで選択・入力できるグリッド。位置は (列, 行) の順。</summary>
    public partial class Sheet : Control, ISupportInitialize
    {
        internal readonly List<Row> rows = new List<Row>();
        internal readonly List<Column> columns = new List<Column>();
        internal readonly List<Range> merges = new List<Range>();
        internal readonly List<Range> selection = new List<Range>();
        internal readonly GridEditor defaultEditor = new TextEditor();
        internal int defaultRowHeight = 20;
        int activeCol, activeRow, topRow, leftCol;
        bool redraw = true;
        Range cellRange = new Range(0, 0, 0, 0);
        readonly RowCollection rowCollection;
        readonly ColumnCollection columnCollection;

        public Sheet() : this(4, 10) { }
        public Sheet(int maxColumns, int maxRows)
        {
            rowCollection = new RowCollection(this);
            columnCollection = new ColumnCollection(this);
            ColumnHeaders = new HeaderCollection(this, false, 1, 20);
            RowHeaders = new HeaderCollection(this, true, 1, 40);
            ColumnFooters = new HeaderCollection(this, false, 0, 20);
            ShortCuts = new ShortCutCollection();
            ShortCuts.Add(Keys.F2, new[] { ElTabelleSheet.KeyAction.BeginEdit });
            ShortCuts.Add(Keys.Return, new[] { ElTabelleSheet.KeyAction.NextCell });
            ShortCuts.Add(Keys.Return | Keys.Shift, new[] { ElTabelleSheet.KeyAction.PrevCell });
            SelectableArea = SelectableArea.Cells;
            GridLine = new BorderLine(Color.LightGray, BorderLineStyle.Thin);
            ActiveBorder = new BorderLine(Color.Black, BorderLineStyle.Medium);
            GrayAreaColor = SystemColors.AppWorkspace;
            DisabledBackColor = SystemColors.Control;
            DisabledForeColor = SystemColors.GrayText;
            BackColor = SystemColors.Window;
            ProcessTabKey = true;
            HighlightEditText = true;
            InitView();
            MaxColumns = maxColumns;
            MaxRows = maxRows;
        }

        public event ValueChangedEventHandler ValueChanged;
        public event ValueChangingEventHandler ValueChanging;
        public event CellNotifyEventHandler CellNotify;
        public event EventHandler EnteredCell;
        public event EnteringCellEventHandler EnteringCell;
        public event LeaveCellEventHandler LeaveCell;
        public event EnterEditEventHandler EnterEdit;
        public event LeaveEditEventHandler LeaveEdit;
        public event SelectionSizeChangedEventHandler SelectionSizeChanged;
        public event ClickEventHandler CellDoubleClick;

        public RowCollection Rows { get { return rowCollection; } }
        public ColumnCollection Columns { get { return columnCollection; } }
        public HeaderCollection ColumnHeaders { get; private set; }
        public HeaderCollection RowHeaders { get; private set; }
        public HeaderCollection ColumnFooters { get; private set; }
        public ShortCutCollection ShortCuts { get; private set; }
        public bool ProcessTabKey { get; set; }
        public bool KeepHighlighted { get; set; }
        public bool AllowClipboard { get; set; }
        public DataTransferMode ClipMode { get; set; }
        public bool AutoCalculate { get; set; }
        public bool SyncFormula { get; set; }
        public bool HighlightEditText { get; set; }
        public MouseWheelAction MouseWheelAction { get; set; }
        public bool Protect { get; set; }
        public EditType EditType { get; set; }
        public SelectableArea SelectableArea { get; set; }
        public ViewMode ViewMode { get; set; }
        public AutoSizeMode AutoSizeMode { get; set; }
        public Color GrayAreaColor { get; set; }
        public Color DisabledBackColor { get; set; }
        public Color DisabledForeColor { get; set; }
        public BorderLine GridLine { get; set; }
        public BorderLine ActiveBorder { get; set; }
        public int FreezeColumns { get; set; }

        public bool Redraw { get { return redraw; } set { redraw = value; if (value) Changed(); } }
        internal void Changed()
        {
            if (!redraw) return;
            if (AutoSize) Size = GetPreferredSize(Size.Empty);
            UpdateScrollBars();
            Invalidate();
        }

        public int MaxRows
        {
            get { return rows.Count; }
            set
            {
                EndEdit(true);
                if (value < rows.Count) rows.RemoveRange(value, rows.Count - value);
                while (rows.Count < value) rows.Add(NewRow());
                AfterRowsChanged();
            }
        }

        public int MaxColumns
        {
            get { return columns.Count; }
            set
            {
                EndEdit(true);
                if (value < columns.Count) { columns.RemoveRange(value, columns.Count - value); foreach (Row r in rows) r.cells.RemoveRange(value, r.cells.Count - value); }
                while (columns.Count < value)
                {
                    columns.Add(new Column(this, columns.Count));
                    foreach (Row r in rows) r.cells.Add(new Cell(this, r, r.cells.Count));
                }
                merges.RemoveAll(m => m.RightColumn >= value);
                ColumnHeaders.merges.RemoveAll(m => m.RightColumn >= value);
                ClipPositions();
            }
        }

        Row NewRow()
        {
            Row r = new Row(this);
            for (int c = 0; c < columns.Count; c++) r.cells.Add(new Cell(this, r, c));
            return r;
        }

        void AfterRowsChanged()
        {
            for (int i = 0; i < rows.Count; i++) rows[i].Index = i;
            foreach (List<Range> list in new[] { merges, RowHeaders.merges })
            {
                list.RemoveAll(m => m.TopRow >= rows.Count);
                foreach (Range m in list) m.BottomRow = Math.Min(m.BottomRow, rows.Count - 1);
            }
            ClipPositions();
        }

        void ClipPositions()
        {
            activeCol = Math.Max(0, Math.Min(activeCol, columns.Count - 1));
            activeRow = Math.Max(0, Math.Min(activeRow, rows.Count - 1));
            topRow = Math.Max(0, Math.Min(topRow, rows.Count - 1));
            leftCol = Math.Max(0, Math.Min(leftCol, columns.Count - 1));
            selection.RemoveAll(s => s.BottomRow >= rows.Count || s.RightColumn >= columns.Count);
            Changed();
        }

        [IndexerName("Item")]
        public Cell this[int column, int row] { get { return rows[row].cells[column]; } }
        public Cell Cell(int column, int row) { return this[column, row]; }
        public Cell Cells(int column, int row) { return this[column, row]; }
        public Cell ActiveCell { get { return rows.Count == 0 || columns.Count == 0 ? null : this[activeCol, activeRow]; } }
        public Position ActivePosition { get { return new Position(activeCol, activeRow); } set { MoveTo(value.Column, value.Row, MoveStatus.None, false); } }
        public Position TopLeft { get { return new Position(leftCol, topRow); } set { leftCol = value.Column; topRow = value.Row; ClipPositions(); } }

        /// <summary>Cell* プロパティの対象範囲。</summary>
        public Range CellRange { get { return cellRange; } set { cellRange = value; } }
        public Position CellPosition { get { return cellRange.Position; } set { cellRange = new Range(value.Column, value.Row, value.Column, value.Row); } }
        public GridEditor CellEditor { get { return FirstCell.Editor; } set { SetCellInfo(cellRange, CellInfo.Editor, value); } }
        public bool CellEnabled { get { return FirstCell.Enabled; } set { SetCellInfo(cellRange, CellInfo.Enabled, value); } }
        public bool CellLock { get { return FirstCell.Lock; } set { SetCellInfo(cellRange, CellInfo.Locked, value); } }
        public Color CellBackColor { get { return FirstCell.BackColor; } set { SetCellInfo(cellRange, CellInfo.BackColor, value); } }
        public object CellValue { get { return FirstCell.Value; } set { foreach (Cell c in CellsOf(cellRange)) c.Value = value; } }
        Cell FirstCell { get { return this[cellRange.LeftColumn, cellRange.TopRow]; } }

        internal IEnumerable<Cell> CellsOf(Range r)
        {
            for (int row = Math.Max(0, r.TopRow); row <= Math.Min(r.BottomRow, rows.Count - 1); row++)
                for (int col = Math.Max(0, r.LeftColumn); col <= Math.Min(r.RightColumn, columns.Count - 1); col++)
                    yield return this[col, row];
        }

        public void SetCellInfo(Range range, CellInfo info, object value)
        {
            foreach (Cell c in CellsOf(range))
                switch (info)
                {
                    case CellInfo.Enabled: c.enabled = Convert.ToBoolean(value); break;
                    case CellInfo.Locked: c.locked = Convert.ToBoolean(value); break;
                    case CellInfo.BackColor: c.back = (Color)value; break;
                    case CellInfo.ForeColor: c.fore = (Color)value; break;
                    case CellInfo.DisabledBackColor: c.disabledBack = (Color)value; break;
                    case CellInfo.Editor: c.editor = (GridEditor)value; break;
                    case CellInfo.AlignHorizontal: c.alignH = (AlignHorizontal)value; break;
                    case CellInfo.DefaultStyle: c.ResetStyle(); break;
                }
            Changed();
        }

        public void SetBorder(Range range, BorderLine line, Borders borders)
        {
            BorderLine l = line.LineStyle == BorderLineStyle.None ? null : line;
            int b = (int)borders;
            foreach (Cell c in CellsOf(range))
            {
                int col = c.col, row = c.row.Index;
                if ((b & 1) != 0 && col == range.LeftColumn || (b & 32) != 0 && col > range.LeftColumn) c.borders[0] = l;
                if ((b & 2) != 0 && row == range.TopRow || (b & 16) != 0 && row > range.TopRow) c.borders[1] = l;
                if ((b & 4) != 0 && col == Math.Min(range.RightColumn, columns.Count - 1) || (b & 32) != 0 && col < range.RightColumn) c.borders[2] = l;
                if ((b & 8) != 0 && row == Math.Min(range.BottomRow, rows.Count - 1) || (b & 16) != 0 && row < range.BottomRow) c.borders[3] = l;
            }
            Changed();
        }

        internal void SetValue(Cell c, object value)
        {
            if (Equals(c.value, value)) return;
            Position p = c.Position;
            if (ValueChanging != null)
            {
                ValueChangingEventArgs e = new ValueChangingEventArgs(p, c.value, value);
                ValueChanging(this, e);
                if (e.Cancel) return;
                value = e.Value;
            }
            c.value = value;
            Changed();
            if (ValueChanged != null) ValueChanged(this, new ValueChangedEventArgs(p));
        }

        internal void Notify(Position p, CellNotifyEvents name) { if (CellNotify != null) CellNotify(this, new CellNotifyEventArgs(p, name)); }

        public void Merge(Range range)
        {
            UnMerge(range);
            merges.Add(new Range(range.LeftColumn, range.TopRow, Math.Min(range.RightColumn, columns.Count - 1), Math.Min(range.BottomRow, rows.Count - 1)));
            Changed();
        }
        public void UnMerge(Range range) { merges.RemoveAll(m => m.Intersects(range)); Changed(); }
        internal Range MergeOf(int col, int row)
        {
            foreach (Range m in merges) if (m.Contains(col, row)) return m;
            return new Range(col, row, col, row);
        }

        static Range Copy(Range r, RangeStyle s) { return new Range(r.LeftColumn, r.TopRow, r.RightColumn, r.BottomRow, s); }

        /// <summary>Cell: 選択範囲 (無ければアクティブセル)。Row: 行単位の選択範囲。Merge: 結合範囲。</summary>
        public Range[] GetBlocks(BlocksType type)
        {
            switch (type)
            {
                case BlocksType.Merge: return merges.Select(m => Copy(m, RangeStyle.Cells)).ToArray();
                case BlocksType.Row: return selection.Where(s => s.RangeStyle == RangeStyle.Row).Select(s => Copy(s, s.RangeStyle)).ToArray();
                default:
                    if (selection.Count > 0) return selection.Select(s => Copy(s, s.RangeStyle)).ToArray();
                    return ActiveCell == null ? new Range[0] : new[] { Copy(MergeOf(activeCol, activeRow), RangeStyle.Cell) };
            }
        }

        internal bool IsSelected(RangeStyle style, int index)
        {
            return selection.Any(s => s.RangeStyle == style && (style == RangeStyle.Row ? index >= s.TopRow && index <= s.BottomRow : index >= s.LeftColumn && index <= s.RightColumn));
        }

        Range Clip(Range r)
        {
            return new Range(Math.Max(0, r.LeftColumn), Math.Max(0, r.TopRow), Math.Min(r.RightColumn, columns.Count - 1), Math.Min(r.BottomRow, rows.Count - 1), r.RangeStyle);
        }

        public void UIReSelection(Range range)
        {
            selection.Clear();
            UIAddSelection(range);
        }
        public void UIAddSelection(Range range)
        {
            Range r = Clip(range);
            selection.Add(r);
            if (!r.Contains(activeCol, activeRow)) { activeCol = r.LeftColumn; activeRow = r.TopRow; }
            Changed();
            if (SelectionSizeChanged != null) SelectionSizeChanged(this, new SelectionSizeChangedEventArgs());
        }
        public void UIClearAllSelection() { selection.Clear(); Changed(); }

        /// <summary>値を消す。All なら書式・罫線・Tag も既定に戻す。</summary>
        public void Clear(Range range) { Clear(range, DataTransferMode.Values); }
        public void Clear(Range range, DataTransferMode mode)
        {
            EndEdit(false);
            foreach (Cell c in CellsOf(range))
            {
                c.Value = null;
                if (mode == DataTransferMode.All) { c.ResetStyle(); c.borders = new BorderLine[4]; c.Tag = null; }
            }
            Changed();
        }

        public void InsertRow(int row, int count) { InsertRow(row, count, false); }
        /// <summary>keepMaxRows なら行数を変えず、下端の行を押し出す。</summary>
        public void InsertRow(int row, int count, bool keepMaxRows)
        {
            EndEdit(true);
            for (int i = 0; i < count; i++) rows.Insert(row, NewRow());
            ShiftMerges(row, count);
            if (keepMaxRows) rows.RemoveRange(rows.Count - count, count);
            if (activeRow >= row) activeRow += count;
            AfterRowsChanged();
        }

        public void RemoveRow(int row) { RemoveRow(row, 1, false); }
        public void RemoveRow(int row, int count) { RemoveRow(row, count, false); }
        /// <summary>keepMaxRows なら行数を変えず、下端に空行を足す。</summary>
        public void RemoveRow(int row, int count, bool keepMaxRows)
        {
            EndEdit(true);
            count = Math.Min(count, rows.Count - row);
            rows.RemoveRange(row, count);
            ShiftMerges(row, -count);
            if (keepMaxRows) for (int i = 0; i < count; i++) rows.Add(NewRow());
            if (activeRow >= row + count) activeRow -= count;
            selection.Clear();
            AfterRowsChanged();
        }

        void ShiftMerges(int row, int delta)
        {
            foreach (List<Range> list in new[] { merges, RowHeaders.merges })
            {
                if (delta < 0) list.RemoveAll(m => m.TopRow >= row && m.BottomRow < row - delta);
                foreach (Range m in list)
                {
                    if (m.TopRow >= row) m.TopRow = Math.Max(row, m.TopRow + delta);
                    if (m.BottomRow >= row) m.BottomRow = Math.Max(m.TopRow, m.BottomRow + delta);
                }
            }
        }

        public void Sort(SortItem[] items)
        {
            EndEdit(true);
            List<Row> sorted = rows.ToList();
            sorted.Sort((a, b) =>
            {
                foreach (SortItem s in items)
                {
                    string x = a.cells[s.Column].Text, y = b.cells[s.Column].Text;
                    decimal dx, dy;
                    int r = decimal.TryParse(x, out dx) && decimal.TryParse(y, out dy) ? dx.CompareTo(dy)
                        : string.Compare(x, y, s.IgnoreCase, System.Globalization.CultureInfo.CurrentCulture);
                    if (r != 0) return s.Order == SortOrder.Descending ? -r : r;
                }
                return a.Index.CompareTo(b.Index);
            });
            rows.Clear(); rows.AddRange(sorted);
            AfterRowsChanged();
        }

        public object CalculateExpression(string expression) { return Expression.Evaluate(expression); }

        public SheetData Data { get { return SheetData.From(this); } set { value.ApplyTo(this); } }
        public void Save(Stream stream) { SheetData.From(this).Write(stream); }
        /// <summary>Save で書いたシートを読む。</summary>
        public void Load(Stream stream) { SheetData.Read(stream).ApplyTo(this); }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>シートを子コントロールとして持つ。Save/Load は全シートを順に書き・読む。</summary>
    public class WorkBook : Control
    {
        public Font TabFont { get; set; }
        Sheet[] Sheets { get { return Controls.OfType<Sheet>().ToArray(); } }
        public void Save(Stream stream)
        {
            BinaryWriter w = new BinaryWriter(stream);
            w.Write(Sheets.Length);
            foreach (Sheet s in Sheets) w.Write(SheetData.From(s).ToString());
            w.Flush();
        }
        public void Load(Stream stream)
        {
            BinaryReader r = new BinaryReader(stream);
            int n = r.ReadInt32();
            Sheet[] sheets = Sheets;
            for (int i = 0; i < n; i++)
            {
                Sheet s = i < sheets.Length ? sheets[i] : new Sheet();
                SheetData.Parse(r.ReadString()).ApplyTo(s);
                if (i >= sheets.Length) Controls.Add(s);
            }
        }
    }
}
