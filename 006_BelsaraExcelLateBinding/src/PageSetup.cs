/*
 * Exposes a worksheet's print settings through late binding: each property reads or writes the
 * Excel property of the same name by reflection. Margins are converted at the boundary, so callers
 * work in millimetres while Excel receives points, using a fixed factor of 0.35 mm per point.
 * Orientation and paper size travel as plain integers. A paper size is sent only when the default
 * printer lists a paper with the same raw kind number. BlackAndWhite keeps its own copy for
 * reading. Dispose releases the COM reference, after which every member fails because the wrapped
 * object is null.
 */
using System;
using System.Drawing.Printing;
using System.Runtime.InteropServices;
using System.Reflection;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// 印刷物に関して
    /// </summary>
    public class PageSetup:IDisposable
    {
        protected bool _disposed = false;
        protected object _excelObject;

        /// <summary>
        /// Backing value for BlackAndWhite's getter. It starts false and is never read from Excel,
        /// so it shows only what was set through this wrapper.
        /// </summary>
        protected bool _blackAndWhite;
        /// <summary>
        /// The extra names are aliases with the same numbers, so Landscape, xllandscape and
        /// Landscape_Orientation all send 2. Converting such a value back to text may yield any of
        /// its names.
        /// </summary>
        public enum PageOrientation
        {
            xlPortrait = 1,
            xllandscape = 2
            , Portrait_Orientation = xlPortrait, Landscape = xllandscape, Landscape_Orientation = xllandscape
        }
        /// <summary>
        /// These numbers are both sent to Excel and compared with the printer's raw paper kinds in
        /// IsPaperSizeSupported, so a new member needs a value that means the same size in both
        /// places. A4 and A4_Paper are aliases of 9, and A3 and A3_Paper are aliases of 8.
        /// </summary>
        public enum PaperSizeEnum
        {
            xlPaperA3 = 8,
            xlPaperA4 = 9,
            xlPaperA4small = 10,
            xlPaperA5 = 11,
            xlPaperB4 = 12
            , xlPaperB5 = 13
            , A3 = xlPaperA3, A3_Paper = xlPaperA3, A4 = xlPaperA4, A4_Paper = xlPaperA4
        }
        /// <summary>
        /// The object is stored as given with no check of its kind, so a wrong object only shows up
        /// as a reflection error on first member access.
        /// </summary>
        public PageSetup(object pageSetupObj)
        {
            _excelObject = pageSetupObj;
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (_disposed == false)
            {
                if (disposing == true && _excelObject != null)
                {
                    ComObject.Release(_excelObject);
                }

                _excelObject = null;
                _disposed = true;
            }
        }

        /// <summary>
        ///mmをポイントに変換する
        /// </summary>
        private double MMetersToPoints(double mmetersValue)
        {

            // Divides by 0.35 mm per point: for example, 20 mm becomes 20 / 0.35 ≈ 57.14 points.
            return mmetersValue / 0.35;
        }

        /// <summary>
        /// ポイントをmmに変換する
        /// </summary>
        private double PointsToMMeters(double pointsValue)
        {
            // Inverse of MMetersToPoints: 72 points × 0.35 = 25.2 mm, and 57.14 points maps back
            // to about 20 mm. A value that is written and then read returns close to what was set.
            return pointsValue * 0.35;
        }
        /// <summary>
        /// 左のヘッダー
        /// </summary>
        public string LeftHeader
        {
            // Every header and footer property forwards the string unchanged in both directions. A
            // null value is handed to Excel as it is.
            get
            {
                return (string)_excelObject.GetType().InvokeMember("LeftHeader", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("LeftHeader", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 中央のヘッダー
        /// </summary>
        public string CenterHeader
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("CenterHeader", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("CenterHeader", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 右のヘッダー
        /// </summary>
        public string RightHeader
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("RightHeader", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("RightHeader", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 左のフッター
        /// </summary>
        public string LeftFooter
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("LeftFooter", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("LeftFooter", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 中央のフッター
        /// </summary>
        public string CenterFooter
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("CenterFooter", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("CenterFooter", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 右のフッター
        /// </summary>
        public string RightFooter
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("RightFooter", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("RightFooter", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 左の余白
        /// </summary>
        public double LeftMargin
        {
            get
            {
                // Excel returns the margin in points as a boxed double, which must unbox as
                // exactly double. It is then turned into millimetres, so 54 points reads as 18.9
                // mm.
                return PointsToMMeters((double)_excelObject.GetType().InvokeMember("LeftMargin", BindingFlags.GetProperty, null, _excelObject, null));
            }
            set
            {
                // The caller's millimetres become points before the call, so 15 mm is sent as
                // about 42.86 points. The same conversion applies to every margin below, including
                // the header and footer margins.
                object[] args = { MMetersToPoints(value) };
                _excelObject.GetType().InvokeMember("LeftMargin", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 右の余白
        /// </summary>
        public double RightMargin
        {
            get
            {
                return PointsToMMeters((double)_excelObject.GetType().InvokeMember("RightMargin", BindingFlags.GetProperty, null, _excelObject, null));
            }
            set
            {
                object[] args = { MMetersToPoints(value) };
                _excelObject.GetType().InvokeMember("RightMargin", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 上部余白
        /// </summary>
        public double TopMargin
        {
            get
            {
                return PointsToMMeters((double)_excelObject.GetType().InvokeMember("TopMargin", BindingFlags.GetProperty, null, _excelObject, null));
            }
            set
            {
                object[] args = { MMetersToPoints(value) };
                _excelObject.GetType().InvokeMember("TopMargin", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 下部余白
        /// </summary>
        public double BottomMargin
        {
            get
            {
                return PointsToMMeters((double)_excelObject.GetType().InvokeMember("BottomMargin", BindingFlags.GetProperty, null, _excelObject, null));
            }
            set
            {
                object[] args = { MMetersToPoints(value) };
                _excelObject.GetType().InvokeMember("BottomMargin", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// ヘッダー余白
        /// </summary>
        public double HeaderMargin
        {
            get
            {
                return PointsToMMeters((double)_excelObject.GetType().InvokeMember("HeaderMargin", BindingFlags.GetProperty, null, _excelObject, null));
            }
            set
            {
                object[] args = { MMetersToPoints(value) };
                _excelObject.GetType().InvokeMember("HeaderMargin", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// フッター余白
        /// </summary>
        public double FooterMargin
        {
            get
            {
                return PointsToMMeters((double)_excelObject.GetType().InvokeMember("FooterMargin", BindingFlags.GetProperty, null, _excelObject, null));
            }
            set
            {
                object[] args = { MMetersToPoints(value) };
                _excelObject.GetType().InvokeMember("FooterMargin", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        ///  ページズーム値-印刷物に出力ページのサイズ変更する割合を百分率で表す。
        /// </summary>
        public object Zoom
        {
            get
            {
                // Passed as object in both directions with no conversion. The caller's value type
                // reaches Excel unchanged, and Excel's returned type reaches the caller unchanged.
                return _excelObject.GetType().InvokeMember("Zoom", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("Zoom", BindingFlags.SetProperty, null, _excelObject, args);
            }

        }

        /// <summary>
        /// 印刷物を1ページ中に1ページ分の高さに印刷するように拡張変更するのに必要なページ数
        /// </summary>
        public object FitToPagesTall
        {
            get
            {
                // FitToPagesTall and FitToPagesWide also forward an untyped value, so nothing
                // about it is checked here.
                return _excelObject.GetType().InvokeMember("FitToPagesTall", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("FitToPagesTall", BindingFlags.SetProperty, null, _excelObject, args);
            }

        }

        /// <summary>
        /// 印刷物を1ページ中に1ページ分の幅で印刷するように拡大/縮小するのに必要なページ数
        /// </summary>
        public object FitToPagesWide
        {
            get
            {
                return _excelObject.GetType().InvokeMember("FitToPagesWide", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("FitToPagesWide", BindingFlags.SetProperty, null, _excelObject, args);
            }

        }

        /// <summary>
        /// 印刷ページの印刷方向
        /// </summary>
        public PageOrientation Orientation
        {
            get
            {
                var res = _excelObject.GetType().InvokeMember("Orientation", BindingFlags.GetProperty, null, _excelObject, null);
                // Convert.ToInt32 accepts whichever numeric type the COM call boxes, so the enum
                // cast does not depend on the exact boxed type. A number with no named member
                // still casts without error.
                return (PageOrientation)Convert.ToInt32(res);
            }
            set
            {
                // The enum becomes a plain int so the late-bound call passes a number rather than
                // a .NET enum value.
                object[] args = { Convert.ToInt32(value) };
                _excelObject.GetType().InvokeMember("Orientation", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 印刷範囲
        /// </summary>
        public string PrintArea
        {
            get
            {
                // The range is an address string in both directions and is not parsed or checked
                // here.
                return (string)_excelObject.GetType().InvokeMember("PrintArea", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("PrintArea", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// タイトル行を、ページの上部にまたがって印刷する範囲
        /// </summary>
        public string PrintTitleRows
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("PrintTitleRows", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("PrintTitleRows", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// 印刷時に白黒セルで色を表示する場合はtrue
        /// </summary>
        public bool BlackAndWhite
        {
            get
            {
                return _blackAndWhite;
            }
            set
            {
                _blackAndWhite = value;
                object[] args = { value };
                // Both the local copy and Excel receive the value; the getter later returns only
                // the local copy.
                _excelObject.GetType().InvokeMember("BlackAndWhite", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// Checks only the printer that a newly created PrintDocument selects by default. No other
        /// printer's paper list is consulted, and the PrintDocument is not kept between checks.
        /// </summary>
        private bool IsPaperSizeSupported(PaperSizeEnum paperSizeID)
        {
            bool paperSizeSupported = false;
            PrintDocument pDoc = new PrintDocument();
            // プリンターが無いとき (Mono は一覧を読むと例外になる) は、どの用紙も対応外とする
            if (!pDoc.PrinterSettings.IsValid) return false;
            // Stops at the first paper whose RawKind equals the enum's number; for A4, any entry
            // with raw kind 9 counts as a match.
            foreach (PaperSize size in pDoc.PrinterSettings.PaperSizes)
            {
                if (size.RawKind == (int)paperSizeID)
                {
                    paperSizeSupported = true;
                    break;
                }
            }
            return paperSizeSupported;
        }
        /// <summary>
        /// 用紙サイズ
        /// </summary>
        public PaperSizeEnum PaperSize
        {
            get
            {
                // Excel's value goes through Convert.ToInt32, so any numeric boxing works. A size
                // outside the enum still comes back, as an unnamed enum value.
                return (PaperSizeEnum)Convert.ToInt32(_excelObject.GetType().InvokeMember("PaperSize", BindingFlags.GetProperty, null, _excelObject, null));
            }
            set
            {
                // When the default printer lacks the size, or no valid printer exists, the
                // assignment is dropped without an error and Excel keeps its current paper size.
                if (IsPaperSizeSupported(value))
                {
                    object[] args = { Convert.ToInt32(value) };
                    _excelObject.GetType().InvokeMember("PaperSize", BindingFlags.SetProperty, null, _excelObject, args);
                }
            }
        }

    }
}
