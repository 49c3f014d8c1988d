// Microsoft Excel のセル範囲 (Range, Borders, Border, Font, Interior, FormatConditions, FormatCondition, Validation) の代わり。
// NPOI (HSSF) のセル・書式・結合・条件付き書式・入力規則を操作する。
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Runtime.CompilerServices;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace ExcelApplication
{
    // Excel の引数付きプロパティ Cells(r, c), Rows(n), Columns(n), Range(a, b) を、InvokeMember が見つける
    // 名前付きインデクサーとして持つ (C# は 1 つの型にインデクサー名を 1 つしか持てないので継承で重ねる)。
    public class Area
    {
        internal Worksheet Sheet;
        internal int R1, C1, R2, C2;
        internal char Kind;   // 'c' セル, 'r' 行, 'k' 列 (Count と Rows/Columns の数え方)
        internal const int MaxRows = 65536, MaxColumns = 256;
        internal Area(Worksheet sheet, int r1, int c1, int r2, int c2, char kind) { Sheet = sheet; R1 = r1; C1 = c1; R2 = r2; C2 = c2; Kind = kind; }

        [IndexerName("Cells")]
        public Range this[int row, int column] => new Range(Sheet, R1 + row - 1, C1 + column - 1, R1 + row - 1, C1 + column - 1);
    }

    public class AreaRows : Area
    {
        internal AreaRows(Worksheet s, int r1, int c1, int r2, int c2, char k) : base(s, r1, c1, r2, c2, k) { }

        // Rows(3) または Rows("3:10")
        [IndexerName("Rows")]
        public Range this[object rows]
        {
            get
            {
                var p = Convert.ToString(rows, CultureInfo.InvariantCulture).Split(':').Select(int.Parse).ToArray();
                return new Range(Sheet, R1 + p[0] - 1, C1, R1 + p[p.Length - 1] - 1, C2, 'r');
            }
        }
    }

    public class AreaColumns : AreaRows
    {
        internal AreaColumns(Worksheet s, int r1, int c1, int r2, int c2, char k) : base(s, r1, c1, r2, c2, k) { }

        [IndexerName("Columns")]
        public Range this[int column] => new Range(Sheet, R1, C1 + column - 1, R2, C1 + column - 1, 'k');
    }

    public class AreaAll : AreaColumns
    {
        internal AreaAll(Worksheet s, int r1, int c1, int r2, int c2, char k) : base(s, r1, c1, r2, c2, k) { }

        public Range Cells => new Range(Sheet, R1, C1, R2, C2);
        public Range Rows => new Range(Sheet, R1, C1, R2, C2, 'r');
        public Range Columns => new Range(Sheet, R1, C1, R2, C2, 'k');
        internal CellRangeAddress Address => new CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1);
        internal bool Hits(CellRangeAddress a) => a.FirstRow <= R2 - 1 && a.LastRow >= R1 - 1 && a.FirstColumn <= C2 - 1 && a.LastColumn >= C1 - 1;
    }

    public class RangeIndexed : AreaAll
    {
        internal RangeIndexed(Worksheet s, int r1, int c1, int r2, int c2, char k) : base(s, r1, c1, r2, c2, k) { }

        [IndexerName("Range")]
        public Range this[Range cell] => cell;
        [IndexerName("Range")]
        public Range this[Range cell1, Range cell2] => new Range(Sheet, Math.Min(cell1.R1, cell2.R1), Math.Min(cell1.C1, cell2.C1), Math.Max(cell1.R2, cell2.R2), Math.Max(cell1.C2, cell2.C2));
    }

    public class Range : AreaAll
    {
        internal Range(Worksheet s, int r1, int c1, int r2, int c2, char kind = 'c') : base(s, r1, c1, r2, c2, kind) { }

        HSSFWorkbook Book => Sheet.Book.Book;
        internal ICell First => Sheet.Cell(R1, C1);
        bool WholeRows => C1 == 1 && C2 == MaxColumns;
        internal IEnumerable<ICell> Each(int r1, int c1, int r2, int c2)
        {
            for (int r = r1; r <= r2; r++) for (int c = c1; c <= c2; c++) yield return Sheet.Cell(r, c);
        }
        internal void Style(string name, object value) { foreach (var c in Each(R1, C1, R2, C2)) CellUtil.SetCellStyleProperty(c, name, value); }

        public int Count => Kind == 'r' ? R2 - R1 + 1 : Kind == 'k' ? C2 - C1 + 1 : (R2 - R1 + 1) * (C2 - C1 + 1);
        public int Row => R1;
        public int Column => C1;
        public double Width => Enumerable.Range(C1, C2 - C1 + 1).Sum(Sheet.ColumnPoints);
        public double Height => Enumerable.Range(R1, R2 - R1 + 1).Sum(Sheet.RowPoints);

        public object Value
        {
            get
            {
                if (R1 == R2 && C1 == C2) return Get(Sheet.S.GetRow(R1 - 1)?.GetCell(C1 - 1));
                var a = Array.CreateInstance(typeof(object), new[] { R2 - R1 + 1, C2 - C1 + 1 }, new[] { 1, 1 });
                for (int r = R1; r <= R2; r++) for (int c = C1; c <= C2; c++) a.SetValue(Get(Sheet.S.GetRow(r - 1)?.GetCell(c - 1)), r - R1 + 1, c - C1 + 1);
                return a;
            }
            set
            {
                var a = value as Array;
                for (int r = R1; r <= R2; r++)
                    for (int c = C1; c <= C2; c++)
                        if (a == null) Set(Sheet.Cell(r, c), value);
                        else if (r - R1 < a.GetLength(0) && c - C1 < a.GetLength(1)) Set(Sheet.Cell(r, c), a.GetValue(a.GetLowerBound(0) + r - R1, a.GetLowerBound(1) + c - C1));
            }
        }

        static object Get(ICell c)
        {
            if (c?.CellType == CellType.Formula) try { c.Sheet.Workbook.GetCreationHelper().CreateFormulaEvaluator().EvaluateFormulaCell(c); } catch (Exception) { }
            switch (c == null ? CellType.Blank : c.CellType == CellType.Formula ? c.CachedFormulaResultType : c.CellType)
            {
                case CellType.Numeric: return DateUtil.IsCellDateFormatted(c) ? (object)c.DateCellValue : c.NumericCellValue;
                case CellType.String: return c.StringCellValue;
                case CellType.Boolean: return c.BooleanCellValue;
                default: return null;
            }
        }

        // Excel に打ち込んだときと同じく、"=" で始まれば数式、数値に読める文字列は数値 (書式が文字列 "@" のセルを除く)
        static void Set(ICell c, object v)
        {
            switch (v)
            {
                case null: case DBNull _: case "": c.SetBlank(); break;
                case string s when s.StartsWith("="): c.SetCellFormula(s.Substring(1)); break;
                case string s when c.CellStyle.GetDataFormatString() != "@" && double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out var d): c.SetCellValue(d); break;
                case string s: c.SetCellValue(s); break;
                case bool b: c.SetCellValue(b); break;
                case DateTime t: c.SetCellValue(t); break;
                default: c.SetCellValue(Convert.ToDouble(v)); break;
            }
        }

        /// <summary>
        /// These getters read only the first cell of the range, where Excel gives null when the
        /// cells of the range differ.
        /// </summary>
        public bool ShrinkToFit { get => First.CellStyle.ShrinkToFit; set => Style(CellUtil.SHRINK_TO_FIT, value); }
        public bool WrapText { get => First.CellStyle.WrapText; set => Style(CellUtil.WRAP_TEXT, value); }
        public bool Locked { get => First.CellStyle.IsLocked; set => Style(CellUtil.LOCKED, value); }

        // 配置: NPOI の列挙の順に対応する Excel の定数
        static readonly int[] HAlign = { 1, -4131, -4108, -4152, 5, -4130, 7, -4117 }, VAlign = { -4160, -4108, -4107, -4130, -4117 };
        public object HorizontalAlignment { get => HAlign[(int)First.CellStyle.Alignment]; set => Style(CellUtil.ALIGNMENT, (HorizontalAlignment)Array.IndexOf(HAlign, Convert.ToInt32(value))); }
        public object VerticalAlignment { get => VAlign[(int)First.CellStyle.VerticalAlignment]; set => Style(CellUtil.VERTICAL_ALIGNMENT, (VerticalAlignment)Array.IndexOf(VAlign, Convert.ToInt32(value))); }

        public Borders Borders => new Borders(this);
        public Font Font => new Font(this, null);
        public Interior Interior => new Interior(this, null);
        public Validation Validation => new Validation(this);
        public FormatConditions FormatConditions => new FormatConditions(this);

        // 名前を付ける (ブックの名前定義)。読むときはこの範囲を指す名前
        public string Name
        {
            // With no matching name this gives an empty string, where Excel returns a Name object
            // and raises an error for a range that has no name.
            get => Book.GetAllNames().FirstOrDefault(n => n.RefersToFormula == Reference)?.NameName ?? "";
            set { var n = Book.CreateName(); n.NameName = value; n.RefersToFormula = Reference; }
        }
        string Reference => "'" + Sheet.Name + "'!" + Address.FormatAsString(null, true);

        public bool MergeCells
        {
            get => Sheet.S.MergedRegions.Any(m => m.IsInRange(R1 - 1, C1 - 1) && m.IsInRange(R2 - 1, C2 - 1));
            set { Unmerge(); if (value) Merge(); }
        }
        public void Merge() { Unmerge(); Sheet.S.AddMergedRegion(Address); }
        void Unmerge() => Sheet.S.RemoveMergedRegions(Enumerable.Range(0, Sheet.S.NumMergedRegions).Where(i => Hits(Sheet.S.GetMergedRegion(i))).ToList());

        // 値・書式・結合を写す (行全体なら行の高さも)。別のブックへは書式を複製する
        public void Copy(Range dest)
        {
            // Formulas are copied as text without shifting relative references, and dest is
            // required, where Excel adjusts the references and, with no destination, copies to the
            // clipboard.
            var ds = dest.Sheet;
            var styles = new Dictionary<short, ICellStyle>();
            for (int i = 0; i <= R2 - R1; i++)
            {
                var src = Sheet.S.GetRow(R1 - 1 + i);
                var row = ds.S.GetRow(dest.R1 - 1 + i) ?? ds.S.CreateRow(dest.R1 - 1 + i);
                if (WholeRows && src != null) row.Height = src.Height;
                int last = Math.Min(C2, Math.Max(src?.LastCellNum ?? 0, row.LastCellNum - dest.C1 + C1));
                for (int c = C1; c <= last; c++)
                {
                    var from = src?.GetCell(c - 1);
                    var old = row.GetCell(dest.C1 - C1 + c - 1);
                    if (from == null) { if (old != null) row.RemoveCell(old); continue; }
                    var to = old ?? row.CreateCell(dest.C1 - C1 + c - 1);
                    if (ds.Book == Sheet.Book) to.CellStyle = from.CellStyle;
                    else if (!styles.TryGetValue(from.CellStyle.Index, out var st)) { styles[from.CellStyle.Index] = st = ds.Book.Book.CreateCellStyle(); st.CloneStyleFrom(from.CellStyle); to.CellStyle = st; }
                    else to.CellStyle = st;
                    switch (from.CellType)
                    {
                        case CellType.Formula: to.SetCellFormula(from.CellFormula); break;
                        case CellType.Numeric: to.SetCellValue(from.NumericCellValue); break;
                        case CellType.String: to.SetCellValue(from.RichStringCellValue); break;
                        case CellType.Boolean: to.SetCellValue(from.BooleanCellValue); break;
                        default: to.SetBlank(); break;
                    }
                }
            }
            var target = new Range(ds, dest.R1, dest.C1, dest.R1 + R2 - R1, dest.C1 + C2 - C1);
            target.Unmerge();
            foreach (var m in Sheet.S.MergedRegions.Where(m => m.FirstRow >= R1 - 1 && m.LastRow <= R2 - 1 && m.FirstColumn >= C1 - 1 && m.LastColumn <= C2 - 1))
                ds.S.AddMergedRegion(new CellRangeAddress(m.FirstRow + dest.R1 - R1, m.LastRow + dest.R1 - R1, m.FirstColumn + dest.C1 - C1, m.LastColumn + dest.C1 - C1));
        }

        // 挿入・削除は範囲の行を丸ごと (下の行をずらす)
        public void Insert()
        {
            if (R1 - 1 <= Sheet.S.LastRowNum) Sheet.S.ShiftRows(R1 - 1, Sheet.S.LastRowNum, R2 - R1 + 1, true, false);
        }
        public void Delete()
        {
            var s = Sheet.S;
            s.RemoveMergedRegions(Enumerable.Range(0, s.NumMergedRegions).Where(i => s.GetMergedRegion(i).FirstRow >= R1 - 1 && s.GetMergedRegion(i).LastRow <= R2 - 1).ToList());
            for (int r = R1 - 1; r < R2; r++) if (s.GetRow(r) != null) s.RemoveRow(s.GetRow(r));
            if (R2 <= s.LastRowNum) s.ShiftRows(R2, s.LastRowNum, R1 - R2 - 1, true, false);
        }

        /// <summary>
        /// The sheet is activated first, where Excel raises an error for a range on a sheet that is
        /// not active; only the top-left cell becomes the active cell and no selection is set.
        /// </summary>
        public void Select() { Sheet.Activate(); Sheet.S.ActiveCell = new CellAddress(R1 - 1, C1 - 1); }

        // xlPageBreakManual = -4135, xlPageBreakNone = -4142 (改ページは範囲の上)
        public int PageBreak
        {
            get => R1 > 1 && Sheet.S.IsRowBroken(R1 - 2) ? -4135 : -4142;
            set { if (value == -4135) Sheet.S.SetRowBreak(R1 - 2); else if (R1 > 1) Sheet.S.RemoveRowBreak(R1 - 2); }
        }

        // 列幅は標準フォントの文字数、行の高さはポイント
        public float ColumnWidth
        {
            // Reads only the first column, where Excel gives null when the columns of the range
            // have different widths.
            get => (float)(Sheet.S.GetColumnWidth(C1 - 1) / 256.0);
            set { for (int c = C1; c <= Math.Min(C2, MaxColumns); c++) Sheet.S.SetColumnWidth(c - 1, (int)(value * 256)); }
        }
        public float RowHeight
        {
            // Reads only the first row, where Excel gives null when the rows of the range differ
            // in height.
            get => (float)Sheet.RowPoints(R1);
            set { for (int r = R1; r <= R2; r++) (Sheet.S.GetRow(r - 1) ?? Sheet.S.CreateRow(r - 1)).HeightInPoints = value; }
        }

        // 色: Excel は R + G*256 + B*65536、HSSF はパレットの番号
        internal short ColorIndex(object bgr)
        {
            // The colour snaps to the nearest palette entry, so reading it back can give another
            // value than was set, unlike Excel, which returns the colour that was set.
            int v = Convert.ToInt32(bgr);
            return Book.GetCustomPalette().FindSimilarColor((byte)v, (byte)(v >> 8), (byte)(v >> 16)).Indexed;
        }
        internal int Bgr(short index)
        {
            var t = Book.GetCustomPalette().GetColor(index)?.RGB;
            return t == null ? 0 : t[0] | t[1] << 8 | t[2] << 16;
        }
    }

    public class Borders
    {
        readonly Range r;
        internal Borders(Range r) { this.r = r; }
        public int Count => 6;
        // xlEdgeLeft = 7 … xlInsideHorizontal = 12
        public Border this[int index] => new Border(r, index);
    }

    public class Border
    {
        readonly Range r;
        readonly string side;
        readonly int r1, c1, r2, c2;
        internal Border(Range r, int edge)
        {
            this.r = r;
            side = new[] { "Left", "Top", "Bottom", "Right", "Right", "Bottom" }[edge - 7];
            (r1, c1, r2, c2) = edge switch
            {
                7 => (r.R1, r.C1, r.R2, r.C1),
                8 => (r.R1, r.C1, r.R1, r.C2),
                9 => (r.R2, r.C1, r.R2, r.C2),
                10 => (r.R1, r.C2, r.R2, r.C2),
                11 => (r.R1, r.C1, r.R2, r.C2 - 1),
                _ => (r.R1, r.C1, r.R2 - 1, r.C2),
            };
        }
        ICellStyle St => r.Sheet.Cell(r1, c1).CellStyle;
        BorderStyle Current => side == "Left" ? St.BorderLeft : side == "Top" ? St.BorderTop : side == "Bottom" ? St.BorderBottom : St.BorderRight;
        void Set(string name, object value) { foreach (var c in r.Each(r1, c1, r2, c2)) CellUtil.SetCellStyleProperty(c, name, value); }

        // NPOI の BorderStyle (0..13) ごとの Excel の線種 (LineStyle) と太さ (Weight)
        static readonly int[] Lines = { -4142, 1, 1, -4115, -4118, 1, -4119, 1, -4115, 4, 4, 5, 5, 13 };
        static readonly int[] Weights = { 2, 2, -4138, 2, 2, 4, 4, 1, -4138, 2, -4138, 2, -4138, -4138 };
        void Set(int line, int weight)
        {
            int i = Enumerable.Range(0, Lines.Length).Where(k => Lines[k] == line).OrderBy(k => Weights[k] == weight ? 0 : 1).First();
            Set("border" + side, (BorderStyle)i);
        }
        public object LineStyle { get => Lines[(int)Current]; set => Set(Convert.ToInt32(value), Weights[(int)Current]); }
        public object Weight { get => Weights[(int)Current]; set => Set(Current == BorderStyle.None ? 1 : Lines[(int)Current], Convert.ToInt32(value)); }
        public object Color
        {
            get => r.Bgr(side == "Left" ? St.LeftBorderColor : side == "Top" ? St.TopBorderColor : side == "Bottom" ? St.BottomBorderColor : St.RightBorderColor);
            set => Set(side.ToLowerInvariant() + "BorderColor", r.ColorIndex(value));
        }
    }

    // セルのフォント、または条件付き書式のフォント
    public class Font
    {
        readonly Range r;
        readonly IFontFormatting f;
        internal Font(Range r, IFontFormatting f) { this.r = r; this.f = f; }
        IFont Cur => r.First.CellStyle.GetFont(r.Sheet.Book.Book);

        public string Name { get => f == null ? Cur.FontName : null; set => Change(n => n.FontName = value); }
        public double Size { get => f == null ? Cur.FontHeightInPoints : f.FontHeight / 20.0; set { if (f != null) f.FontHeight = (int)(value * 20); else Change(n => n.FontHeightInPoints = value); } }
        public object Color
        {
            get => r.Bgr(f == null ? Cur.Color : f.FontColorIndex);
            set { var i = r.ColorIndex(value); if (f != null) f.FontColorIndex = i; else Change(n => n.Color = i); }
        }

        // セルごとに、今のフォントを変えたものと同じフォントを探し (無ければ作り) 付け替える
        void Change(Action<IFont> change)
        {
            var book = r.Sheet.Book.Book;
            foreach (var c in r.Each(r.R1, r.C1, r.R2, r.C2))
            {
                var o = c.CellStyle.GetFont(book);
                var n = book.CreateFont();
                n.FontName = o.FontName; n.FontHeight = o.FontHeight; n.Color = o.Color; n.IsBold = o.IsBold; n.IsItalic = o.IsItalic;
                n.IsStrikeout = o.IsStrikeout; n.TypeOffset = o.TypeOffset; n.Underline = o.Underline; n.Charset = o.Charset;
                change(n);
                var same = book.FindFont(n.IsBold, n.Color, (short)n.FontHeight, n.FontName, n.IsItalic, n.IsStrikeout, n.TypeOffset, n.Underline);
                CellUtil.SetCellStyleProperty(c, CellUtil.FONT, same != null && same.Index != n.Index ? same.Index : n.Index);
            }
        }
    }

    // セルの塗りつぶし、または条件付き書式の塗りつぶし
    public class Interior
    {
        readonly Range r;
        readonly IPatternFormatting p;
        internal Interior(Range r, IPatternFormatting p) { this.r = r; this.p = p; }
        ICellStyle St => r.First.CellStyle;
        FillPattern Fill => p?.FillPattern ?? St.FillPattern;

        // 模様: NPOI の FillPattern 0..8 に対応する Excel の定数 (9..18 は同じ数)
        static readonly int[] Patterns = { -4142, 1, -4125, -4126, -4124, -4128, -4166, -4121, -4162 };
        public object Pattern
        {
            get => (int)Fill < Patterns.Length ? Patterns[(int)Fill] : (int)Fill;
            set
            {
                var color = Color;
                int v = Convert.ToInt32(value), i = Array.IndexOf(Patterns, v);
                var f = (FillPattern)(i >= 0 ? i : v);
                if (p != null) p.FillPattern = f; else r.Style(CellUtil.FILL_PATTERN, f);
                if (f != FillPattern.NoFill) Color = color;
            }
        }
        // 単色ならその色、模様なら地の色 (HSSF のセルでは単色は前景色)
        public object Color
        {
            get => Fill == FillPattern.NoFill ? 16777215 : r.Bgr(p != null ? p.FillBackgroundColor : Fill == FillPattern.SolidForeground ? St.FillForegroundColor : St.FillBackgroundColor);
            set
            {
                var i = r.ColorIndex(value);
                if (p != null) { p.FillBackgroundColor = i; if (p.FillPattern == FillPattern.NoFill) p.FillPattern = FillPattern.SolidForeground; return; }
                if (Fill == FillPattern.NoFill) r.Style(CellUtil.FILL_PATTERN, FillPattern.SolidForeground);
                r.Style(Fill == FillPattern.SolidForeground ? CellUtil.FILL_FOREGROUND_COLOR : CellUtil.FILL_BACKGROUND_COLOR, i);
            }
        }
        public object PatternColor
        {
            get => r.Bgr(p?.FillForegroundColor ?? St.FillForegroundColor);
            set { var i = r.ColorIndex(value); if (p != null) p.FillForegroundColor = i; else if (Fill != FillPattern.SolidForeground) r.Style(CellUtil.FILL_FOREGROUND_COLOR, i); }
        }
    }

    public class FormatConditions
    {
        readonly Range r;
        internal FormatConditions(Range r) { this.r = r; }
        ISheetConditionalFormatting Scf => r.Sheet.S.SheetConditionalFormatting;
        // 範囲にかかる条件付き書式 (ブロック番号, ブロック内の条件番号)
        IEnumerable<(int, int)> Rules => Enumerable.Range(0, Scf.NumConditionalFormattings)
            .Where(k => Scf.GetConditionalFormattingAt(k).GetFormattingRanges().Any(r.Hits))
            .SelectMany(k => Enumerable.Range(0, Scf.GetConditionalFormattingAt(k).NumberOfRules).Select(j => (k, j)));

        public int Count => Rules.Count();
        public FormatCondition Item(int index) { var (k, j) = Rules.ElementAt(index - 1); return new FormatCondition(r, k, j); }

        // xlCellValue = 1 (比較演算子の番号は NPOI と同じ), xlExpression = 2
        public FormatCondition Add(object type, object op, object formula1, object formula2)
        {
            var k = Scf.AddConditionalFormatting(new[] { r.Address }, FormatCondition.Rule(Scf, type, op, formula1, formula2));
            return new FormatCondition(r, k, 0);
        }
        public void Delete() { foreach (var k in Rules.Select(x => x.Item1).Distinct().Reverse().ToList()) Scf.RemoveConditionalFormatting(k); }
    }

    public class FormatCondition
    {
        readonly Range r;
        readonly int k, j;
        internal FormatCondition(Range r, int k, int j) { this.r = r; this.k = k; this.j = j; }
        ISheetConditionalFormatting Scf => r.Sheet.S.SheetConditionalFormatting;
        IConditionalFormatting Cf => Scf.GetConditionalFormattingAt(k);
        IConditionalFormattingRule R => Cf.GetRule(j);

        internal static IConditionalFormattingRule Rule(ISheetConditionalFormatting scf, object type, object op, object f1, object f2)
        {
            string F(object f) => string.IsNullOrEmpty(f as string) ? null : ((string)f).TrimStart('=');
            return Convert.ToInt32(type) == 2 ? scf.CreateConditionalFormattingRule(F(f1)) : scf.CreateConditionalFormattingRule((ComparisonOperator)Convert.ToInt32(op), F(f1), F(f2));
        }

        public Font Font => new Font(r, R.FontFormatting ?? R.CreateFontFormatting());
        public Interior Interior => new Interior(r, R.PatternFormatting ?? R.CreatePatternFormatting());
        /// <summary>
        /// Gives only the first range the rule applies to, where Excel returns all of its areas.
        /// </summary>
        public Range AppliesTo { get { var a = Cf.GetFormattingRanges()[0]; return new Range(r.Sheet, a.FirstRow + 1, a.FirstColumn + 1, a.LastRow + 1, a.LastColumn + 1); } }
        public int Type => R.ConditionType.Id;
        public string Formula1 => "=" + R.Formula1;
        // .xls (BIFF8) の条件付き書式には表示形式と StopIfTrue の欄が無いので、ファイルには書かれない
        public object NumberFormat { get; set; }
        public object StopIfTrue { get; set; }

        public void Modify(object type, object op, object formula1) => Cf.SetRule(j, Rule(Scf, type, op, formula1, null));
        public void Delete()
        {
            var cf = Cf;
            var rest = Enumerable.Range(0, cf.NumberOfRules).Where(i => i != j).Select(cf.GetRule).ToArray();
            Scf.RemoveConditionalFormatting(k);
            if (rest.Length > 0) Scf.AddConditionalFormatting(cf.GetFormattingRanges(), rest);
        }
    }

    public class Validation
    {
        readonly Range r;
        internal Validation(Range r) { this.r = r; }

        // 種類・比較演算子・警告の番号は Excel から 1 を引くと NPOI (種類はそのまま)。リストは "a,b,c" か "=範囲"
        public void Add(object dvType, object alertStyle, object dvOperator, string formula1, string formula2)
        {
            int type = Convert.ToInt32(dvType), op = Convert.ToInt32(dvOperator);
            var h = r.Sheet.S.GetDataValidationHelper();
            var c = type != 3 ? h.CreateNumericConstraint(type, op - 1, formula1, formula2)
                : formula1.StartsWith("=") ? h.CreateFormulaListConstraint(formula1.Substring(1)) : h.CreateExplicitListConstraint(formula1.Split(','));
            var v = h.CreateValidation(c, new CellRangeAddressList(r.R1 - 1, r.R2 - 1, r.C1 - 1, r.C2 - 1));
            v.ErrorStyle = Convert.ToInt32(alertStyle) - 1;
            r.Sheet.S.AddValidationData(v);
        }
        public void Delete()
        {
            foreach (var v in r.Sheet.S.GetDataValidations().Where(v => v.Regions.CellRangeAddresses.Any(r.Hits)).ToList()) r.Sheet.S.RemoveDataValidation(v);
        }
    }
}
