/*
 * Event data for pasting text into cells. SheetCellPasteEventArgs carries the two-dimensional
 * array of strings to paste, and SheetCellPasteCancelEventArgs adds a writable Cancel flag; the
 * latter is what SheetCellPastingEventHandler receives.
 */
using System;

using GrapeCity.Win.ElTabelleSheet;

namespace Belsara.ElTabelle
{
    #region SheetCellPasteEventArgs

    /// <summary>
    /// SheetCellPastingイベントおよびSheetCellPastedイベントに提供されるデータとメソッドを定義します。
    /// </summary>
    [Serializable()]
    public class SheetCellPasteEventArgs : System.EventArgs
    {
        #region 定義 - 内部変数

        string[,] _matrixTexts;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetCellPasteEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="matrixTexts">貼り付ける文字列の配列</param>
        public SheetCellPasteEventArgs(string[,] matrixTexts)
            : base()
        {
            // The array reference is stored, not copied, so a handler that changes its elements
            // changes the texts seen by whoever passed the array in.
            _matrixTexts = matrixTexts;
        }

        #endregion

        #region プロパティ

        /// <summary>
        /// 貼り付ける文字列の配列を取得します。
        /// </summary>
        public string[,] MatrixTexts
        {
            // Only the reference is read-only; the elements of the returned array remain writable.
            get { return _matrixTexts; }
        }
        #endregion
    }
    #endregion

    #region SheetCellPasteCancelEventArgs

    /// <summary>
    /// SheetCellPastingイベントに提供されるデータとメソッドを定義します。
    /// </summary>
    [Serializable()]
    public class SheetCellPasteCancelEventArgs : SheetCellPasteEventArgs
    {
        #region 定義 - 内部変数

        bool _cancel;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetCellPasteCancelEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="matrixTexts">貼り付ける文字列の配列</param>
        /// <param name="cancel">イベントをキャンセルするかどうかを示す値</param>
        public SheetCellPasteCancelEventArgs(string[,] matrixTexts, bool cancel)
        : base(matrixTexts)
        {
            // Cancel starts from the constructor argument, and handlers may overwrite it.
            _cancel = cancel;
        }

        #endregion

        #region プロパティ

        /// <summary>
        /// イベントをキャンセルするかどうかを示す値 を取得します。
        /// </summary>
        public bool Cancel
        {
            get { return _cancel; }
            set { _cancel = value; }
        }
        #endregion
    }
    #endregion

}
