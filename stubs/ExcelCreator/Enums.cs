// ExcelCreator (列挙型) の代替: 呼び出し側が書く名前だけを置く。同じ意味の別名は同じ値。
namespace ExcelCreator
{
  // 罫線: 最上位バイトが NPOI の BorderStyle (1 細線, 2 中線, 3 破線, 4 点線, 6 二重線)
  public enum xlLineStyle
  {
    xlNone = 0, NONE = 0, LineNone = 0,
    xlThin = 1 << 24, SOLID = 1 << 24, DEF = 1 << 24, xlLine = 1 << 24, xlContinuous = 1 << 24, LineBottomThin = 1 << 24,
    MEDIUM = 2 << 24, xlMedium = 2 << 24,
    LineBottomDash = 3 << 24, xlDash4 = 4 << 24, xlLineDouble = 6 << 24,
  }
  public enum xlPosHorz { xlPosHorzDefault = 0, xlPosLeft = 1, xlPosHorzLeft = 1, xlLeft = 1, xlPosCenter = 2, xlPosHorzRight = 3, xlPosHorzRepeat = 4 }
  public enum xlPosVert { pvTop = 0, xlTop = 0, rvCenter = 1, PosVertCenter = 1, JOINT_BOTTOM = 2 }
  // 色: 0 はなし (背景なし・文字は自動)、n はパレットの n 番 (NPOI の色番号 n + 7)
  public enum xlColor { xlNone = 0, xlColor10 = 9, xlColor11 = 10, Light_Gray = 15, xlColor23 = 22, xlColor28 = 27 }
  public enum xlClearMode { xlValue }
  // 0 以外は失敗 (-1)
  public enum xlErrorNo { xlOkay = 0, ecNoError = 0 }
}
