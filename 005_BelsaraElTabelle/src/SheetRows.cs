using System;
using System.Collections.Generic;

namespace Belsara.ElTabelle
{
    /// <summary>
    /// シートの行
    /// <br>複数行にも対応できます。</br>
    /// </summary>
    [Serializable()]
    public class SheetRows : System.Collections.IEnumerable
    {
        #region 定義 - IEnumerator

        /// <summary>
        /// The rows are kept in ascending order; every Add sorts the list again.
        /// </summary>
        private List<int> _items = new List<int>();

        #endregion

        #region コンストラクタ

        /// <summary>
        /// コンストラクタ
        /// </summary>
        public SheetRows()
        { }

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="startRow">開始行</param>
        /// <param name="endRow">終了行</param>
        public SheetRows(int startRow, int endRow)
            : base()
        {
            Add(startRow, endRow);
        }
        #endregion

        #region プロパティ

        /// <summary>
        /// 行数
        /// </summary>
        public int Count
        {
            get { return _items.Count; }
        }
        #endregion

        #region メソッド - IEnumerator

        /// <summary>
        /// GetEnumerator
        /// </summary>
        /// <returns>保持するデータを返すEnumerator</returns>
        public System.Collections.IEnumerator GetEnumerator()
        {
            return (System.Collections.IEnumerator)_items.GetEnumerator();
        }

        /// <summary>
        /// インデックスによる値取得
        /// </summary>
        /// <param name="index">indexオブジェクト</param>
        /// <returns>行</returns>
        public int this[int index]
        {
            get { return _items[index]; }
        }

        /// <summary>
        /// 行追加
        /// </summary>
        /// <param name="row">行</param>
        public void Add(int row)
        {
            // Duplicates are kept; adding a row that is already in the list stores it twice.
            _items.Add(row);

            //行を昇順にソートする
            _items.Sort();
        }

        /// <summary>
        /// 行追加
        /// </summary>
        /// <param name="startRow">開始行</param>
        /// <param name="endRow">終了行</param>
        public void Add(int startRow, int endRow)
        {
            // Both ends are included; if startRow is greater than endRow nothing is added, but the
            // list is still sorted.
            for (int row = startRow; row <= endRow; row++)
            {
                _items.Add(row);
            }

            //行を昇順にソートする
            _items.Sort();
        }

        #endregion


    }
}
