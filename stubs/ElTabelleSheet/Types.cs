// 外部ライブラリ GrapeCity.Win.ElTabelleSheet (表計算グリッドコントロール) の代替: 位置・範囲・罫線・列挙型・イベント引数。
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace GrapeCity.Win.ElTabelleSheet
{
    [Serializable]
    public class Position
    {
        public int Column, Row;
        public Position(int column, int row) { Column = column; Row = row; }
        public bool IsEmpty { get { return Column < 0 || Row < 0; } }
        public override bool Equals(object obj) { Position p = obj as Position; return p != null && p.Column == Column && p.Row == Row; }
        public override int GetHashCode() { return Column * 65521 + Row; }
        public static bool operator ==(Position a, Position b) { return ReferenceEquals(a, null) ? ReferenceEquals(b, null) : a.Equals(b); }
        public static bool operator !=(Position a, Position b) { return !(a == b); }
        public override string ToString() { return Column + "," + Row; }
    }

    [Serializable]
    public class Range
    {
        public int LeftColumn, TopRow, RightColumn, BottomRow;
        public RangeStyle RangeStyle;
        public Range() : this(-1, -1, -1, -1) { }
        public Range(int leftColumn, int topRow, int rightColumn, int bottomRow) : this(leftColumn, topRow, rightColumn, bottomRow, RangeStyle.Cells) { }
        public Range(int leftColumn, int topRow, int rightColumn, int bottomRow, RangeStyle style)
        {
            LeftColumn = Math.Min(leftColumn, rightColumn); RightColumn = Math.Max(leftColumn, rightColumn);
            TopRow = Math.Min(topRow, bottomRow); BottomRow = Math.Max(topRow, bottomRow); RangeStyle = style;
        }
        public Range(Position position, Size size) : this(position.Column, position.Row, size, RangeStyle.Cells) { }
        public Range(int column, int row, Size size, RangeStyle style) : this(column, row, column + size.Width - 1, row + size.Height - 1, style) { }
        /// <summary>"*:*" はシート全体 (各操作でシートの大きさに切り詰める)。</summary>
        public Range(string address) : this(0, 0, int.MaxValue, int.MaxValue)
        {
            if (address != "*:*") throw new ArgumentException(address);
        }
        public int ColumnCount { get { return RightColumn - LeftColumn + 1; } }
        public int RowCount { get { return BottomRow - TopRow + 1; } }
        public Size Size { get { return new Size(ColumnCount, RowCount); } }
        public Position Position { get { return new Position(LeftColumn, TopRow); } }
        public bool Contains(int column, int row) { return column >= LeftColumn && column <= RightColumn && row >= TopRow && row <= BottomRow; }
        public bool Contains(Position p) { return Contains(p.Column, p.Row); }
        public bool Contains(Range r) { return Contains(r.LeftColumn, r.TopRow) && Contains(r.RightColumn, r.BottomRow); }
        internal bool Intersects(Range r) { return r.LeftColumn <= RightColumn && r.RightColumn >= LeftColumn && r.TopRow <= BottomRow && r.BottomRow >= TopRow; }
        public override bool Equals(object obj)
        {
            Range r = obj as Range;
            return r != null && r.LeftColumn == LeftColumn && r.TopRow == TopRow && r.RightColumn == RightColumn && r.BottomRow == BottomRow;
        }
        public override int GetHashCode() { return (LeftColumn * 31 + TopRow) * 31 + RightColumn * 7 + BottomRow; }
        public static bool operator ==(Range a, Range b) { return ReferenceEquals(a, null) ? ReferenceEquals(b, null) : a.Equals(b); }
        public static bool operator !=(Range a, Range b) { return !(a == b); }
        public override string ToString() { return LeftColumn + "," + TopRow + "," + RightColumn + "," + BottomRow; }
    }

    [Serializable]
    public class BorderLine
    {
        public Color Color = Color.Black;
        public BorderLineStyle LineStyle = BorderLineStyle.None;
        public BorderLine() { }
        public BorderLine(Color color, BorderLineStyle lineStyle) { Color = color; LineStyle = lineStyle; }
    }

    public class ShortCutCollection
    {
        internal readonly Dictionary<Keys, KeyAction[]> Items = new Dictionary<Keys, KeyAction[]>();
        public void Add(Keys key, KeyAction[] actions) { Items[key] = actions; }
        public void Remove(Keys key) { Items.Remove(key); }
        public bool Contains(Keys key) { return Items.ContainsKey(key); }
    }

    public class GroupInfo
    {
        public int Start, End;
        public GroupState State;
    }

    public class SortItem
    {
        internal int Column; internal bool IgnoreCase; internal SortOrder Order;
        public SortItem(int column, bool ignoreCase, SortOrder order) { Column = column; IgnoreCase = ignoreCase; Order = order; }
    }

    public enum AlignHorizontal { Left, Center, Right }
    public enum AlignVertical { Top, Center }
    [Flags]
    public enum Borders
    {
        Left = 1, Top = 2, Right = 4, Bottom = 8, Horizontal = 16, Vertical = 32, All = 63,
        Outline = 15, Around = 15, InsideHorizontal = 16, InsideVertical = 32, OutsideHorizontal = 10,
        RightInside = Right | Vertical, BottomInside = Bottom | Horizontal
    }
    public enum BorderLineStyle { None, Thin, Medium, Thick, Hair, DashDotted, DashDotDot1, LineBold }
    public enum BlocksType { Cell, Row, Merge, SelectedCell }
    public enum SelectableArea { None, Cell, Cells, Row, Column }
    public enum RangeStyle { Cell, Cells, Row, Column }
    public enum DataTransferMode { All, Values, FormulaValue, ValuesOnly, Value }
    /// <summary>キーに割り当てる動作。NewLine(7) は編集中の改行、BeginEdit(14) は編集開始。</summary>
    public enum KeyAction { MoveLeft, MoveRight, MoveUp, MoveDown, NextCell, PrevCell, ReverseDirection, NewLine = 7, BeginEdit = 14 }
    public enum CellInfo { Enabled, Locked, BackColor, ForeColor, Editor, AlignHorizontal, DisabledBackColor, DefaultStyle }
    /// <summary>ボタンとチェックボックスのクリック Click(10)、チェック変更後 CheckStateChanged(11) はプログラムが数値で比べる。</summary>
    public enum CellNotifyEvents { ValueChanged, CheckStateChange, ComboChange, OpenDropDown, Click = 10, CheckStateChanged }
    /// <summary>Cells と CellsArea はセル領域。</summary>
    public enum SheetArea
    {
        None, Cells, CellsArea = Cells, ColumnHeader, RowHeader, CornerHeader, GrayArea,
        CornerHeaderArea, ColumnHeaderLine, RowHeaderLine, ColumnHeaderToCells, RowToCells, RowHeaderToCells, Cells2
    }
    public enum ViewMode { Normal, Display }
    public enum EditType { Text, Active }
    public enum MoveStatus { None, Enter, ShiftEnter }
    public enum MouseWheelAction { ScrollPage, ScrollLine }
    public enum WordWrapMode { Off, On }
    public enum TextEffect { Flat }
    public enum GroupState { Expanded, Collapsed }

    public class ValueChangedEventArgs : EventArgs
    {
        public ValueChangedEventArgs(Position position) { Position = position; }
        public Position Position { get; private set; }
    }
    public class ValueChangingEventArgs : EventArgs
    {
        public ValueChangingEventArgs(Position position, object oldValue, object value) { Position = position; OldValue = oldValue; Value = value; }
        public Position Position { get; private set; }
        public object OldValue { get; private set; }
        public object Value { get; set; }
        public bool Cancel { get; set; }
    }
    public class CellNotifyEventArgs : EventArgs
    {
        public CellNotifyEventArgs(Position position, CellNotifyEvents name) { Position = position; Name = name; }
        public Position Position { get; private set; }
        public CellNotifyEvents Name { get; private set; }
    }
    public class EnteringCellEventArgs : EventArgs
    {
        public EnteringCellEventArgs(Position newPosition, MoveStatus moveStatus) { NewPosition = newPosition; MoveStatus = moveStatus; }
        public Position NewPosition { get; set; }
        public MoveStatus MoveStatus { get; private set; }
        public bool Cancel { get; set; }
    }
    public class LeaveCellEventArgs : EventArgs
    {
        public LeaveCellEventArgs(Position position, Position newPosition) { Position = position; NewPosition = newPosition; }
        public Position Position { get; private set; }
        public Position NewPosition { get; private set; }
    }
    public class ClickEventArgs : EventArgs
    {
        public ClickEventArgs(int column, int row) { Column = column; Row = row; }
        public int Column { get; private set; }
        public int Row { get; private set; }
    }
    public class EnterEditEventArgs : EventArgs { }
    public class LeaveEditEventArgs : EventArgs { }
    public class SelectionSizeChangedEventArgs : EventArgs { }

    public delegate void ValueChangedEventHandler(object sender, ValueChangedEventArgs e);
    public delegate void ValueChangingEventHandler(object sender, ValueChangingEventArgs e);
    public delegate void CellNotifyEventHandler(object sender, CellNotifyEventArgs e);
    public delegate void EnteringCellEventHandler(object sender, EnteringCellEventArgs e);
    public delegate void LeaveCellEventHandler(object sender, LeaveCellEventArgs e);
    public delegate void ClickEventHandler(object sender, ClickEventArgs e);
    public delegate void EnterEditEventHandler(object sender, EnterEditEventArgs e);
    public delegate void LeaveEditEventHandler(object sender, LeaveEditEventArgs e);
    public delegate void SelectionSizeChangedEventHandler(object sender, SelectionSizeChangedEventArgs e);

    // 吹き出しヒント部品: 本プログラムは宣言するだけで使わない
    public class RichTip : System.ComponentModel.Component { }
}
