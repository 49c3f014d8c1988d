// ExcelCreator (XlsCell, XlsAttr) の代替: セル範囲の値と書式を NPOI (HSSF) に渡す。
using System;
using System.Collections.Generic;
using NPOI.HSSF.Util;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace ExcelCreator
{
  public class XlsCell
  {
    internal readonly XlsCreator X;
    internal readonly ISheet S;
    internal readonly int C1, R1, C2, R2;

    internal XlsCell(XlsCreator x, int x1, int y1, int x2, int y2)
    {
      X = x; S = x.Sheet;
      C1 = Math.Min(x1, x2); C2 = Math.Max(x1, x2); R1 = Math.Min(y1, y2); R2 = Math.Max(y1, y2);
    }
    internal IEnumerable<ICell> Cells(bool create)
    {
      for (int r = R1; r <= R2; r++)
        for (int c = C1; c <= C2; c++)
        {
          var cell = X.Get(S, r, c, create);
          if (cell != null) yield return cell;
        }
    }

    public object Value
    {
      get
      {
        var c = X.Get(S, R1, C1, false);
        return c == null ? null : Read(c, c.CellType == CellType.Formula ? c.CachedFormulaResultType : c.CellType);
      }
      set { foreach (var c in Cells(true)) Write(c, value); }
    }
    public string Str { get { return new DataFormatter().FormatCellValue(X.Get(S, R1, C1, false)); } }
    // 高さは pt
    public double RowHeight
    {
      set { for (int r = R1; r <= R2; r++) (S.GetRow(r) ?? S.CreateRow(r)).HeightInPoints = (float)value; }
    }
    public double RowHeight2
    {
      get { var row = S.GetRow(R1); return row == null ? S.DefaultRowHeightInPoints : row.HeightInPoints; }
      set { RowHeight = value; }
    }
    // 幅は 1/256 文字を負の数で返す (プログラムはどこでも -1 を掛けて使う)
    public int ColWidth2 { get { return -(int)S.GetColumnWidth(C1); } }
    // 改ページ: この行の上、(列が 0 でなければ) この列の左
    public bool Break
    {
      set
      {
        if (!value) return;
        if (R1 > 0) S.SetRowBreak(R1 - 1);
        if (C1 > 0) S.SetColumnBreak(C1 - 1);
      }
    }
    public void Copy() { X.Board = X.Snap(S, R1, C1, R2, C2, false); }
    public void Paste() { X.Put(X.Board, R1, C1); }
    public void Clear(xlClearMode mode) { foreach (var c in Cells(false)) c.SetBlank(); }
    public XlsAttr Attr { get { return new XlsAttr(this); } }

    internal static object Read(ICell c, CellType t)
    {
      switch (t)
      {
        case CellType.Numeric: return c.NumericCellValue;
        case CellType.String: return c.StringCellValue;
        case CellType.Boolean: return c.BooleanCellValue;
        case CellType.Error: return c.ErrorCellValue;
        default: return null;
      }
    }
    internal static void Write(ICell c, object v)
    {
      if (v == null || v is DBNull) c.SetBlank();
      else if (v is string) c.SetCellValue((string)v);
      else if (v is bool) c.SetCellValue((bool)v);
      else if (v is DateTime) c.SetCellValue((DateTime)v);
      else if (v is IConvertible && !(v is char)) c.SetCellValue(Convert.ToDouble(v));
      else c.SetCellValue(v.ToString());
    }
  }

  public class XlsAttr
  {
    private readonly XlsCell _r;
    private readonly XlsCreator _x;
    internal XlsAttr(XlsCell r) { _r = r; _x = r.X; }

    private static BorderStyle Line(xlLineStyle v) { return (BorderStyle)((int)v >> 24); }
    private static short Color(xlColor v) { return (short)((int)v + 7); }

    public xlColor BackColor
    {
      set
      {
        _x.Restyle(_r, "B" + (int)value, s =>
        {
          if (value == xlColor.xlNone) s.FillPattern = FillPattern.NoFill;
          else { s.FillForegroundColor = Color(value); s.FillPattern = FillPattern.SolidForeground; }
        });
      }
    }
    public xlLineStyle LineTop { set { _x.Restyle(_r, "T" + (int)value, s => s.BorderTop = Line(value)); } }
    public xlLineStyle LineBottom { set { _x.Restyle(_r, "D" + (int)value, s => s.BorderBottom = Line(value)); } }
    public xlLineStyle LineLeft { set { _x.Restyle(_r, "L" + (int)value, s => s.BorderLeft = Line(value)); } }
    public xlLineStyle LineRight { set { _x.Restyle(_r, "R" + (int)value, s => s.BorderRight = Line(value)); } }
    public double FontPoint { set { _x.Refont(_r, "P" + value, f => f.FontHeightInPoints = value); } }
    public xlColor FontColor
    {
      set { _x.Refont(_r, "C" + (int)value, f => f.Color = value == xlColor.xlNone ? HSSFColor.Automatic.Index : Color(value)); }
    }
    public xlPosHorz PosHorz
    {
      set
      {
        var a = new[] { HorizontalAlignment.General, HorizontalAlignment.Left, HorizontalAlignment.Center, HorizontalAlignment.Right, HorizontalAlignment.Fill };
        _x.Restyle(_r, "H" + (int)value, s => s.Alignment = value >= 0 && (int)value < a.Length ? a[(int)value] : HorizontalAlignment.General);
      }
    }
    public xlPosVert PosVert
    {
      set
      {
        var a = new[] { VerticalAlignment.Top, VerticalAlignment.Center, VerticalAlignment.Bottom };
        _x.Restyle(_r, "V" + (int)value, s => s.VerticalAlignment = value >= 0 && (int)value < a.Length ? a[(int)value] : VerticalAlignment.Bottom);
      }
    }
    public string Format { set { _x.Restyle(_r, "F" + value, s => s.DataFormat = _x.Book.CreateDataFormat().GetFormat(value)); } }
    // セル結合
    public bool Joint
    {
      set
      {
        var a = new CellRangeAddress(_r.R1, _r.R2, _r.C1, _r.C2);
        _x.DropMerges(a);
        if (value && a.NumberOfCells > 1) _r.S.AddMergedRegion(a);
      }
    }
    public bool Fit { set { _x.Restyle(_r, "S" + value, s => s.ShrinkToFit = value); } }
    public bool OverReturn { set { _x.Restyle(_r, "W" + value, s => s.WrapText = value); } }
  }
}
