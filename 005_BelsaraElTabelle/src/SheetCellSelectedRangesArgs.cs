/*
 * Event data holding the array of selected cell ranges; SheetCellClearCancelEventArgs builds on
 * it.
 */
using System;

using GrapeCity.Win.ElTabelleSheet;

namespace Belsara.ElTabelle
{
    #region SheetCellSelectedRangesArgs

    /// <summary>
    /// 選択されているすべてのセル範囲が含まれている配列値を保有するイベント引数
    /// </summary>
    [Serializable()]
    public class SheetCellSelectedRangesArgs : System.EventArgs
    {
        #region 定義 - 内部変数

        Range[] _selectedRanges;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetCellSelectedRangesArgsイベント引数
        /// </summary>
        /// <param name="selectedRanges"></param>
        public SheetCellSelectedRangesArgs(Range[] selectedRanges)
            : base()
        {
            // The array is stored by reference and exposed without a setter, so the property
            // returns this same array and its elements can still be replaced.
            _selectedRanges = selectedRanges;
        }

        #endregion

        #region プロパティ

        /// <summary>
        /// 選択されているすべてのセル範囲
        /// </summary>
        public Range[] SelectedRanges
        {
            get { return _selectedRanges; }
        }
        #endregion
    }

    #endregion
}
