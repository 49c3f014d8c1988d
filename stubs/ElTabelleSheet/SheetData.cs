// 外部ライブラリ GrapeCity.Win.ElTabelleSheet (表計算グリッドコントロール) の代替: シートのレイアウトと値のテキスト形式。
//
// SheetData はシートのレイアウトと値を表すテキスト。フォームの .resx には型付きのエントリとして書く
// (TypeConverter で文字列から作られる。ビルドには GenerateResourceUsePreserializedResources=true と
// パッケージ System.Resources.Extensions が要る。Mono で読めることを確かめた):
//   <data name="_mainSheet.Data" type="GrapeCity.Win.ElTabelleSheet.SheetData, GrapeCity.Win.ElTabelleSheet">
//     <value>size 3 30
//   caption 0 0 回目
//   col 1 editor date</value>
//   </data>
// 1 行に 1 命令。語は空白 1 個で区切り、最後の TEXT は行末まで (\n は改行、\\ は \)。
// 列・行・段の番号は 0 から。L T R B は 左列 上行 右列 下行 (両端を含む)。空行と # で始まる行は無視。
// シートは既定 (列ヘッダー1段・行ヘッダー1列・結合なし・値なし) に戻してから命令を順に当てる。
//   size C R               列数 C、行数 R
//   colheader N [H]        列ヘッダーの段数 N (0 で非表示)、各段の高さ H (既定 20)
//   rowheader N [W]        行ヘッダーの列数 N (0 で非表示)、各列の幅 W (既定 40)
//   colfooter N [H]        列フッターの段数
//   colheadersize N H | rowheadersize N W | colfootersize N H    N 段目(列)だけの高さ(幅)
//   rowheight H            全行の高さ (以後に足す行も)
//   freeze N               左から N 列を固定
//   selectable none|cell|cells|row|column    選択できる範囲 (既定 cells)
//   col C width W | col C hidden | col C lock | col C disable | col C editor KIND
//   row R height H | row R hidden
//   caption C N TEXT       列ヘッダーの C 列 N 段目の見出し
//   rowcaption N R TEXT    行ヘッダーの N 列目 R 行の見出し (無ければ行番号)
//   footer C N TEXT        列フッターの見出し
//   merge L T R B          セルの結合
//   capmerge L T R B       列ヘッダーの結合 (列 L..R、段 T..B)
//   rowcapmerge L T R B    行ヘッダーの結合 (列 L..R、行 T..B)
//   lock L T R B | unlock L T R B | disable L T R B | enable L T R B
//   editor L T R B KIND    各セルに別々のエディタ (col C editor は列で1つを共有)
//   align L T R B left|center|right
//   cell C R TEXT          セルの文字列 (エディタが値に変える: 数値・日付・コンボの項目番号・チェックの 0/1/2)。
//                          ValueChanging/ValueChanged は起こさない。
// KIND:  text [multiline] [max N] | number | date | check [three] | label [TEXT] | button TEXT | image
//        combo [editable] 項目1|項目2|...
// 色・罫線・Tag は持たない。
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using GrapeCity.Win.ElTabelleSheet.Editors;

namespace GrapeCity.Win.ElTabelleSheet
{
    [Serializable, TypeConverter(typeof(SheetDataConverter))]
    public class SheetData
    {
        readonly string text;
        public SheetData(string text) { this.text = text ?? ""; }
        public override string ToString() { return text; }

        internal static SheetData Parse(string text) { return new SheetData(text); }
        internal void Write(Stream stream) { BinaryWriter w = new BinaryWriter(stream); w.Write(text); w.Flush(); }
        internal static SheetData Read(Stream stream)
        {
            return new SheetData(new BinaryReader(stream).ReadString());
        }

        static string Esc(string s) { return (s ?? "").Replace("\\", "\\\\").Replace("\r\n", "\\n").Replace("\n", "\\n"); }
        static string Unesc(string s) { return s.Replace("\\\\", "\0").Replace("\\n", Environment.NewLine).Replace("\0", "\\"); }

        static string EditorText(GridEditor e)
        {
            TextEditor t = e as TextEditor;
            if (t != null) return "text" + (t.MultiLine ? " multiline" : "") + (t.MaxLength > 0 ? " max " + t.MaxLength : "");
            if (e is NumberEditor) return "number";
            if (e is DateEditor) return "date";
            CheckBoxEditor c = e as CheckBoxEditor;
            if (c != null) return "check" + (c.ThreeState ? " three" : "");
            LabelEditor l = e as LabelEditor;
            if (l != null) return "label" + (l.Text != null ? " " + Esc(l.Text) : "");
            ButtonEditor b = e as ButtonEditor;
            if (b != null) return "button " + Esc(b.Text);
            if (e is ImageEditor) return "image";
            ComboBoxEditor cb = e as ComboBoxEditor;
            if (cb != null) return "combo " + (cb.Editable ? "editable " : "") + string.Join("|", cb.Items.items.Select(i => Esc(Convert.ToString(i))));
            return null;
        }

