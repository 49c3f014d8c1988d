// 外部ライブラリ GrapeCity.Win.ElTabelleSheet (表計算グリッドコントロール) の代替: Sheet.CalculateExpression の数式計算。
using System;
using System.Globalization;

namespace GrapeCity.Win.ElTabelleSheet
{
    /// <summary>"=式" を計算する: 数値、+ - * / ^、括弧、単項の + -、ERRORTYPE(エラー値)。
    /// 結果は decimal、または "#DIV/0!" などのエラー値 (ERRORTYPE の番号は 1 から #NULL!, #DIV/0!, #VALUE!, #REF!, #NAME?, #NUM!)。
    /// 文法に合わない式は FormatException。</summary>
    static class Expression
    {
        static readonly string[] Errors = { "#NULL!", "#DIV/0!", "#VALUE!", "#REF!", "#NAME?", "#NUM!" };

        class ErrorValue : Exception { public ErrorValue(string e) : base(e) { } }

        internal static object Evaluate(string text)
        {
            string s = text.Trim();
            if (s.StartsWith("=")) s = s.Substring(1);
            int pos = 0;
            try
            {
                decimal v = Sum(s, ref pos);
                Skip(s, ref pos);
                if (pos < s.Length) throw new FormatException(text);
                return v;
            }
            catch (ErrorValue e) { return e.Message; }
            catch (OverflowException) { return "#NUM!"; }
        }

        static void Skip(string s, ref int p) { while (p < s.Length && char.IsWhiteSpace(s[p])) p++; }
        static bool Eat(string s, ref int p, char c) { Skip(s, ref p); if (p < s.Length && s[p] == c) { p++; return true; } return false; }

        static decimal Sum(string s, ref int p)
        {
            decimal v = Product(s, ref p);
            while (true)
            {
                if (Eat(s, ref p, '+')) v += Product(s, ref p);
                else if (Eat(s, ref p, '-')) v -= Product(s, ref p);
                else return v;
            }
        }

        static decimal Product(string s, ref int p)
        {
            decimal v = Power(s, ref p);
            while (true)
            {
                if (Eat(s, ref p, '*')) v *= Power(s, ref p);
                else if (Eat(s, ref p, '/'))
                {
                    decimal d = Power(s, ref p);
                    if (d == 0) throw new ErrorValue("#DIV/0!");
                    v /= d;
                }
                else return v;
            }
        }

        static decimal Power(string s, ref int p)
        {
            decimal v = Unary(s, ref p);
            if (!Eat(s, ref p, '^')) return v;
            double r = Math.Pow((double)v, (double)Power(s, ref p));
            if (double.IsNaN(r) || double.IsInfinity(r)) throw new ErrorValue("#NUM!");
            return (decimal)r;
        }

        static decimal Unary(string s, ref int p)
        {
            if (Eat(s, ref p, '-')) return -Unary(s, ref p);
            if (Eat(s, ref p, '+')) return Unary(s, ref p);
            if (Eat(s, ref p, '('))
            {
                decimal v = Sum(s, ref p);
                if (!Eat(s, ref p, ')')) throw new FormatException(s);
                return v;
            }
            Skip(s, ref p);
            int start = p;
            if (p < s.Length && s[p] == '#')
            {
                foreach (string e in Errors) if (string.CompareOrdinal(s, p, e, 0, e.Length) == 0) { p += e.Length; throw new ErrorValue(e); }
                throw new FormatException(s);
            }
            while (p < s.Length && (char.IsDigit(s[p]) || s[p] == '.')) p++;
            if (p > start) return decimal.Parse(s.Substring(start, p - start), CultureInfo.InvariantCulture);
            while (p < s.Length && char.IsLetter(s[p])) p++;
            string name = s.Substring(start, p - start).ToUpperInvariant();
            if (name == "ERRORTYPE" && Eat(s, ref p, '('))
            {
                Skip(s, ref p);
                int q = p, i = Array.FindIndex(Errors, e => string.CompareOrdinal(s, q, e, 0, e.Length) == 0);
                if (i < 0) throw new ErrorValue("#N/A");
                p += Errors[i].Length;
                if (!Eat(s, ref p, ')')) throw new FormatException(s);
                return i + 1;
            }
            if (name.Length == 0) throw new FormatException(s);
            throw new ErrorValue("#NAME?");
        }
    }
}
