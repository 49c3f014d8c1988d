// 外部ライブラリ GrapeCity.Win.ElTabelleSheet.Editors (表計算グリッドコントロールのセルエディタ) の代替。
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace GrapeCity.Win.ElTabelleSheet
{
    public class ComboItem
    {
        public object Content { get; set; }
        public object Description { get; set; }
        public override string ToString() { return Content == null ? "" : Content.ToString(); }
    }
}

namespace GrapeCity.Win.ElTabelleSheet.Editors
{
    public enum EditMode { Insert, Overwrite }

    /// <summary>セルの表示と編集の方法。編集中は Control が編集用コントロール。</summary>
    public class GridEditor
    {
        internal Control Control;
        public virtual void Draw(Graphics g, Rectangle rectangle, Color backColor, Color foreColor, Font font, TextEffect textEffect,
            AlignHorizontal alignHorizontal, AlignVertical alignVertical, bool enabled, bool printBlackWhite, object value)
        {
            using (SolidBrush b = new SolidBrush(backColor)) g.FillRectangle(b, rectangle);
            DrawText(g, rectangle, foreColor, font, alignHorizontal, alignVertical, Format(value), Wraps);
        }
        internal virtual bool Wraps { get { return false; } }
        internal static void DrawText(Graphics g, Rectangle r, Color fore, Font font, AlignHorizontal ah, AlignVertical av, string text, bool wrap)
        {
            using (StringFormat f = new StringFormat())
            using (SolidBrush b = new SolidBrush(fore))
            {
                f.Alignment = ah == AlignHorizontal.Left ? StringAlignment.Near : ah == AlignHorizontal.Center ? StringAlignment.Center : StringAlignment.Far;
                f.LineAlignment = av == AlignVertical.Top ? StringAlignment.Near : StringAlignment.Center;
                if (!wrap) f.FormatFlags = StringFormatFlags.NoWrap;
                r.Inflate(-2, 0);
                g.DrawString(text, font, b, r, f);
            }
        }
        public virtual object Clone() { GridEditor e = (GridEditor)MemberwiseClone(); e.Control = null; return e; }
        internal virtual string Format(object value) { return value == null ? "" : Convert.ToString(value, CultureInfo.CurrentCulture); }
        internal virtual object Parse(string text) { return text.Length == 0 ? null : text; }
        /// <summary>編集用コントロール (null なら編集しない)。</summary>
        internal virtual Control CreateControl(Cell cell) { return null; }
        internal virtual object GetValue(Control c) { return Parse(c.Text); }
        internal void SetSelection(int start, string insert)
        {
            TextBoxBase t = Control as TextBoxBase;
            ComboBox c = Control as ComboBox;
            if (t != null) { if (start >= 0) t.SelectionStart = start; if (insert != null) t.SelectedText = insert; }
            if (c != null && start >= 0) c.SelectionStart = start;
        }
        internal static TextBox NewTextBox(Cell cell, bool multiLine, int maxLength, bool wordWrap)
        {
            TextBox t = new EditBox();
            t.BorderStyle = BorderStyle.None; t.Multiline = multiLine; t.WordWrap = wordWrap; t.Text = cell.Text;
            if (maxLength > 0) t.MaxLength = maxLength;
            t.ImeMode = cell.ImeMode;
            return t;
        }
    }

    /// <summary>編集中の Enter・Esc・上下キー (とシートが扱うなら Tab) をシートに渡す。</summary>
    class EditBox : TextBox
    {
        protected override bool IsInputKey(Keys keyData)
        {
            Keys k = keyData & Keys.KeyCode;
            Sheet s = Parent as Sheet;
            return k == Keys.Return || k == Keys.Escape || k == Keys.Up || k == Keys.Down || k == Keys.Tab && s != null && s.ProcessTabKey || base.IsInputKey(keyData);
        }
    }

    /// <summary>編集中のコンボボックスも、シートが扱うなら Tab をシートに渡す。</summary>
    class EditCombo : ComboBox
    {
        protected override bool IsInputKey(Keys keyData)
        {
            Sheet s = Parent as Sheet;
            return (keyData & Keys.KeyCode) == Keys.Tab && s != null && s.ProcessTabKey || base.IsInputKey(keyData);
        }
    }

