// 外部ライブラリ GrapeCity.Win.ElTabelleSheet (表計算グリッドコントロール) の代替: セル・行・列・ヘッダー。
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using GrapeCity.Win.ElTabelleSheet.Editors;

namespace GrapeCity.Win.ElTabelleSheet
{
    /// <summary>セル・行・列が持つ書式。未設定(null)はセル→行→列→シートの順に引き継ぐ。</summary>
    public abstract class StyleOwner
    {
        /// <summary>
        /// Each cell, row and column stores only the settings made on it. Cell getters resolve any
        /// unset setting from the row, then the column, then the sheet or a fixed default, while
        /// Row and Column fall back straight to the sheet or a fixed default. Style setters other
        /// than CanActivate and ImeMode call the sheet's Changed. Header cells are kept in arrays
        /// keyed by the Row or Column object itself, created on the first indexed access and grown
        /// to the current line count on a later access. They therefore follow that object rather
        /// than its index.
        /// </summary>
        internal Sheet sheet;
        internal Color? back, fore, disabledBack;
        internal bool? enabled, locked;
        internal GridEditor editor;
        internal AlignHorizontal? alignH;
        internal AlignVertical? alignV;
        internal void Changed() { sheet.Changed(); }
        internal void ResetStyle() { back = fore = disabledBack = null; enabled = locked = null; editor = null; alignH = null; alignV = null; }
        internal void CopyStyle(StyleOwner s)
        {
            back = s.back; fore = s.fore; disabledBack = s.disabledBack; enabled = s.enabled; locked = s.locked;
            editor = s.editor; alignH = s.alignH; alignV = s.alignV;
        }
    }

    public class Cell : StyleOwner
    {
        internal Row row;
        internal int col;
        internal object value;
        internal BorderLine[] borders = new BorderLine[4];
        internal bool? canActivate;
        internal Font font;
        internal ImeMode? imeMode;
        internal Cell(Sheet s, Row r, int c) { sheet = s; row = r; col = c; }
        Column Col { get { return sheet.Columns[col]; } }
        internal Position Position { get { return new Position(col, row.Index); } }

        // チェックボックスのセルは、真偽値を入れても状態の番号 (0/1) で返す
        public object Value { get { return Editor is CheckBoxEditor && value is bool ? (object)(int)CheckBoxEditor.State(value) : value; } set { sheet.SetValue(this, Editor is ComboBoxEditor ? ComboBoxEditor.Index(value) : value); } }
        public string Text { get { return Editor.Format(value); } set { sheet.SetValue(this, Editor.Parse(value ?? "")); } }
        // 値の変更はどれも (利用者の入力も、プログラムの Value/Text への代入も) ValueChanging を起こす
        public object Tag { get; set; }
        public Color BackColor { get { return back ?? row.back ?? Col.back ?? sheet.BackColor; } set { back = value; Changed(); } }
        public Color ForeColor { get { return fore ?? row.fore ?? Col.fore ?? sheet.ForeColor; } set { fore = value; Changed(); } }
        public Color DisabledBackColor { get { return disabledBack ?? row.disabledBack ?? Col.disabledBack ?? sheet.DisabledBackColor; } set { disabledBack = value; Changed(); } }
        public bool Enabled { get { return enabled ?? row.enabled ?? Col.enabled ?? true; } set { enabled = value; Changed(); } }
        public bool Lock { get { return locked ?? row.locked ?? Col.locked ?? false; } set { locked = value; Changed(); } }
        public GridEditor Editor { get { return editor ?? row.editor ?? Col.editor ?? sheet.defaultEditor; } set { editor = value; Changed(); } }
        public AlignHorizontal AlignHorizontal { get { return alignH ?? row.alignH ?? Col.alignH ?? AlignHorizontal.Left; } set { alignH = value; Changed(); } }
        public AlignVertical AlignVertical { get { return alignV ?? row.alignV ?? Col.alignV ?? AlignVertical.Center; } set { alignV = value; Changed(); } }
        public bool CanActivate { get { return canActivate ?? true; } set { canActivate = value; } }
        public Font Font { get { return font ?? sheet.Font; } set { font = value; Changed(); } }
        public ImeMode ImeMode { get { return imeMode ?? ImeMode.NoControl; } set { imeMode = value; } }
        public Size Size { get { return sheet.PositionToRectangle(Position).Size; } }
        public void SetBorder(BorderLine line, Borders borders) { sheet.SetBorder(new Range(col, row.Index, col, row.Index), line, borders); }
        public BorderLine GetBorder(Borders side)
        {
            for (int i = 0; i < 4; i++)
                if (((int)side & (1 << i)) != 0 && borders[i] != null) return borders[i];
            return new BorderLine();
        }
    }

