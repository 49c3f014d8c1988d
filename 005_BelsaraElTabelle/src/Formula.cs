/*
 * Evaluates a spreadsheet-style expression text and keeps the outcome as a string together with an
 * error kind. Setting FormulaText runs Calc, which evaluates the text on one 1x1 sheet shared by
 * every Formula instance, rounds the number by the chosen mode at the chosen decimal places, then
 * checks it against MinValue and MaxValue. Error results from the sheet are classified through its
 * ERRORTYPE function, and an exception from the evaluation itself becomes その他 with the value
 * #ERROR. Saved turns false whenever the text changes, while Import copies stored results from
 * another Formula without recalculating.
 */
using System;

using GrapeCity.Win.ElTabelleSheet;
using Belsara.Utilitys;

namespace Belsara.ElTabelle
{
    /// <summary>
    /// 計算式オブジェクトです。
    /// </summary>
    [Serializable()]
    public class Formula
    {
        #region 定義

        /// <summary>
        /// 計算エリア
        /// <br>別のエリアで計算式を手入力しないように、NonSeriarizedにしています。</br>
        /// </summary>
        [NonSerialized]
        private readonly static Sheet _elTabelleSheet = new Sheet(1, 1);

        /// <summary>
        /// 計算結果の小数桁数
        /// </summary>
        private int _decimals;

        /// <summary>
        /// 小数点以下の端数処理区分
        /// </summary>
        private FormulaFractionTypes _fractionType;

        /// <summary>
        /// 計算結果の最小値
        /// </summary>
        private decimal _minValue;

        /// <summary>
        /// 計算結果の最大値
        /// </summary>
        private decimal _maxValue;

        /// <summary>
        /// 計算エラー区分
        /// </summary>
        private FormulaErrorTypes _errorType;

        /// <summary>
        /// 計算式テキスト
        /// </summary>
        private string _formulaText = "";

        /// <summary>
        /// 計算結果の値
        /// </summary>
        private string _value = "";

        /// <summary>
        /// >保存済み
        /// </summary>
        private bool _saved = true;

        #endregion

        #region コンストラクタ

        /// <summary>
        /// Formulaクラスのインスタンスを初期化します。
        /// </summary>
        public Formula(int decimals, FormulaFractionTypes fractionType,
                            decimal minValue, decimal maxValue)
        {
            // Only the rounding and range settings are set here; Calc has not run yet, so the
            // value is empty and ErrorType holds its default, None.
            _decimals = decimals;
            _fractionType = fractionType;
            _minValue = minValue;
            _maxValue = maxValue;
        }


        #endregion

        #region プロパティ

        /// <summary>
        /// ElTabelleSheet
        /// </summary>
        public Sheet ElTabelleSheet
        {
            // Every instance returns the same static sheet, so anything done to it affects the
            // evaluation of all formulas.
            get { return _elTabelleSheet; }
        }

        /// <summary>
        /// 小数桁数
        /// </summary>
        public int Decimals
        {
            get { return _decimals; }
            set { _decimals = value; }
        }

        /// <summary>
        /// 小数点以下の端数処理区分
        /// </summary>
        public FormulaFractionTypes FractionType
        {
            get { return _fractionType; }
            set { _fractionType = value; }
        }

        /// <summary>
        /// 計算結果の最小値
        /// </summary>
        public decimal MinValue
        {
            get { return _minValue; }
            set { _minValue = value; }
        }

        /// <summary>
        /// 計算結果の最大値
        /// </summary>
        public decimal MaxValue
        {
            get { return _maxValue; }
            set { _maxValue = value; }
        }

        /// <summary>
        /// 計算式テキスト
        /// </summary>
        public string FormulaText
        {
            get { return _formulaText; }
            set
            {
                // An unchanged text neither recalculates nor clears Saved; a change recalculates
                // first and then marks the formula unsaved. Changing Decimals, FractionType or the
                // limits does not recalculate by itself.
                if (_formulaText != value)
                {
                    _formulaText = value;
                    Calc();

                    _saved = false;
                }
            }
        }

        #endregion

        #region メソッド

