/*
 * Base event data for row events: the affected rows as a SheetRows, and a DefaultCommand flag that
 * starts true and can be switched off by a handler.
 */
using System;

namespace Belsara.ElTabelle
{
    #region SheetRowsEventArgs

    /// <summary>
    /// 行情報付きイベント
    /// </summary>
    [Serializable()]
    public class SheetRowsEventArgs : System.EventArgs
    {
        #region 定義 - 内部変数

        /// <summary>
        /// This initial empty SheetRows is replaced by the constructor's argument.
        /// </summary>
        SheetRows _rows = new SheetRows();

        bool _defaultCommand = true;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetRowsEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="rows">行</param>
        public SheetRowsEventArgs(SheetRows rows)
            : base()
        { _rows = rows; }
        #endregion

        #region プロパティ

        /// <summary>
        /// 行
        /// </summary>
        public SheetRows Rows
        {
            // Only the reference is read-only; the SheetRows it returns still accepts Add calls.
            get { return _rows; }
        }

        /// <summary>
        /// 既定の処理を行うかどうか
        /// </summary>
        public bool DefaultCommand
        {
            get { return _defaultCommand; }
            set { _defaultCommand = value; }
        }
        #endregion
    }
    #endregion
}