    public class Row : StyleOwner
    {
        internal List<Cell> cells = new List<Cell>();
        internal int Index, height;
        bool hidden;
        internal Row(Sheet s) { sheet = s; height = s.defaultRowHeight; }
        public object Tag { get; set; }
        public bool Hidden { get { return hidden; } set { hidden = value; Changed(); } }
        public int Height { get { return height; } set { height = value; Changed(); } }
        public bool Selected { get { return sheet.IsSelected(RangeStyle.Row, Index); } }
        public Color BackColor { get { return back ?? sheet.BackColor; } set { back = value; Changed(); } }
        public Color ForeColor { get { return fore ?? sheet.ForeColor; } set { fore = value; Changed(); } }
    }

    public class Column : StyleOwner
    {
        internal int Index, width = 64;
        bool hidden;
        internal Column(Sheet s, int index) { sheet = s; Index = index; }
        public object Tag { get; set; }
        public bool Hidden { get { return hidden; } set { hidden = value; Changed(); } }
        public int Width { get { return width; } set { width = value; Changed(); } }
        public bool Selected { get { return sheet.IsSelected(RangeStyle.Column, Index); } }
        public bool Lock { get { return locked ?? false; } set { locked = value; Changed(); } }
        public bool Enabled { get { return enabled ?? true; } set { enabled = value; Changed(); } }
        public GridEditor Editor { get { return editor ?? sheet.defaultEditor; } set { editor = value; Changed(); } }
        public Color BackColor { get { return back ?? sheet.BackColor; } set { back = value; Changed(); } }
        public Color ForeColor { get { return fore ?? sheet.ForeColor; } set { fore = value; Changed(); } }
        public Color DisabledBackColor { get { return disabledBack ?? sheet.DisabledBackColor; } set { disabledBack = value; Changed(); } }
        public void SetBorder(BorderLine line, Borders borders) { sheet.SetBorder(new Range(Index, 0, Index, sheet.MaxRows - 1), line, borders); }
    }

    public class RowCollection : IEnumerable
    {
        readonly Sheet sheet;
        internal readonly List<List<GroupInfo>> groups = new List<List<GroupInfo>>();
        internal RowCollection(Sheet s) { sheet = s; }
        [IndexerName("Item")]
        public Row this[int index] { get { return sheet.rows[index]; } }
        public int Count { get { return sheet.rows.Count; } }
        public int GroupLevels { get { return groups.Count; } }
        public List<GroupInfo> GetGroupInfo(int level) { return groups[level - 1]; }
        public void SetAllRowsHeight(int height) { foreach (Row r in sheet.rows) r.height = height; sheet.defaultRowHeight = height; sheet.Changed(); }
        public IEnumerator GetEnumerator() { return sheet.rows.GetEnumerator(); }
    }

    public class ColumnCollection : IEnumerable
    {
        readonly Sheet sheet;
        internal ColumnCollection(Sheet s) { sheet = s; }
        [IndexerName("Item")]
        public Column this[int index] { get { return sheet.columns[index]; } }
        public int Count { get { return sheet.columns.Count; } }
        public IEnumerator GetEnumerator() { return sheet.columns.GetEnumerator(); }
    }

    public class HeaderCell
    {
        internal readonly Sheet sheet;
        internal object value;
        internal AlignHorizontal alignH = AlignHorizontal.Center;
        internal AlignVertical alignV = AlignVertical.Center;
        internal bool wrap;
        internal HeaderCell(Sheet s) { sheet = s; }
        public object Value { get { return value; } set { this.value = value; sheet.Changed(); } }
        public string Caption { get { return value == null ? "" : value.ToString(); } set { Value = value; } }
        public AlignHorizontal AlignHorizontal { get { return alignH; } set { alignH = value; sheet.Changed(); } }
        public AlignVertical AlignVertical { get { return alignV; } set { alignV = value; sheet.Changed(); } }
    }

