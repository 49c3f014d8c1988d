// Microsoft Excel のシート (Worksheets, Worksheet, PageSetup, Shapes, Shape, LineFormat) の代わり。NPOI (HSSF) のシートを操作する。
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using NPOI.HSSF.Record;
using NPOI.HSSF.Record.Aggregates;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace ExcelApplication
{
    public class Worksheets
    {
        readonly Workbook b;
        internal Worksheets(Workbook b) { this.b = b; }

        public int Count => b.Book.NumberOfSheets;
        public Worksheet this[object index] => b.Sheet(index is string s ? b.Book.GetSheetIndex(s) : Convert.ToInt32(index) - 1);

        public Worksheet Add(object before = null, object after = null)
        {
            // With neither before nor after this throws on the cast, where Excel adds the sheet
            // before the active sheet.
            int n = 1;
            while (b.Book.GetSheetIndex("Sheet" + n) >= 0) n++;
            var sheet = b.Book.CreateSheet("Sheet" + n);
            b.Order(sheet.SheetName, before is Worksheet w ? w.Index : ((Worksheet)after).Index + 1);
            var added = new Worksheet(b, (HSSFSheet)sheet);
            added.Activate();
            return added;
        }

        public void PrintOut() => b.Print(-1);
        /// <summary>
        /// enableChanges is ignored.
        /// </summary>
        public void PrintPreview(object enableChanges) => b.Preview(-1);
    }

    public class Worksheet : RangeIndexed
    {
        internal readonly Workbook Book;
        internal readonly HSSFSheet S;
        internal Worksheet(Workbook book, HSSFSheet sheet) : base(null, 1, 1, MaxRows, MaxColumns, 'c') { Book = book; S = sheet; Sheet = this; }

        internal int Index => Book.Book.GetSheetIndex(S);
        internal ICell Cell(int row, int column)
        {
            var r = S.GetRow(row - 1) ?? S.CreateRow(row - 1);
            return r.GetCell(column - 1) ?? r.CreateCell(column - 1);
        }
        internal double RowPoints(int row) { var r = S.GetRow(row - 1); return r == null ? S.DefaultRowHeightInPoints : r.ZeroHeight ? 0 : r.HeightInPoints; }
        internal double ColumnPoints(int column) => S.IsColumnHidden(column - 1) ? 0 : S.GetColumnWidthInPixels(column - 1) * 0.75;

        public string Name { get => S.SheetName; set => Book.Book.SetSheetName(Index, value); }
        public PageSetup PageSetup => new PageSetup(this);
        public Shapes Shapes => new Shapes(this);
        public Range UsedRange
        {
            get
            {
                var rows = Enumerable.Range(S.FirstRowNum, S.LastRowNum - S.FirstRowNum + 1).Select(S.GetRow).Where(r => r != null && r.LastCellNum > 0).ToList();
                return rows.Count == 0 ? new Range(this, 1, 1, 1, 1)
                    : new Range(this, rows[0].RowNum + 1, rows.Min(r => r.FirstCellNum) + 1, rows.Last().RowNum + 1, rows.Max(r => r.LastCellNum));
            }
        }

        public void Activate() { Book.Book.SetActiveSheet(Index); Book.App.Active = Book; }
        public void Select(object replace) { Activate(); Book.Book.SetSelectedTab(Index); }
        public void Delete() => Book.Book.RemoveSheetAt(Index);
        public void Protect() => S.ProtectSheet("");
        public void Protect(string password) => S.ProtectSheet(password);
        /// <summary>
        /// Removes protection with no password check, where Excel's Unprotect needs the password
        /// the sheet was protected with.
        /// </summary>
        public void UnProtect() => S.ProtectSheet(null);

        public void PrintOut() => Book.Print(Index);
        public void PrintOut(object from, object to, object copies, object preview, object activePrinter, object printToFile, object collate, object prToFileName)
        {
            // Only preview is used; from, to, copies, collate and the printer and file arguments
            // are ignored, where Excel honours them.
            if (preview is true) Book.Preview(Index); else Book.Print(Index);
        }

        // このシートの写しを別のシート (別のブックでもよい) の前か後に置く
        public void Copy(object before = null, object after = null)
        {
            // With neither before nor after this throws, where Excel copies the sheet into a new
            // workbook.
            var target = (before as Worksheet) ?? (Worksheet)after;
            var dest = target.Book.Book;
            HSSFSheet copy;
            if (dest == Book.Book) copy = (HSSFSheet)dest.CloneSheet(Index);
            else
            {
                var name = Name;
                for (int n = 2; dest.GetSheetIndex(name) >= 0; n++) name = Name + " (" + n + ")";
                S.CopyTo(dest, name, true, true);
                copy = (HSSFSheet)dest.GetSheet(name);
                // CopyTo は既定の幅の列にも幅を付ける (既定より狭い) ので、列の幅の記録は元のシートのものにする
                var columns = typeof(ColumnInfoRecordsAggregate).GetField("records", BindingFlags.NonPublic | BindingFlags.Instance);
                columns.SetValue(copy.Sheet.ColumnInfos, columns.GetValue(S.Sheet.ColumnInfos.Clone()));
            }
            var sheet = new Worksheet(target.Book, copy);
            sheet.PageSetup.PrintTitleRows = PageSetup.PrintTitleRows;
            sheet.PageSetup.PrintArea = PageSetup.PrintArea;
            target.Book.Order(copy.SheetName, target.Index + (before is Worksheet ? 0 : 1));
            sheet.Activate();
        }

        /// <summary>
        /// With neither before nor after this throws, where Excel moves the sheet into a new
        /// workbook.
        /// </summary>
        public void Move(object before = null, object after = null)
        {
            var target = (before as Worksheet) ?? (Worksheet)after;
            int to = target.Index + (before is Worksheet ? 0 : 1);
            Book.Order(Name, Index < to ? to - 1 : to);
        }

        // 印刷範囲 (無ければ使用範囲) を用紙・余白・倍率と改ページで割ったページ数
        internal int PageCount()
        {
            var ps = S.PrintSetup;
            var area = Book.Book.GetPrintArea(Index);
            var parts = area == null ? new[] { UsedRange.Address } : area.Split(',').Select(a => CellRangeAddress.ValueOf(a.Substring(a.LastIndexOf('!') + 1))).ToArray();
            double w = ps.PaperSize == 8 ? 842 : ps.PaperSize == 11 ? 420 : ps.PaperSize == 12 ? 729 : ps.PaperSize == 13 ? 516 : 595;
            double h = ps.PaperSize == 8 ? 1191 : ps.PaperSize == 11 ? 595 : ps.PaperSize == 12 ? 1032 : ps.PaperSize == 13 ? 729 : 842;
            if (ps.Landscape) (w, h) = (h, w);
            w -= (S.GetMargin(MarginType.LeftMargin) + S.GetMargin(MarginType.RightMargin)) * 72;
            h -= (S.GetMargin(MarginType.TopMargin) + S.GetMargin(MarginType.BottomMargin)) * 72;
            int pages = 0;
            foreach (var a in parts)
            {
                var rows = Enumerable.Range(a.FirstRow + 1, a.LastRow - a.FirstRow + 1).Select(RowPoints).ToArray();
                var cols = Enumerable.Range(a.FirstColumn + 1, a.LastColumn - a.FirstColumn + 1).Select(ColumnPoints).ToArray();
                double scale = !S.FitToPage ? ps.Scale / 100.0
                    : new[] { 1.0, ps.FitWidth == 0 ? 1 : ps.FitWidth * w / cols.Sum(), ps.FitHeight == 0 ? 1 : ps.FitHeight * h / rows.Sum() }.Min();
                pages += Pages(rows, h / scale, S.RowBreaks, a.FirstRow) * Pages(cols, w / scale, S.ColumnBreaks, a.FirstColumn);
            }
            return pages;
        }

        static int Pages(double[] sizes, double page, int[] breaks, int first)
        {
            int n = 1;
            double used = 0;
            for (int i = 0; i < sizes.Length; i++)
            {
                if (used > 0 && (used + sizes[i] > page || breaks.Contains(first + i - 1))) { n++; used = 0; }
                used += sizes[i];
            }
            return n;
        }
    }

    public class PageSetup
    {
        readonly Worksheet w;
        internal PageSetup(Worksheet w) { this.w = w; }
        IPrintSetup P => w.S.PrintSetup;

        public string LeftHeader { get => w.S.Header.Left; set => w.S.Header.Left = value; }
        public string CenterHeader { get => w.S.Header.Center; set => w.S.Header.Center = value; }
        public string RightHeader { get => w.S.Header.Right; set => w.S.Header.Right = value; }
        public string LeftFooter { get => w.S.Footer.Left; set => w.S.Footer.Left = value; }
        public string CenterFooter { get => w.S.Footer.Center; set => w.S.Footer.Center = value; }
        public string RightFooter { get => w.S.Footer.Right; set => w.S.Footer.Right = value; }

        // 余白はポイント (NPOI はインチ)
        public double LeftMargin { get => w.S.GetMargin(MarginType.LeftMargin) * 72; set => w.S.SetMargin(MarginType.LeftMargin, value / 72); }
        public double RightMargin { get => w.S.GetMargin(MarginType.RightMargin) * 72; set => w.S.SetMargin(MarginType.RightMargin, value / 72); }
        public double TopMargin { get => w.S.GetMargin(MarginType.TopMargin) * 72; set => w.S.SetMargin(MarginType.TopMargin, value / 72); }
        public double BottomMargin { get => w.S.GetMargin(MarginType.BottomMargin) * 72; set => w.S.SetMargin(MarginType.BottomMargin, value / 72); }
        public double HeaderMargin { get => P.HeaderMargin * 72; set => P.HeaderMargin = value / 72; }
        public double FooterMargin { get => P.FooterMargin * 72; set => P.FooterMargin = value / 72; }

        // ページに合わせる設定のときは Zoom が False、FitToPages* の False は「自動」
        public object Zoom
        {
            get => w.S.FitToPage ? (object)false : (int)P.Scale;
            set { w.S.FitToPage = value is false; if (!(value is false)) P.Scale = Convert.ToInt16(value); }
        }
        public object FitToPagesTall { get => P.FitHeight == 0 ? (object)false : (int)P.FitHeight; set => P.FitHeight = value is bool ? (short)0 : Convert.ToInt16(value); }
        public object FitToPagesWide { get => P.FitWidth == 0 ? (object)false : (int)P.FitWidth; set => P.FitWidth = value is bool ? (short)0 : Convert.ToInt16(value); }

        public int Orientation { get => P.Landscape ? 2 : 1; set => P.Landscape = value == 2; }
        public int PaperSize { get => P.PaperSize; set => P.PaperSize = (short)value; }
        public bool BlackAndWhite { get => P.NoColor; set => P.NoColor = value; }

        public string PrintArea
        {
            get { var a = w.Book.Book.GetPrintArea(w.Index); return a == null ? "" : a.Substring(a.LastIndexOf('!') + 1); }
            set
            {
                // NPOI の RemovePrintArea は NAME レコードをブックに残し (並べ替えの後は別のシートの印刷範囲になる)、RemoveName はレコードごと外す
                var names = w.Book.Book.Workbook;
                var area = names.GetSpecificBuiltinRecord(NameRecord.BUILTIN_PRINT_AREA, w.Index + 1);
                if (string.IsNullOrEmpty(value)) { if (area != null) names.RemoveName(Enumerable.Range(0, names.NumNames).First(i => names.GetNameRecord(i) == area)); return; }
                var a = CellRangeAddress.ValueOf(value);
                w.Book.Book.SetPrintArea(w.Index, a.FirstColumn, a.LastColumn, a.FirstRow, a.LastRow);
            }
        }

        // "$2:$3" の形
        public string PrintTitleRows
        {
            get { var r = w.S.RepeatingRows; return r == null ? "" : "$" + (r.FirstRow + 1) + ":$" + (r.LastRow + 1); }
            set
            {
                var p = (value ?? "").Replace("$", "").Split(':');
                // NPOI は印刷範囲があると印刷タイトルを付けられないので、いったん外して戻す
                var area = PrintArea;
                PrintArea = "";
                w.S.RepeatingRows = p[0] == "" ? null : new CellRangeAddress(int.Parse(p[0]) - 1, int.Parse(p[p.Length - 1]) - 1, -1, -1);
                PrintArea = area;
            }
        }
    }

    public class Shapes
    {
        readonly Worksheet w;
        internal Shapes(Worksheet w) { this.w = w; }
        HSSFPatriarch Patriarch => (HSSFPatriarch)(w.S.DrawingPatriarch ?? w.S.CreateDrawingPatriarch());

        public int Count => Patriarch.Children.Count;
        /// <summary>
        /// Takes only a 1-based number, where Excel also accepts a shape name.
        /// </summary>
        public Shape Item(int index) => new Shape(w, Patriarch.Children[index - 1]);

        // 画像ファイルを PNG にしてシートに貼る (位置と大きさはポイント)
        public Shape AddPicture(string fileName, object linkToFile, object saveWithDocument, float left, float top, float width, float height)
        {
            // linkToFile and saveWithDocument are ignored and the picture is always embedded as
            // PNG, where Excel can link to the file instead.
            using var image = Image.FromFile(fileName);
            using var png = new MemoryStream();
            image.Save(png, ImageFormat.Png);
            var shape = new Shape(w, (HSSFShape)Patriarch.CreatePicture(new HSSFClientAnchor(), w.Book.Book.AddPicture(png.ToArray(), PictureType.PNG)));
            shape.Place(left, top, width, height);
            return shape;
        }
    }

    public class Shape
    {
        readonly Worksheet w;
        readonly HSSFShape s;
        internal Shape(Worksheet w, HSSFShape s) { this.w = w; this.s = s; }
        HSSFClientAnchor A => (HSSFClientAnchor)s.Anchor;

        // アンカー (セル位置 + セル内の 1/1024 列, 1/256 行) とポイントの換算
        double X(int col, int dx) => Enumerable.Range(1, col).Sum(w.ColumnPoints) + w.ColumnPoints(col + 1) * dx / 1024;
        double Y(int row, int dy) => Enumerable.Range(1, row).Sum(w.RowPoints) + w.RowPoints(row + 1) * dy / 256;
        static (int, int) Cell(double pos, Func<int, double> size, int unit)
        {
            int i = 0;
            pos = Math.Max(pos, 0); // シートの左・上の外はシートの端に置く
            while (size(i + 1) <= pos && i < 65535) pos -= size(++i);
            return (i, size(i + 1) == 0 ? 0 : (int)(pos / size(i + 1) * unit));
        }
        internal void Place(double left, double top, double width, double height)
        {
            (A.Col1, A.Dx1) = Cell(left, w.ColumnPoints, 1024);
            (A.Row1, A.Dy1) = Cell(top, w.RowPoints, 256);
            (A.Col2, A.Dx2) = Cell(left + width, w.ColumnPoints, 1024);
            (A.Row2, A.Dy2) = Cell(top + height, w.RowPoints, 256);
        }

        public float Left { get => (float)X(A.Col1, A.Dx1); set => Place(value, Top, Width, Height); }
        public float Top { get => (float)Y(A.Row1, A.Dy1); set => Place(Left, value, Width, Height); }
        public float Width { get => (float)(X(A.Col2, A.Dx2) - X(A.Col1, A.Dx1)); set => Place(Left, Top, value, Height); }
        public float Height { get => (float)(Y(A.Row2, A.Dy2) - Y(A.Row1, A.Dy1)); set => Place(Left, Top, Width, value); }
        public LineFormat Line => new LineFormat(s);
        public void Delete() => s.Patriarch.RemoveShape(s);
    }

    public class LineFormat
    {
        readonly HSSFShape s;
        internal LineFormat(HSSFShape s) { this.s = s; }
        // msoTrue = -1, msoFalse = 0
        public object Visible { get => s.LineStyle == LineStyle.None ? 0 : -1; set => s.LineStyle = Convert.ToInt32(value) == 0 ? LineStyle.None : LineStyle.Solid; }
    }
}