        /// <summary>
        /// 計算を実行します。
        /// </summary>
        protected void Calc()
        {
            // Text that is empty or only whitespace skips evaluation and leaves Value as an empty
            // string with ErrorType None.
            _errorType = FormulaErrorTypes.None;
            string value = "";

            //空でないとき
            if (_formulaText.Trim().Length > 0)
            {

                try
                {
                    // The text is prefixed with "=" so the sheet evaluates it as a formula; an
                    // exception here sets その他, which later turns the value into #ERROR.
                    value = _elTabelleSheet.CalculateExpression("=" + _formulaText).ToString();
                }
                catch
                { _errorType = FormulaErrorTypes.その他; }

                //エラーが起こっていないか
                if (_errorType == FormulaErrorTypes.None)
                {

                    //エラーではないか
                    if (value.Substring(0, 1) != "#")
                    {
                        // Reached only when the result text does not begin with "#"; it is
                        // converted to decimal so the rounding and the range checks can work on
                        // it.
                        decimal d = ConvertValue.ToDecimal(value);

                        //エラーが起こらない場合は端数処理を行います。

                        switch (_fractionType)
                        {
                            //四捨五入
                            case FormulaFractionTypes.四捨五入:

                                // Midpoints round away from zero, e.g. 2.345 at 2 decimals gives
                                // 2.35 and -2.345 gives -2.35.
                                d = Math.Round(d, _decimals, MidpointRounding.AwayFromZero);

                                break;

                            //切り捨て
                            case FormulaFractionTypes.切り捨て:

                                //挙動が不安定なので、このようにさせました。
                                decimal a = (decimal)Math.Pow(10, _decimals);
                                // Scaling by 10 to the power of the decimals, truncating and
                                // scaling back cuts toward zero: 1.239 at 2 decimals becomes
                                // 123.9, then 123, then 1.23, and -1.239 becomes -1.23.
                                d *= a;
                                d = Math.Truncate(d);
                                d /= a;

                                break;

                            //切り上げ
                            case FormulaFractionTypes.切り上げ:

                                //挙動が不安定なので、このようにさせました。
                                decimal b = (decimal)Math.Pow(10, _decimals);
                                // The same scaling with Ceiling rounds toward positive infinity:
                                // 1.231 at 2 decimals becomes 123.1, then 124, then 1.24, while
                                // -1.239 becomes -1.23.
                                d *= b;
                                d = Math.Ceiling(d);
                                d /= b;

                                break;
                        }


                        //アンダー
                        if (d < _minValue)
                        {
                            // The limits are checked after rounding, so a result that rounds onto
                            // MinValue or MaxValue passes; a failure replaces the value with
                            // #UNDER or #OVER.
                            _errorType = FormulaErrorTypes.UNDER;
                            value = "#UNDER";
                        }
                        else if (d > _maxValue)
                        {
                            _errorType = FormulaErrorTypes.OVER;
                            value = "#OVER";
                        }
                        else
                        {
                            value = d.ToString();
                        }
                    }
                    else
                    {
                        // The error text is passed back into the shared sheet's ERRORTYPE function
                        // and the returned number selects the error kind, with codes outside 1 to
                        // 6 becoming その他; the value keeps the sheet's own error text.
                        switch (int.Parse(_elTabelleSheet.CalculateExpression("=ERRORTYPE(" + value + ")").ToString()))
                        {
                            case 1:
                                _errorType = FormulaErrorTypes.NULL;
                                break;

                            case 2:
                                _errorType = FormulaErrorTypes.DIV_0;
                                break;

                            case 3:
                                _errorType = FormulaErrorTypes.VALUE;
                                break;

                            case 4:
                                _errorType = FormulaErrorTypes.REF;
                                break;

                            case 5:
                                _errorType = FormulaErrorTypes.NAME;
                                break;

                            case 6:
                                _errorType = FormulaErrorTypes.NUM;
                                break;

                            default:
                                _errorType = FormulaErrorTypes.その他;
                                break;
                        }
                    }
                }
                else
                {
                    value = "#ERROR";
                }
            }

            // Every path through Calc ends here, so Value always holds the result of the last
            // calculation, an empty string for blank text included.
            _value = value;
        }

        /// <summary>
        /// 計算結果の値
        /// </summary>
        public string Value
        {
            get { return _value; }
            // Writing Value or ErrorType directly stores the given value as is, without evaluating
            // the formula text.
            set { _value = value; }
        }

        /// <summary>
        /// 計算エラー区分
        /// </summary>
        public FormulaErrorTypes ErrorType
        {
            get { return _errorType; }
            set { _errorType = value; }
        }

        /// <summary>
        /// 保存済み
        /// </summary>
        public bool Saved
        {
            get { return _saved; }
            set { _saved = value; }
        }

        /// <summary>
        /// 設定情報をインポートします。
        /// </summary>
        /// <param name="item"></param>
        public void Import(Formula item)
        {
            // Fields are copied directly, bypassing the FormulaText setter, so nothing is
            // recalculated and Saved takes the source's flag; decimals, rounding mode and limits
            // are not copied.
            _formulaText = item.FormulaText;
            _value = item.Value;
            _errorType = item.ErrorType;
            _saved = item.Saved;
        }
        #endregion
    }

    /// <summary>
    /// 計算エラー区分列挙型
    /// </summary>
    public enum FormulaErrorTypes
    {
        /// <summary>
        /// None marks success; NULL through NUM follow ERRORTYPE codes 1 to 6 as mapped in Calc,
        /// UNDER and OVER come from the range checks, and その他 covers any other failure.
        /// </summary>
        None,
        NULL,
        DIV_0,
        VALUE,
        REF,
        NAME,
        NUM,
        UNDER,
        OVER,
        その他
    }

    /// <summary>
    /// 小数点以下の端数処理区分列挙型
    /// </summary>
    public enum FormulaFractionTypes
    {
        /// <summary>
        /// Selects the rounding step in Calc: 四捨五入 rounds halves away from zero, 切り上げ rounds toward
        /// positive infinity and 切り捨て cuts toward zero.
        /// </summary>
        四捨五入,
        切り上げ,
        切り捨て
    }
}
