/*
 * Enums give Excel's constants typed names. Each value must stay exactly as listed, because it is
 * passed on as the number Excel expects, and SheetPosition chooses whether a sheet goes before or
 * after the reference sheet.
 */
namespace Belsara.ExcelLateBinding
{
    // Excel の定数 (値は Excel の定義どおり、このライブラリと本体が使う名前だけ)
    public enum XlBorderWeight { xlHairline = 1, xlThin = 2, xlMedium = -4138 }

    public enum XlLineStyle { xlContinuous = 1, xlDouble = -4119, xlLineStyleNone = -4142 }

    // 塗りつぶしのパターン。xl* と xlMask* は同じ値の別名
    public enum XlMaskStyle
    {
        xlPatternNone = -4142, xlPatternSolid = 1, xlPatternLightHorizontal = 11, xlPatternLightVertical = 12,
        xlPatternLightDown = 13, xlPatternLightUp = 14, xlPatternGrid = 15, xlPatternCrissCross = 16,
        /// <summary>
        /// Several names share one value, for example xlPatternNone and xlNone, or
        /// xlPatternCrissCross and xlLightTrellis. Enum.ToString and the debugger show only one
        /// name for such a value, and a switch cannot list both names as separate cases.
        /// </summary>
        xlNone = -4142, xlSolid = 1, xlHorizontal = -4128, xlVertical = -4166, xlUp = -4162, xlDown = -4121, xlChecker = 9, xlLightTrellis = 16,
        xlMaskNone = xlNone, xlMaskSolid = xlSolid, xlMaskHorizontal = xlHorizontal, xlMaskVertical = xlVertical,
        xlMaskUp = xlUp, xlMaskDark = xlDown, xlMaskGrid = xlPatternGrid, xlMaskCross = xlPatternCrissCross
    }

    public enum XlTriState { }

    public enum XlHorizontalAlignment { xlHAlignCenter = -4108, xlHAlignLeft = -4131, xlHAlignRight = -4152 }

    public enum XlVerticalAlignment { xlVAlignBottom = -4107, xlVAlignCenter = -4108, xlVAlignTop = -4160 }

    public enum XlWindowView { xlNormalView = 1, xlPageBreakPreview = 2 }

    public enum XlFixedFormatType { xlTypePDF = 0 }

    public enum XlFixedFormatQuality { xlQualityStandard = 0 }

    // シートを基準のシートの前に置くか後に置くか
    public enum SheetPosition { Before, After }
}