        static GridEditor NewEditor(string[] w, int i)
        {
            string rest = string.Join(" ", w.Skip(i + 1));
            switch (w[i])
            {
                case "text":
                    TextEditor t = new TextEditor { MultiLine = w.Contains("multiline") };
                    int m = Array.IndexOf(w, "max");
                    if (m > i) t.MaxLength = int.Parse(w[m + 1]);
                    return t;
                case "number": return new NumberEditor();
                case "date": return new DateEditor();
                case "check": return new CheckBoxEditor { ThreeState = w.Contains("three") };
                case "label": return new LabelEditor(rest.Length > 0 ? Unesc(rest) : null);
                case "button": return new ButtonEditor(Unesc(rest));
                case "image": return new ImageEditor();
                case "combo":
                    ComboBoxEditor cb = new ComboBoxEditor { Editable = w.Length > i + 1 && w[i + 1] == "editable" };
                    if (cb.Editable) rest = string.Join(" ", w.Skip(i + 2));
                    if (rest.Length > 0) foreach (string s in rest.Split('|')) cb.Items.Add(Unesc(s));
                    return cb;
            }
            throw new FormatException("editor: " + w[i]);
        }

        /// <summary>シートの今の状態をテキストにする。</summary>
        internal static SheetData From(Sheet s)
        {
            StringBuilder b = new StringBuilder();
            Action<string> L = x => b.Append(x).Append('\n');
            L("size " + s.MaxColumns + " " + s.MaxRows);
            foreach (var h in new[] { Tuple.Create("colheader", s.ColumnHeaders), Tuple.Create("rowheader", s.RowHeaders), Tuple.Create("colfooter", s.ColumnFooters) })
            {
                HeaderCollection hc = h.Item2;
                L(h.Item1 + " " + (hc.Visible ? hc.Lines.Count : 0) + " " + (hc.Lines.Count > 0 ? hc.Lines[0] : 20));
                for (int i = 1; i < hc.Lines.Count; i++) if (hc.Lines[i] != hc.Lines[0]) L(h.Item1 + "size " + i + " " + hc.Lines[i]);
                for (int l = 0; l < hc.Lines.Count; l++)
                    for (int i = 0; i < (hc.isRow ? s.MaxRows : s.MaxColumns); i++)
                    {
                        HeaderCell c = hc.isRow ? hc.Get(l, i, false) : hc.Get(i, l, false);
                        if (c != null && c.value != null)
                            L((h.Item1 == "colheader" ? "caption " + i + " " + l : h.Item1 == "rowheader" ? "rowcaption " + l + " " + i : "footer " + i + " " + l) + " " + Esc(c.Caption));
                    }
                foreach (Range m in hc.merges) L((h.Item1 == "rowheader" ? "rowcapmerge " : "capmerge ") + m.LeftColumn + " " + m.TopRow + " " + m.RightColumn + " " + m.BottomRow);
            }
            L("rowheight " + s.defaultRowHeight);
            L("freeze " + s.FreezeColumns);
            L("selectable " + s.SelectableArea.ToString().ToLowerInvariant());
            foreach (Column c in s.columns)
            {
                L("col " + c.Index + " width " + c.width);
                if (c.Hidden) L("col " + c.Index + " hidden");
                if (c.locked == true) L("col " + c.Index + " lock");
                if (c.enabled == false) L("col " + c.Index + " disable");
                if (c.editor != null && EditorText(c.editor) != null) L("col " + c.Index + " editor " + EditorText(c.editor));
            }
            foreach (Row r in s.rows)
            {
                if (r.height != s.defaultRowHeight) L("row " + r.Index + " height " + r.height);
                if (r.Hidden) L("row " + r.Index + " hidden");
            }
            foreach (Range m in s.merges) L("merge " + m.LeftColumn + " " + m.TopRow + " " + m.RightColumn + " " + m.BottomRow);
            foreach (Row r in s.rows)
                foreach (Cell c in r.cells)
                {
                    string at = " " + c.col + " " + r.Index + " " + c.col + " " + r.Index;
                    if (c.locked.HasValue && c.locked != (s.columns[c.col].locked ?? false)) L((c.locked.Value ? "lock" : "unlock") + at);
                    if (c.enabled.HasValue && c.enabled != (s.columns[c.col].enabled ?? true)) L((c.enabled.Value ? "enable" : "disable") + at);
                    if (c.editor != null && EditorText(c.editor) != null) L("editor" + at + " " + EditorText(c.editor));
                    if (c.alignH.HasValue) L("align" + at + " " + c.alignH.Value.ToString().ToLowerInvariant());
                    if (c.value != null) L("cell " + c.col + " " + r.Index + " " + Esc(c.Text));
                }
            return new SheetData(b.ToString());
        }

