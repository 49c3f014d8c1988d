using System;
using System.Runtime.InteropServices;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// 入力規則のオブジェクトを表す
    /// </summary>
    public class Validation : IDisposable
    {
        #region メンバ
        /// <summary>
        /// Owns the reference passed to the constructor. Add and Delete are invoked on that object
        /// itself.
        /// </summary>
        protected bool _disposed = false;
        protected object _excelObject;
        #endregion

        #region 構造体・列挙定義
        /// <summary>
        /// Values are the application's constants, declared out of numeric order. Each number must
        /// stay, e.g. xlValidateInputOnly 0 and xlValidateCustom 7.
        /// </summary>
        public enum XlDVTypeEnum
        {
            /// <summary>
            /// 検証条件の値は数式あります
            /// </summary>
            xlValidateCustom = 7,

            /// <summary>
            /// 日付値を検証します
            /// </summary>
            xlValidateDate = 4,
            /// <summary>
            /// 数値を検証します
            /// </summary>
            xlValidateDecimal = 2,
            /// <summary>
            /// 検証条件を適用されません
            /// </summary>
            xlValidateInputOnly = 0,
            /// <summary>
            /// 検証値はリストの値の1つであること
            /// </summary>
            xlValidateList = 3,
            /// <summary>
            /// 検証値は文字列のサポートされている数が制限があること
            /// </summary>
            xlValidateTextLength = 6,
            /// <summary>
            /// 時刻値を検証します
            /// </summary>
            xlValidateTime = 5,
            /// <summary>
            /// 検証値は整数のみが含まれています
            /// </summary>
            xlValidateWholeNumber = 1
        }
        /// <summary>
        /// エラーメッセージのスタイル
        /// </summary>
        public enum XlDVAlertStyleEnum
        {
            /// <summary>
            /// 情報アイコンのメッセージボックス（入力は許可されます）
            /// </summary>
            xlValidAlertInformation = 3,
            /// <summary>
            /// 入力禁止停止アイコンのメッセージボックス
            /// </summary>
            xlValidAlertStop = 1,
            /// <summary>
            /// 警告アイコンのメッセージボックスを含む、[OK]と[キャンセル]ボタン
            /// </summary>
            xlValidAlertWarning = 2
        }
        /// <summary>
        /// 比較演算子を表す
        /// </summary>
        public enum XlFormatConditionOperatorEnum
        {
            /// <summary>
            /// 間
            /// </summary>
            xlBetween = 1,
            /// <summary>
            /// 等しい
            /// </summary>
            xlEqual = 3,
            /// <summary>
            /// より大きい
            /// </summary>
            xlGreater = 5,
            /// <summary>
            /// 以上
            /// </summary>
            xlGreaterEqual = 7,
            /// <summary>
            /// より小さい
            /// </summary>
            xlLess = 6,
            /// <summary>
            /// 以下
            /// </summary>
            xlLessEqual = 8,
            /// <summary>
            /// 間以外
            /// </summary>
            xlNotBetween = 2,
            /// <summary>
            /// 異なる
            /// </summary>
            xlNotEqual = 4
        }
        #endregion
        #region プロパティ
        /// <summary>
        /// Hands out the held reference without passing ownership. It reads null once the wrapper
        /// is disposed.
        /// </summary>
        public object ExcelObject { get { return this._excelObject; } }
        #endregion

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="rangeObj"></param>
        public Validation(object rangeObj)
        {
            _excelObject = rangeObj;
        }

        #region メソッド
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
                    // Only an explicit Dispose releases the reference. Otherwise it is simply
                    // dropped.
                    ComObject.Release(_excelObject);
                }

                _excelObject = null;
                _disposed = true;
            }
        }
        /// <summary>
        /// 検証条件を追加する
        /// </summary>
        /// <param name="XlDVType"></param>
        /// <param name="XlDVAlertStyle"></param>
        /// <param name="XlFormatConditionOperator"></param>
        /// <param name="Formula1"></param>
        /// <param name="Formula2"></param>
        public void Add(XlDVTypeEnum XlDVType, XlDVAlertStyleEnum XlDVAlertStyle, XlFormatConditionOperatorEnum XlFormatConditionOperator, string Formula1, string Formula2)
        {
            // Arguments are positional, so the order type, alert style, operator, then the two
            // formulas is what the application receives. A null formula goes out as null.
            object[] args = { XlDVType, XlDVAlertStyle, XlFormatConditionOperator, Formula1, Formula2 };
            _excelObject.GetType().InvokeMember("Add", System.Reflection.BindingFlags.InvokeMethod, null, _excelObject, args);
        }

        /// <summary>
        /// セル範囲に対する検証ルールを削除する
        /// </summary>
        public void Delete()
        {
            // Removes the rules from the cells but keeps the reference, so Dispose is still
            // needed.
            _excelObject.GetType().InvokeMember("Delete", System.Reflection.BindingFlags.InvokeMethod, null, _excelObject, null);
        }
        #endregion

    }
}
