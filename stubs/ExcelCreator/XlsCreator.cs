// ExcelCreator (XlsCreator) の代替: ブック (.xls) の読み書きを NPOI (HSSF) に渡す。
// 位置はすべて 0 始まりの列, 行の順。
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace ExcelCreator
{
  public class XlsCreator : IDisposable
  {
    internal HSSFWorkbook Book;
    private string _path;
    internal Clip Board;
    private readonly Dictionary<string, ICellStyle> _styles = new Dictionary<string, ICellStyle>();
    private readonly Dictionary<string, IFont> _fonts = new Dictionary<string, IFont>();

    public string KeyWord { get; set; }
    public xlErrorNo ErrorNo { get; private set; }
    public int SheetNo { get; set; }
    internal ISheet Sheet { get { return Book.GetSheetAt(SheetNo); } }
    public int SheetCount { get { return Book.NumberOfSheets; } }
    public string SheetName { get { return Sheet.SheetName; } set { Book.SetSheetName(SheetNo, value); } }
    public int ActiveSheet { get { return Book.ActiveSheetIndex; } set { Book.SetActiveSheet(value); } }

    // 第2引数 (呼び出し側は空文字) は使わない
    public void OpenBook(string path, string unused)
    {
      using (var fs = File.OpenRead(path)) Book = new HSSFWorkbook(fs);
      _path = path; SheetNo = 0; _styles.Clear(); _fonts.Clear(); Board = null;
    }
    public void CloseBook(bool save)
    {
      if (save) using (var fs = File.Create(_path)) Book.Write(fs);
      Dispose();
    }
    public void Dispose()
    {
      if (Book != null) Book.Close();
      Book = null;
    }

    public int SheetNo2(string name) { return Book.GetSheetIndex(name); }
    public void DelSheet(int sheetNo, int count)
    {
      Try(() => { for (int i = 0; i < count; i++) Book.RemoveSheetAt(sheetNo); });
    }
    // 写しは pos 番目に入る
    public void CopySheet(int src, int pos, string name)
    {
      Try(() =>
      {
        Book.CloneSheet(src);
        Book.SetSheetName(Book.NumberOfSheets - 1, name);
        Book.SetSheetOrder(name, pos);
      });
    }
    private void Try(Action a)
    {
      ErrorNo = xlErrorNo.xlOkay;
      try { a(); } catch { ErrorNo = (xlErrorNo)(-1); }
    }

    public XlsCell Pos(int x, int y) { return new XlsCell(this, x, y, x, y); }
    public XlsCell Pos(int x1, int y1, int x2, int y2) { return new XlsCell(this, x1, y1, x2, y2); }
    public XlsCell Cell(string address)
    {
      var a = CellRangeAddress.ValueOf(address);
      return new XlsCell(this, a.FirstColumn, a.FirstRow, a.LastColumn, a.LastRow);
    }
    // 最大の列, 行 (0 始まり)
    public Size MaxArea()
    {
      var s = Sheet;
      int w = 0;
      for (int r = 0; r <= s.LastRowNum; r++) { var row = s.GetRow(r); if (row != null) w = Math.Max(w, row.LastCellNum - 1); }
      return new Size(w, s.LastRowNum);
    }

    // 行の写し: to が負なら覚えるだけで、RowPaste で貼る
    public void RowCopy(int from, int to)
    {
      Board = Snap(Sheet, from, 0, from, 255, true);
      if (to >= 0) RowPaste(to);
    }
    public void RowPaste(int to) { Put(Board, to, 0); }
    public void RowInsert(int row, int count)
    {
      if (row <= Sheet.LastRowNum) Sheet.ShiftRows(row, Sheet.LastRowNum, count, true, false);
    }
    public void RowDelete(int row, int count)
    {
      var s = Sheet;
      DropMerges(new CellRangeAddress(row, row + count - 1, 0, 255));
      for (int r = row; r < row + count; r++) { var x = s.GetRow(r); if (x != null) s.RemoveRow(x); }
      if (row + count <= s.LastRowNum) s.ShiftRows(row + count, s.LastRowNum, -count, true, false);
    }
    public void ColumnDelete(int col, int count)
    {
      var s = Sheet;
      int last = MaxArea().Width;
      var rest = Snap(s, 0, col + count, s.LastRowNum, Math.Max(last, col + count), false);
      DropMerges(new CellRangeAddress(0, s.LastRowNum, col, 255));
      for (int r = 0; r <= s.LastRowNum; r++)
      {
        var row = s.GetRow(r);
        if (row != null) foreach (var c in row.Cells.Where(c => c.ColumnIndex >= col).ToList()) row.RemoveCell(c);
      }
      Put(rest, 0, col);
      for (int c = col; c <= last; c++) s.SetColumnWidth(c, s.GetColumnWidth(c + count));
    }

    // 単位は mm
    public void Margin(double left, double right, double top, double bottom, double header, double footer)
    {
      var s = Sheet;
      s.SetMargin(MarginType.LeftMargin, left / 25.4);
      s.SetMargin(MarginType.RightMargin, right / 25.4);
      s.SetMargin(MarginType.TopMargin, top / 25.4);
      s.SetMargin(MarginType.BottomMargin, bottom / 25.4);
      s.PrintSetup.HeaderMargin = header / 25.4;
      s.PrintSetup.FooterMargin = footer / 25.4;
    }
    public void Header(string left, string center, string right)
    {
      var h = Sheet.Header; h.Left = left; h.Center = center; h.Right = right;
    }
    public void Footer(string left, string center, string right)
    {
      var f = Sheet.Footer; f.Left = left; f.Center = center; f.Right = right;
    }
    public void PrintArea(int x1, int y1, int x2, int y2) { Book.SetPrintArea(SheetNo, x1, x2, y1, y2); }

    internal ICell Get(ISheet s, int r, int c, bool create)
    {
      if (r < 0 || c < 0) return null; // シートの左・上の外の位置は何もしない
      var row = s.GetRow(r) ?? (create ? s.CreateRow(r) : null);
      return row == null ? null : (row.GetCell(c) ?? (create ? row.CreateCell(c) : null));
    }
    internal void DropMerges(CellRangeAddress a)
    {
      var s = Sheet;
      for (int i = s.NumMergedRegions - 1; i >= 0; i--) if (s.GetMergedRegion(i).Intersects(a)) s.RemoveMergedRegion(i);
    }
    // 書式を変えるセルごとに、元の書式と変更から作った書式を使い回す
    internal void Restyle(XlsCell r, string key, Action<ICellStyle> change)
    {
      foreach (var cell in r.Cells(true))
      {
        var o = cell.CellStyle;
        string k = o.Index + key;
        ICellStyle n;
        if (!_styles.TryGetValue(k, out n))
        {
          n = Book.CreateCellStyle(); n.CloneStyleFrom(o); change(n); _styles[k] = n;
        }
        cell.CellStyle = n;
      }
    }
    internal void Refont(XlsCell r, string key, Action<IFont> change)
    {
      Restyle(r, key, st =>
      {
        var o = st.GetFont(Book);
        string k = o.Index + key;
        IFont n;
        if (!_fonts.TryGetValue(k, out n)) { n = Book.CreateFont(); n.CloneStyleFrom(o); change(n); _fonts[k] = n; }
        st.SetFont(n);
      });
    }

    internal class Clip { public object[,] Values; public CellType[,] Types; public ICellStyle[,] Styles; public float[] Heights; public List<CellRangeAddress> Merges; }
    internal Clip Snap(ISheet s, int r1, int c1, int r2, int c2, bool heights)
    {
      int h = r2 - r1 + 1, w = c2 - c1 + 1;
      var k = new Clip { Values = new object[h, w], Types = new CellType[h, w], Styles = new ICellStyle[h, w], Heights = heights ? new float[h] : null };
      for (int r = 0; r < h; r++)
      {
        if (heights) k.Heights[r] = s.GetRow(r1 + r) == null ? s.DefaultRowHeightInPoints : s.GetRow(r1 + r).HeightInPoints;
        for (int c = 0; c < w; c++)
        {
          var cell = Get(s, r1 + r, c1 + c, false);
          if (cell == null) continue;
          k.Styles[r, c] = cell.CellStyle; k.Types[r, c] = cell.CellType;
          k.Values[r, c] = cell.CellType == CellType.Formula ? cell.CellFormula : XlsCell.Read(cell, cell.CellType);
        }
      }
      var area = new CellRangeAddress(r1, r2, c1, c2);
      k.Merges = s.MergedRegions.Where(m => area.IsInRange(m.FirstRow, m.FirstColumn) && area.IsInRange(m.LastRow, m.LastColumn))
        .Select(m => new CellRangeAddress(m.FirstRow - r1, m.LastRow - r1, m.FirstColumn - c1, m.LastColumn - c1)).ToList();
      return k;
    }
    internal void Put(Clip k, int r1, int c1)
    {
      var s = Sheet;
      int h = k.Values.GetLength(0), w = k.Values.GetLength(1);
      DropMerges(new CellRangeAddress(r1, r1 + h - 1, c1, c1 + w - 1));
      for (int r = 0; r < h; r++)
      {
        if (k.Heights != null) (s.GetRow(r1 + r) ?? s.CreateRow(r1 + r)).HeightInPoints = k.Heights[r];
        for (int c = 0; c < w; c++)
        {
          var cell = Get(s, r1 + r, c1 + c, k.Styles[r, c] != null);
          if (cell == null) continue;
          if (k.Styles[r, c] == null) { cell.Row.RemoveCell(cell); continue; }
          cell.CellStyle = k.Styles[r, c];
          if (k.Types[r, c] == CellType.Formula) cell.SetCellFormula((string)k.Values[r, c]);
          else if (k.Types[r, c] == CellType.Error) cell.SetCellErrorValue((byte)k.Values[r, c]);
          else XlsCell.Write(cell, k.Values[r, c]);
        }
      }
      foreach (var m in k.Merges) s.AddMergedRegion(new CellRangeAddress(m.FirstRow + r1, m.LastRow + r1, m.FirstColumn + c1, m.LastColumn + c1));
    }
  }
}
