/*
 * Row event data with a cancel flag, and a subclass for the query-delete event that adds an alert
 * text. The affected rows come from SheetRowsEventArgs, while the flag and the text are writable
 * so handlers can set them for the raiser to read.
 */
using System;

namespace Belsara.ElTabelle
{
    #region SheetRowsCancelEventArgs

    /// <summary>
    /// 行キャンセル情報付きイベント
    /// </summary>
    [Serializable()]
    public class SheetRowsCancelEventArgs : SheetRowsEventArgs
    {
        #region 定義 - 内部変数

        /// <summary>
        /// Set from the constructor argument; handlers can change it afterwards.
        /// </summary>
        bool _cancel;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetRowsCancelEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="rows">行</param>
        /// <param name="cancel">行削除キャンセル情報</param>
        public SheetRowsCancelEventArgs(SheetRows rows, bool cancel)
            : base(rows)
        { _cancel = cancel; }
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
    #endregion

    #region SheetRowsQueryDeleteEventArgs

    /// <summary>
    /// 行削除確認後イベントデータ
    /// </summary>
    [Serializable()]
    public class SheetRowsQueryDeleteEventArgs : SheetRowsCancelEventArgs
    {
        #region 定義 - 内部変数

        /// <summary>
        /// Starts as an empty string, which the constructor then replaces with its argument.
        /// </summary>
        string _alertText = "";

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetRowsQueryDeleteEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="rows">行</param>
        /// <param name="cancel">行削除キャンセル情報</param>
        /// <param name="alertText">警告テキスト</param>
        public SheetRowsQueryDeleteEventArgs(SheetRows rows, bool cancel, string alertText)
            : base(rows, cancel)
        { _alertText = alertText; }
        #endregion

        #region プロパティ

        /// <summary>
        /// 警告テキスト
        /// </summary>
        public string AlertText
        {
            // Writable, so a handler can replace the text given at construction.
            get { return _alertText; }
            set { _alertText = value; }
        }
        #endregion
    }
#endregion
}
