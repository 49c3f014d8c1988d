/*
 * Event data for clearing cells: the selected ranges inherited from SheetCellSelectedRangesArgs,
 * plus a Cancel flag that handlers can set for the code raising the event to read.
 */
using System;

using GrapeCity.Win.ElTabelleSheet;

namespace Belsara.ElTabelle
{
    /// <summary>
    /// セルクリア (キャンセル情報付き)
    /// </summary>
    [Serializable()]
    public class SheetCellClearCancelEventArgs : SheetCellSelectedRangesArgs
    {
        #region 定義 - 内部変数

        /// <summary>
        /// Starts with the value given to the constructor and can be changed by any handler.
        /// </summary>
        bool _cancel;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetCellClearCancelEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="selectedRanges">選択セル範囲配列</param>
        /// <param name="cancel">クリアキャンセル情報</param>
        public SheetCellClearCancelEventArgs(Range[] selectedRanges, bool cancel)
            : base(selectedRanges)
        {
            _cancel = cancel;
        }
        #endregion

        #region プロパティ

        /// <summary>
        /// キャンセル情報
        /// </summary>
        public bool Cancel
        {
            get { return _cancel; }
            set { _cancel = value; }
        }
        #endregion
    }
}
