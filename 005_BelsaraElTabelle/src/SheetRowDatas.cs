/*
 * Row event data with attached per-row objects for copying and pasting. SheetRowDatasEventArgs
 * adds a replaceable object array to the rows from SheetRowsEventArgs and can report whether any
 * entry is non-null or of an exact given type. SheetRowDatasAndCancelEventArgs adds a writable
 * Cancel flag on top.
 */
using System;

namespace Belsara.ElTabelle
{
    #region SheetRowDatasEventArgs

    /// <summary>
    /// 行のデータ付きイベント。コピー貼り付け用を想定しています。
    /// </summary>
    [Serializable()]
    public class SheetRowDatasEventArgs : SheetRowsEventArgs
    {
        #region 定義 - 内部変数

        object[] _datas;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetRowDatasEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="rows">行</param>
        /// <param name="datas">行データ</param>
        public SheetRowDatasEventArgs(SheetRows rows, object[] datas)
            : base(rows)
        { _datas = datas; }
        #endregion

        #region メソッド

        /// <summary>
        /// 行データがあり場合はtrueを返します。
        /// </summary>
        /// <returns>行データ有無</returns>
        public bool IsDatas()
        {
            // Returns true at the first non-null entry; an empty array or one holding only nulls
            // gives false.
            bool result = false;

            for (int wkIndex = 0; wkIndex < _datas.Length; wkIndex++)
            {
                if (_datas[wkIndex] != null)
                {
                    result = true;
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// 指定された型のデータを持っているかどうかのチェック
        /// </summary>
        /// <param name="type">型</param>
        /// <returns></returns>
        public bool Contains(System.Type type)
        {
            bool result = false;

            for (int wkIndex = 0; wkIndex < _datas.Length; wkIndex++)
            {
                // The type test is exact, so an entry of a derived type does not match its base
                // type.
                if (_datas[wkIndex] != null &&
                        _datas[wkIndex].GetType() == type)
                {
                    result = true;
                    break;
                }
            }

            return result;
        }
        #endregion

        #region プロパティ

        /// <summary>
        /// 行データ
        /// </summary>
        public object[] Datas
        {
            // Setting Datas replaces the whole array, and later IsDatas and Contains calls check
            // the new one.
            get { return _datas; }
            set { _datas = value; }
        }
        #endregion
    }
    #endregion

    #region SheetRowDatasAndCancelEventArgs

    /// <summary>
    /// 行のデータ付きイベントおよびキャンセル情報付き。貼り付け用を想定しています。
    /// </summary>
    [Serializable()]
    public class SheetRowDatasAndCancelEventArgs : SheetRowDatasEventArgs
    {
        #region 定義 - 内部変数

        bool _cancel;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// SheetRowDatasEventArgsクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="rows">行</param>
        /// <param name="datas">行データ</param>
        public SheetRowDatasAndCancelEventArgs(SheetRows rows, object[] datas, bool cancel)
            : base(rows, datas)
        { _cancel = cancel; }
        #endregion

        #region プロパティ

        /// <summary>
        /// キャンセル情報
        /// </summary>
        public bool Cancel
        {
            // Cancel starts from the constructor argument, and handlers may set it.
            get { return _cancel; }
            set { _cancel = value; }
        }
        #endregion
    }
    #endregion
}
