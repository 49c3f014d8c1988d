using System;
using System.Runtime.InteropServices;
using System.Reflection;
namespace Belsara.ExcelLateBinding {
    /// <summary>
    /// 条件付き書式を表す
    /// </summary>
    public class FormatCondition: IDisposable {
        /// <summary>
        /// Owns the condition reference handed to the constructor. Dispose releases it, after which
        /// every member throws NullReferenceException.
        /// </summary>
        protected bool _disposed = false;
        protected object _excelObject;

        /// <summary>
        /// Values are the application's numeric constants and are not sequential, e.g. xlGreater 5,
        /// xlLess 6, xlGreaterEqual 7. Declaration order does not matter, but no value may change.
        /// </summary>
        public enum XlFormatConditionOperator
        {
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlBetween = 1,
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlNotBetween = 2,
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlEqual = 3,
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlNotEqual = 4,
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlGreater = 5,
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlGreaterEqual = 7,
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlLess = 6,
            /// <summary>
            /// 戻り値型: int 
            /// </summary>
            xlLessEqual = 8,
        }
        // 概要:
        //     The type of the condition.
        public enum XlFormatConditionType
        {
            // 説明:
            //     セルの値に基づく。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on cell value.
            xlCellValue = 1,
            //
            // 説明:
            //     数式に基づく。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on a formula.
            xlExpression = 2,
            //
            // 説明:
            //     カラー スケールに基づく。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on color scale.
            xlColorScale = 3,
            //
            // 説明:
            //     データ バーに基づく。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     xlDatabar
            xlDatabar = 4,
            //
            // 説明:
            //     上位/下位ルールに基づく。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on the top or bottom 10 rule.
            xlTop10 = 5,
            //
            // 説明:
            //     アイコンセットが該当します。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on the Icon Set.
            XlIconSet = 6,
            //
            // 説明:
            //     選択的範囲は重複値と、一意な値の書式を強調表示できます。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on Unique values.
            xlUniqueValues = 8,
            //
            // 説明:
            //     選択する範囲の書式合致するテキストは強調表示。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on Text.
            xlTextString = 9,
            //
            // 説明:
            //     選択的範囲は空のセルは書式に強調表示。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on blanks.
            xlBlanksCondition = 10,
            //
            // 説明:
            //     期間に基づく。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on a time period.
            xlTimePeriod = 11,
            //
            // 説明:
            //     選択的範囲は平均より小さい値と、平均よりも、指定された標準偏差ことの値を閲覧されて下さい。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on above averge.
            xlAboveAverageCondition = 12,
            //
            // 説明:
            //     空白以外のセルに基づく。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     xlNoBlanksCondition
            xlNoBlanksCondition = 13,
            //
            // 説明:
            //     エラーの値は強調表示は範囲内のセルを閲覧されて下さい。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on Errors.
            xlErrorsCondition = 16,
            //
            // 説明:
            //     書式はエラーが含まれていない値は範囲内のセルを強調表示してください。
            //
            // 戻り値型: int
            //
            // 注釈:
            //     The condition is based on Non-errors.
            xlNoErrorsCondition = 17,
        }

        public FormatCondition(object formatConditionObj) {
            _excelObject = formatConditionObj;
        }

        public void Dispose() {
            Dispose(true);
            System.GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing) {
            if(_disposed == false) {
                if(disposing == true && _excelObject != null) {
                    // Release happens only on the explicit path. With disposing false the
                    // reference is just dropped.
                    ComObject.Release(_excelObject);
                }
                _excelObject = null;
                _disposed = true;
            }
        }

        /// <summary>
        /// フォント オブジェクト。
        /// </summary>
        /// <returns></returns>
        public Font Font() {
            // Each call returns a new Font wrapper with its own reference, which disposing this
            // condition does not release.
            var obj = _excelObject.GetType().InvokeMember("Font", BindingFlags.GetProperty, null, _excelObject, null);
            return new Font(obj);
        }
        /// <summary>
        /// 表示形式。
        /// </summary>
        public object NumberFormat {
            // Passed through as object, with no conversion in either direction.
            get {
                return _excelObject.GetType().InvokeMember("NumberFormat", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("NumberFormat", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }
        /// <summary>
        /// 値を参照する。
        /// </summary>
        public object StopIfTrue {
            get {
                return _excelObject.GetType().InvokeMember("StopIfTrue", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("StopIfTrue", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        public FormatCondition.XlFormatConditionType Type {
            get {
                // The direct cast needs a boxed Int32. A number not declared in the enum, such as
                // 7, still casts without error.
                var obj = _excelObject.GetType().InvokeMember("Type", BindingFlags.GetProperty, null, _excelObject, null);
                return (FormatCondition.XlFormatConditionType)obj;
            }
        }
        /// <summary>
        /// 書式ルールが適用される範囲。
        /// </summary>
        public Range AppliesTo {
            get {
                // Each get returns a new Range wrapper holding its own reference. Interior below
                // works the same way.
                var obj = _excelObject.GetType().InvokeMember("AppliesTo", BindingFlags.GetProperty, null, _excelObject, null);
                return new Range(obj);
            }
        }

        public Interior Interior {
            get {
                var obj = _excelObject.GetType().InvokeMember("Interior", BindingFlags.GetProperty, null, _excelObject, null);
                return new Interior(obj);
            }
        }

        public string Formula1 {
            get {
                // A value that is not a string makes the cast throw InvalidCastException, while
                // null passes through.
                object obj = _excelObject.GetType().InvokeMember("Formula1", BindingFlags.GetProperty, null, _excelObject, null);
                return (string)obj;
            }
        }

        public void Modify(XlFormatConditionType type,object formura1=null) {
            // The operator is always sent as xlEqual whatever the type. A formura1 left at its
            // default goes out as null in third place.
            object[] args = { type,FormatCondition.XlFormatConditionOperator.xlEqual, formura1 };
            _excelObject.GetType().InvokeMember("Modify", BindingFlags.InvokeMethod, null, _excelObject, args);
        }

        /// <summary>
        /// 書式条件を削除する。
        /// </summary>
        public void Delete() {
            // Removes the rule in the workbook but keeps the reference, so Dispose is still
            // needed.
            _excelObject.GetType().InvokeMember("Delete", BindingFlags.InvokeMethod, null, _excelObject, null);
        }
    }
}