        /// <summary>シートを既定に戻してから命令を当てる。</summary>
        internal void ApplyTo(Sheet s)
        {
            bool redraw = s.Redraw;
            s.Redraw = false;
            s.MaxRows = 0; s.MaxColumns = 0;
            s.merges.Clear(); s.selection.Clear(); s.defaultRowHeight = 20; s.FreezeColumns = 0;
            s.SelectableArea = SelectableArea.Cells;
            foreach (HeaderCollection h in new[] { s.ColumnHeaders, s.RowHeaders, s.ColumnFooters })
            {
                h.cells.Clear(); h.merges.Clear(); h.formats.Clear(); h.Lines.Clear(); h.Visible = true;
                if (h != s.ColumnFooters) h.Lines.Add(h.isRow ? 40 : 20);
            }
            foreach (string raw in text.Split('\n'))
            {
                string line = raw.TrimEnd('\r');
                if (line.Trim().Length == 0 || line.TrimStart().StartsWith("#")) continue;
                string[] w = line.Trim().Split(' ');
                Func<int, int> N = i => int.Parse(w[i], CultureInfo.InvariantCulture);
                Func<int, string> T = i => Unesc(string.Join(" ", w.Skip(i)));
                Func<Range> R = () => new Range(N(1), N(2), N(3), N(4));
                switch (w[0])
                {
                    case "size": s.MaxColumns = N(1); s.MaxRows = N(2); break;
                    case "colheader": case "rowheader": case "colfooter":
                        HeaderCollection h = w[0] == "colheader" ? s.ColumnHeaders : w[0] == "rowheader" ? s.RowHeaders : s.ColumnFooters;
                        h.Lines.Clear();
                        for (int i = 0; i < N(1); i++) h.Lines.Add(w.Length > 2 ? N(2) : h.isRow ? 40 : 20);
                        h.Visible = N(1) > 0;
                        break;
                    case "colheadersize": s.ColumnHeaders.Lines[N(1)] = N(2); break;
                    case "rowheadersize": s.RowHeaders.Lines[N(1)] = N(2); break;
                    case "colfootersize": s.ColumnFooters.Lines[N(1)] = N(2); break;
                    case "rowheight": s.Rows.SetAllRowsHeight(N(1)); break;
                    case "freeze": s.FreezeColumns = N(1); break;
                    case "selectable": s.SelectableArea = (SelectableArea)Enum.Parse(typeof(SelectableArea), w[1], true); break;
                    case "col":
                        Column c = s.Columns[N(1)];
                        switch (w[2])
                        {
                            case "width": c.Width = N(3); break;
                            case "hidden": c.Hidden = true; break;
                            case "lock": c.Lock = true; break;
                            case "disable": c.Enabled = false; break;
                            case "editor": c.Editor = NewEditor(w, 3); break;
                            default: throw new FormatException(line);
                        }
                        break;
                    case "row":
                        if (w[2] == "height") s.Rows[N(1)].Height = N(3); else if (w[2] == "hidden") s.Rows[N(1)].Hidden = true; else throw new FormatException(line);
                        break;
                    case "caption": s.ColumnHeaders[N(1), N(2)].Caption = T(3); break;
                    case "rowcaption": s.RowHeaders[N(1), N(2)].Caption = T(3); break;
                    case "footer": s.ColumnFooters[N(1), N(2)].Caption = T(3); break;
                    case "merge": s.Merge(R()); break;
                    case "capmerge": s.ColumnHeaders.Merge(R()); break;
                    case "rowcapmerge": s.RowHeaders.Merge(R()); break;
                    case "lock": case "unlock": s.SetCellInfo(R(), CellInfo.Locked, w[0] == "lock"); break;
                    case "disable": case "enable": s.SetCellInfo(R(), CellInfo.Enabled, w[0] == "enable"); break;
                    case "editor": GridEditor e = NewEditor(w, 5); foreach (Cell x in s.CellsOf(R())) x.editor = (GridEditor)e.Clone(); break;
                    case "align": s.SetCellInfo(R(), CellInfo.AlignHorizontal, Enum.Parse(typeof(AlignHorizontal), w[5], true)); break;
                    case "cell": Cell v = s[N(1), N(2)]; v.value = v.Editor.Parse(T(3)); break;
                    default: throw new FormatException(line);
                }
            }
            s.Redraw = redraw;
        }
    }

    /// <summary>.resx の文字列から SheetData を作る。</summary>
    public class SheetDataConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) { return sourceType == typeof(string) || base.CanConvertFrom(context, sourceType); }
        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
        {
            return value is string ? new SheetData((string)value) : base.ConvertFrom(context, culture, value);
        }
        public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) { return destinationType == typeof(string) || base.CanConvertTo(context, destinationType); }
        public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
        {
            return destinationType == typeof(string) && value is SheetData ? value.ToString() : base.ConvertTo(context, culture, value, destinationType);
        }
    }
}