    /// <summary>列ヘッダーの1列分 (見出しは最下段のヘッダー行)。</summary>
    public class Header
    {
        readonly HeaderCollection owner; readonly int index;
        internal Header(HeaderCollection o, int i) { owner = o; index = i; }
        HeaderCell Last { get { return owner[index, owner.Lines.Count - 1]; } }
        public string Caption { get { return Last.Caption; } set { Last.Caption = value; } }
        public WordWrapMode WordWrap
        {
            get { return Last.wrap ? WordWrapMode.On : WordWrapMode.Off; }
            set { for (int i = 0; i < owner.Lines.Count; i++) owner[index, i].wrap = value == WordWrapMode.On; }
        }
        public Size Size { get { return new Size(owner.sheet.Columns[index].Width, owner.TotalSize); } }
    }

    /// <summary>行ヘッダーの1列分。</summary>
    public class HeaderColumn
    {
        readonly HeaderCollection owner; readonly int index;
        internal HeaderColumn(HeaderCollection o, int i) { owner = o; index = i; }
        public int Width { get { return owner.Lines[index]; } set { owner.Lines[index] = value; owner.sheet.Changed(); } }
        /// <summary>行番号の書式 ("" なら番号を出さない)。</summary>
        public string CaptionFormat { get { string f; return owner.formats.TryGetValue(index, out f) ? f : null; } set { owner.formats[index] = value; owner.sheet.Changed(); } }
    }

    /// <summary>列ヘッダー・列フッター(列×段)または行ヘッダー(列×行)。Item(列, 行)。</summary>
    public class HeaderCollection
    {
        internal readonly Sheet sheet;
        internal readonly bool isRow;
        /// <summary>段の高さ(列ヘッダー)または列の幅(行ヘッダー)。</summary>
        internal readonly List<int> Lines = new List<int>();
        internal readonly List<Range> merges = new List<Range>();
        internal readonly Dictionary<object, HeaderCell[]> cells = new Dictionary<object, HeaderCell[]>();
        internal readonly Dictionary<int, string> formats = new Dictionary<int, string>();
        bool visible = true;
        internal HeaderCollection(Sheet s, bool rowHeader, int lines, int size)
        {
            sheet = s; isRow = rowHeader;
            for (int i = 0; i < lines; i++) Lines.Add(size);
        }
        internal int TotalSize { get { int t = 0; foreach (int l in Lines) t += l; return visible ? t : 0; } }
        internal HeaderCell Get(int col, int row, bool create)
        {
            object key = isRow ? (object)sheet.rows[row] : sheet.columns[col];
            int line = isRow ? col : row;
            HeaderCell[] a;
            if (!cells.TryGetValue(key, out a) || a.Length < Lines.Count)
            {
                if (!create) return a != null && line < a.Length ? a[line] : null;
                HeaderCell[] b = new HeaderCell[Lines.Count];
                if (a != null) Array.Copy(a, b, a.Length);
                cells[key] = a = b;
            }
            return a[line] ?? (create ? a[line] = new HeaderCell(sheet) : null);
        }
        [IndexerName("Item")]
        public HeaderCell this[int column, int row] { get { return Get(column, row, true); } }
        [IndexerName("Item")]
        public Header this[int column] { get { return new Header(this, column); } }
        public bool Visible { get { return visible; } set { visible = value; sheet.Changed(); } }
        public bool AllowResize { get; set; }
        public int MaxColumns { get { return isRow ? Lines.Count : sheet.MaxColumns; } }
        public HeaderColumn GetColumn(int index) { return new HeaderColumn(this, index); }
        public void Merge(Range range) { UnMerge(range); merges.Add(new Range(range.LeftColumn, range.TopRow, range.RightColumn, range.BottomRow)); sheet.Changed(); }
        public void UnMerge(Range range) { merges.RemoveAll(m => m.Intersects(range)); sheet.Changed(); }
        internal Range MergeOf(int col, int row)
        {
            foreach (Range m in merges) if (m.Contains(col, row)) return m;
            return new Range(col, row, col, row);
        }
    }
}