    public class TextEditor : GridEditor
    {
        public bool MultiLine { get; set; }
        public int MaxLength { get; set; }
        public bool WordWrap { get; set; }
        internal override bool Wraps { get { return MultiLine || WordWrap; } }
        public int SelectionStart { set { SetSelection(value, null); } }
        public string SelectedText { set { SetSelection(-1, value); } }
        internal override Control CreateControl(Cell cell) { return NewTextBox(cell, MultiLine, MaxLength, WordWrap); }
    }

    public class NumberEditor : GridEditor
    {
        public EditMode EditMode { get; set; }
        public int SelectionStart { set { SetSelection(value, null); } }
        internal override object Parse(string text)
        {
            decimal d;
            return decimal.TryParse(text, NumberStyles.Number, CultureInfo.CurrentCulture, out d) ? (object)d : null;
        }
        internal override Control CreateControl(Cell cell) { TextBox t = NewTextBox(cell, false, 0, false); t.ImeMode = ImeMode.Disable; return t; }
    }

    public class DateEditor : GridEditor
    {
        public DateTime MinDate { get; set; }
        public DateTime MaxDate { get; set; }
        public DateEditor() { MinDate = new DateTime(1900, 1, 1); MaxDate = new DateTime(9998, 12, 31); }
        internal override string Format(object value) { return value is DateTime ? ((DateTime)value).ToString("yyyy/MM/dd") : base.Format(value); }
        internal override object Parse(string text)
        {
            DateTime d;
            return DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, out d) && d >= MinDate && d <= MaxDate ? (object)d : null;
        }
        internal override Control CreateControl(Cell cell) { return NewTextBox(cell, false, 0, false); }
    }

    public class ComboItemCollection : IEnumerable
    {
        internal readonly List<object> items = new List<object>();
        public void Add(object item) { items.Add(item); }
        public void Clear() { items.Clear(); }
        [IndexerName("Item")]
        public object this[int index] { get { return items[index]; } }
        public int Count { get { return items.Count; } }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>値は選択した項目の番号 (-1 は未選択)。編集可なら一覧に無い文字列もそのまま値になる。</summary>
    public class ComboBoxEditor : GridEditor
    {
        ComboItemCollection items = new ComboItemCollection();
        public ComboItemCollection Items { get { return items; } }
        public bool Editable { get; set; }
        public bool AutoConvert { get; set; }
        public int DropDownWidth { get; set; }
        public int MaxDropDownItems { get; set; }
        public int SelectionStart { set { SetSelection(value, null); } }
        public ComboBoxEditor() { MaxDropDownItems = 8; }
        public override object Clone() { ComboBoxEditor e = (ComboBoxEditor)base.Clone(); e.items = new ComboItemCollection(); e.items.items.AddRange(items.items); return e; }
        internal override string Format(object value)
        {
            if (value is int || value is short || value is long || value is double)
            {
                int i = Convert.ToInt32(value);
                return i >= 0 && i < items.Count ? Convert.ToString(items[i]) : "";
            }
            return base.Format(value);
        }
        internal override object Parse(string text)
        {
            for (int i = 0; i < items.Count; i++) if (Convert.ToString(items[i]) == text) return (double)i;
            return Editable && text.Length > 0 ? text : null;
        }
        internal override Control CreateControl(Cell cell)
        {
            ComboBox c = new EditCombo();
            c.DropDownStyle = Editable ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
            foreach (object o in items) c.Items.Add(Convert.ToString(o));
            c.MaxDropDownItems = Math.Max(1, Math.Min(100, MaxDropDownItems));
            if (DropDownWidth > 0) c.DropDownWidth = DropDownWidth;
            object v = cell.Value;
            if (v is double && (double)v < c.Items.Count) c.SelectedIndex = (int)(double)v; else if (Editable) c.Text = cell.Text;
            return c;
        }
        internal override object GetValue(Control c) { ComboBox b = (ComboBox)c; return b.SelectedIndex >= 0 ? (double)b.SelectedIndex : Parse(b.Text); }
        internal static object Index(object v) { if (v is int || v is short || v is long || v is double) { double d = Convert.ToDouble(v); return d < 0 ? null : (object)d; } return v; }
    }

    public class SuperiorComboEditor : ComboBoxEditor
    {
        public ImageList ImageList { get; set; }
        public int ImageWidth { get; set; }
        public int DescriptionWidth { get; set; }
    }

    /// <summary>値は 0(オフ)・1(オン)・2(不定)。</summary>
    public class CheckBoxEditor : GridEditor
    {
        public bool ThreeState { get; set; }
        internal static CheckState State(object v)
        {
            if (v is bool) return (bool)v ? CheckState.Checked : CheckState.Unchecked;
            // 列挙値・数値は、文字列でなく数値として読む
            if (v is Enum || v is decimal || v is IConvertible && v.GetType().IsPrimitive) v = Convert.ToInt64(v, CultureInfo.InvariantCulture);
            int i; return v != null && int.TryParse(v.ToString(), out i) && i >= 1 && i <= 2 ? (CheckState)i : CheckState.Unchecked;
        }
        internal object Next(object v)
        {
            CheckState s = State(v);
            int n = s == CheckState.Unchecked ? 1 : s == CheckState.Checked && ThreeState ? 2 : 0;
            return v is bool ? (object)(n == 1) : n;
        }
        internal override object Parse(string text)
        {
            bool b; int i;
            return bool.TryParse(text, out b) ? (object)b : int.TryParse(text, out i) ? (object)i : null;
        }
        public override void Draw(Graphics g, Rectangle rectangle, Color backColor, Color foreColor, Font font, TextEffect textEffect,
            AlignHorizontal alignHorizontal, AlignVertical alignVertical, bool enabled, bool printBlackWhite, object value)
        {
            using (SolidBrush b = new SolidBrush(backColor)) g.FillRectangle(b, rectangle);
            int s = Math.Min(13, Math.Min(rectangle.Width, rectangle.Height) - 2);
            if (s > 2)
                ControlPaint.DrawCheckBox(g, rectangle.X + (rectangle.Width - s) / 2, rectangle.Y + (rectangle.Height - s) / 2, s, s,
                    (State(value) == CheckState.Checked ? ButtonState.Checked : State(value) == CheckState.Indeterminate ? ButtonState.Checked | ButtonState.Inactive : ButtonState.Normal)
                    | (enabled ? 0 : ButtonState.Inactive) | ButtonState.Flat);
        }
    }

    /// <summary>編集しないセル。Text があればそれを表示する。</summary>
    public class LabelEditor : GridEditor
    {
        public string Text { get; set; }
        public LabelEditor() { }
        public LabelEditor(string text) { Text = text; }
        internal override string Format(object value) { return Text ?? base.Format(value); }
    }

    public class ButtonEditor : GridEditor
    {
        internal string Text;
        public ButtonEditor(string text) { Text = text; }
        public override void Draw(Graphics g, Rectangle rectangle, Color backColor, Color foreColor, Font font, TextEffect textEffect,
            AlignHorizontal alignHorizontal, AlignVertical alignVertical, bool enabled, bool printBlackWhite, object value)
        {
            ControlPaint.DrawButton(g, rectangle, enabled ? ButtonState.Normal : ButtonState.Inactive);
            DrawText(g, rectangle, foreColor, font, AlignHorizontal.Center, AlignVertical.Center, Text ?? Format(value), false);
        }
    }

    /// <summary>値の Image を表示する。</summary>
    public class ImageEditor : GridEditor
    {
        public override void Draw(Graphics g, Rectangle rectangle, Color backColor, Color foreColor, Font font, TextEffect textEffect,
            AlignHorizontal alignHorizontal, AlignVertical alignVertical, bool enabled, bool printBlackWhite, object value)
        {
            using (SolidBrush b = new SolidBrush(backColor)) g.FillRectangle(b, rectangle);
            Image i = value as Image;
            if (i != null) g.DrawImage(i, rectangle.X + (rectangle.Width - i.Width) / 2, rectangle.Y + (rectangle.Height - i.Height) / 2, i.Width, i.Height);
        }
    }
}
