/*
 * Tracks which control on a form has focus and, for ElTabelle sheets, works out which edit
 * commands (cut, copy, paste, row insert, clear, row delete, cell edit, select all) are allowed,
 * then carries them out. InitializeControlsOfForm hooks focus, key, mouse and selection events on
 * the form's controls. Each focus or selection change flows through SetActiveControl or
 * OnSheetCellSelectionChanged into RefreshEnableds, which rewrites static enabled flags that the
 * key handlers check. Copy builds tab-separated text and, for row selections, row data through
 * SeetEdits. Paste, Clear and the row commands raise cancelable before events and after events, so
 * subscribers can veto or take over the default work. The active control and the enabled flags are
 * static, so every instance shares them.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using GrapeCity.Win.ElTabelleSheet;
using GrapeCity.Win.ElTabelleSheet.Editors;
using Belsara.Utilitys;

namespace Belsara.ElTabelle
{
    /// <summary>
    /// シートのコピー＆ペーストやカット＆ペースト等の編集を制御するためのコントロールをすべて利用可／利用不可にします。
    /// </summary>
    public class EditManager : IDisposable
    {
        /// <summary>
        /// コントロールの側面ツールバーのために推奨する、一行毎に確保しているサイズです。
        /// </summary>
        public static readonly int BaseRowHeight = 21;

        /// <summary>
        /// 現在アクティブになっているコントロールです。
        /// </summary>
        private static Control _activeControl = null;

        /// <summary>
        /// 現在アクティブになっているコントロールです。
        /// </summary>
        public static Control ActiveControl
        {
            get
            {
                // Reads the static field, so the value is whichever control any EditManager
                // instance last set. It is null after a hooked control loses focus, until the next
                // hooked control gains it.
                return _activeControl;
            }
        }

        /// <summary>
        /// 現在アクティブになっているコントロールの名前です。
        /// </summary>
        public static string ActiveControlName
        {
            get
            {
                // A missing active control yields an empty string rather than null, so callers can
                // compare names without a null check.
                if (_activeControl == null)
                {
                    return "";
                }

                return _activeControl.Name;
            }
        }

        /// <summary>
        /// アクティブコントロールが変更された場合に発生するイベントです。
        /// </summary>
        public event EventHandler ActiveControlChanged;

        /// <summary>
        /// シートのセルの選択が変更された場合に発生するイベントです。
        /// </summary>
        public event EventHandler SheetCellSelectionChanged;

        /// <summary>
        /// シートのマウスの右ボタンが押された場合に発生するイベントです。
        /// </summary>
        public event MouseEventHandler SheetMouseDownRightButton;

        /// <summary>
        /// シートのセルを貼り付けする直前に発生するイベントです。
        /// </summary>
        public event SheetCellPastingEventHandler SheetCellPasting;

        /// <summary>
        /// シートのセルを貼り付けした後に発生するイベントです。
        /// </summary>
        public event EventHandler SheetCellPasted;

        /// <summary>
        /// シートのセルをクリアの直前に発生するイベントです。
        /// </summary>
        public event SheetCellClearingEventHandler SheetCellClearing;

        /// <summary>
        /// シートのセルをクリアした後に発生するイベントです。
        /// </summary>
        public event EventHandler SheetCellCleared;

        /// <summary>
        /// シートの行データのコピーを行う前に発生するイベントです。
        /// </summary>
        public event SheetRowCopyingEventHandler SheetRowCopying;

        /// <summary>
        /// シートの行データのコピーを行った後に発生するイベントです。
        /// </summary>
        public event SheetRowCopyedEventHandler SheetRowCopyed;

        /// <summary>
        /// シートの行データの貼り付けを行う前に発生するイベントです。
        /// </summary>
        public event SheetRowPastingEventHandler SheetRowPasting;

        /// <summary>
        /// シートの行データの貼り付けを行った後に発生するイベントです。
        /// </summary>
        public event SheetRowPastedEventHandler SheetRowPasted;

        /// <summary>
        /// シートの行の挿入を行う前に発生するイベントです。
        /// </summary>
        public event SheetRowInsertingEventHandler SheetRowInserting;

        /// <summary>
        /// シートの行の挿入を行った後に発生するイベントです。
        /// </summary>
        public event SheetRowInsertedEventHandler SheetRowInserted;

        /// <summary>
        /// シートの行データの削除を行う前に発生するイベントです。
        /// </summary>
        public event SheetRowQueryDeleteEventHandler SheetRowQueryDelete;

        /// <summary>
        /// シートの行データの削除を行う直前に発生するイベントです。
        /// </summary>
        public event SheetRowDeletingEventHandler SheetRowDeleting;

        /// <summary>
        /// シートの行データの削除を行った後に発生するイベントです。
        /// </summary>
        public event EventHandler SheetRowDeleted;

        /// <summary>
        /// EditManagerクラスのインスタンスを初期化します。
        /// </summary>
        public EditManager()
            : this(null, Color.Cyan)
        { }


        /// <summary>
        /// 管理対象とするフォームと使用不可に設定する背景色を指定して、EditManagerクラスのインスタンスを初期化します。
        /// </summary>
        /// <param name="ownerForm">管理対象とするフォームを指定します。</param>
        /// <param name="disabledBackColor">使用不可に設定する背景色を指定します。</param>
        public EditManager(Form ownerForm, Color disabledBackColor)
        {
            // The parameterless constructor passes null and Cyan here. With a null owner form,
            // InitializeControlsOfForm does nothing and Escape on a sheet has no cancel button to
            // press.
            _ownerForm = ownerForm;
            _disabledBackColor = disabledBackColor;

            // These flags are static, so constructing any EditManager turns these commands off for
            // all instances until the next RefreshEnableds. EditCellEnabled and SelectAllEnabled
            // are not reset here and keep their previous values.
            CopyEnabled = false;
            CutEnabled = false;
            PasteEnabled = false;
            InsertRowPasteEnabled = false;
            InsertRowEnabled = false;
            ClearEnabled = false;
            DeleteEnabled = false;

            // SeetEdits receives this manager. Copy, Paste and Delete route their default row work
            // (CopyRow, CanPasteRow, PasteRow, DeleteRow) through it.
            _seetEdits = new SeetEdits(this);
        }

        ~EditManager()
        {
            // The finalizer path passes false, so it skips disposing SeetEdits but still clears
            // the event fields and references.
            Dispose(false);
        }

        #region IDisposable メンバ

        public void Dispose()
        {
            // After an explicit dispose, SuppressFinalize stops the finalizer from calling
            // Dispose(false) later. The _disposed guard would turn that second call into a no-op
            // anyway.
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            // Only the first call does any work; every later call, explicit or from the finalizer,
            // falls through.
            if (!this._disposed)
            {
                if (disposing)
                {
                    // SeetEdits is disposed only when disposing is true, meaning the call came
                    // from Dispose() and not from the finalizer.
                    if (_seetEdits != null)
                    {
                        _seetEdits.Dispose();
                    }
                }

                // Dropping every subscriber list lets the handler owners be collected and stops
                // any later raise from reaching them. The manager's own handlers stay attached to
                // the controls.
                ActiveControlChanged = null;
                SheetCellSelectionChanged = null;
                SheetMouseDownRightButton = null;

                SheetCellPasting = null;
                SheetCellPasted = null;

                SheetCellClearing = null;
                SheetCellCleared = null;

                SheetRowCopying = null;
                SheetRowCopyed = null;

                SheetRowPasting = null;
                SheetRowPasted = null;

                SheetRowInserting = null;
                SheetRowInserted = null;

                SheetRowQueryDelete = null;
                SheetRowDeleting = null;
                SheetRowDeleted = null;

                // Only instance references are released. The static active control and the static
                // enabled flags keep their values.
                _ownerForm = null;
                _seetEdits = null;

                _disposed = true;
            }
        }

        #endregion

        #region 管理対象フォーム

        /// <summary>
        /// 管理対象とするフォームを取得します。
        /// </summary>
        public Form OwnerForm
        {
            get
            {
                return _ownerForm;
            }
        }

        #endregion

        #region EditManagerが扱う対象の操作クラスの参照

        /// <summary>
        /// セルの貼り付け・行の挿入・行の貼り付けを行うために使用するクラスを取得します。
        /// </summary>
        public SeetEdits SeetEdits
        {
            get
            {
                return _seetEdits;
            }
        }

        #endregion

        #region Actionの動作モード

        /// <summary>
        /// Shift＋Enter／Ctrl＋Enterで作動する動作をExcelの動作と同じにするか否かを示す値を取得または設定します。
        /// </summary>
        public bool IsExcelKeyMode
        {
            get
            {
                // Read only by sheet_KeyDown when Enter is pressed while a cell editor is open. It
                // starts as false because the field is never initialized.
                return _isExcelKeyMode;
            }
            set
            {
                _isExcelKeyMode = value;
            }
        }

        #endregion

        #region イベントのコール

        /// <summary>
        /// <see cref="ActiveControlChanged"/>を発生させます。
        /// </summary>
        /// <param name="e">イベントデータを格納している <see cref="EventArgs"/>。</param>
        public void OnActiveControlChanged(EventArgs e)
        {
            // Order matters here. The new control's text is preselected first, then the flags are
            // recomputed for it, and only then are subscribers told. A handler that reads
            // CutEnabled and the other flags therefore sees values that match the new control.
            SetControlActived(_activeControl);

            RefreshEnableds(_activeControl);

            if (ActiveControlChanged != null)
            {
                ActiveControlChanged(this, e);
            }
        }

        /// <summary>
        /// <see cref="SheetCellSelectionChanged"/>を発生させます。
        /// </summary>
        /// <param name="e">イベントデータを格納している <see cref="EventArgs"/>。</param>
        protected void OnSheetCellSelectionChanged(EventArgs e)
        {
            // Flags are recomputed for _activeControl, not for the sheet that raised the change. A
            // selection change on a sheet that is not the active control refreshes the flags for
            // whatever control is active.
            RefreshEnableds(_activeControl);

            if (SheetCellSelectionChanged != null)
            {
                SheetCellSelectionChanged(this, e);
            }
        }

        /// <summary>
        /// <see cref="SheetMouseDownRightButton"/>を発生させます。
        /// </summary>
        /// <param name="sheet"></param>
        /// <param name="e"></param>
        protected void SetSheetMouseDownRightButton(Sheet sheet, MouseEventArgs e)
        {
            // Sheets in Display view mode are ignored entirely: focus, selection and active cell
            // stay unchanged and no event is raised.
            if ((sheet != null) && (sheet.ViewMode != GrapeCity.Win.ElTabelleSheet.ViewMode.Display))
            {
                // raiseRightButtonEvent decides whether SheetMouseDownRightButton subscribers see
                // the click. moveActiveCell decides whether the active cell jumps to the clicked
                // cell. Both start true, and each hit area below may clear them.
                bool raiseRightButtonEvent = true;
                bool moveActiveCell = true;
                int x = e.X;
                int y = e.Y;
                Range hitCellRange = new Range();
                // Focusing the sheet can raise GotFocus. For a sheet hooked by InitializeControls,
                // that reaches control_GotFocus and makes the sheet the active control.
                sheet.Focus();
                // HitTest fills hitCellRange, passed by ref, with the range under the mouse point.
                // The returned area picks the branch below; an area not listed keeps both flags
                // true.
                switch (sheet.HitTest(new Point(x, y), ref hitCellRange))
                {
                    case SheetArea.Cells:
                    case SheetArea.CornerHeaderArea:
                    case SheetArea.ColumnHeaderLine:
                    case SheetArea.RowHeaderLine:
                        // When not editing, a right click inside any existing selection block
                        // keeps the selection and the active cell, so a multi-cell selection
                        // survives the click. A click outside every block falls through and moves
                        // the active cell below.
                        if (!sheet.EditState)
                        {
                            Range[] blocks = null;
                            blocks = sheet.GetBlocks(BlocksType.Cell);
                            foreach (Range selectedRange in blocks)
                            {
                                if (selectedRange.Contains(hitCellRange))
                                {
                                    moveActiveCell = false;
                                    break;
                                }
                            }
                        }
                        else
                        {
                            // While editing, a click that lands on the cell being edited raises no
                            // event and leaves the active cell alone. A click elsewhere still
                            // moves the active cell.
                            if (hitCellRange.Contains(sheet.ActivePosition))
                            {
                                raiseRightButtonEvent = false;
                                moveActiveCell = false;
                            }
                        }
                        break;
                    case SheetArea.ColumnHeader:
                    case SheetArea.ColumnHeaderToCells:
                    case SheetArea.RowToCells:
                    case SheetArea.GrayArea:
                        // On the column header side, a column-selectable sheet selects the clicked
                        // columns over all rows, unless the leftmost clicked column is already
                        // selected; that keeps an existing multi-column selection. Example:
                        // columns 3..4 on a 10-row sheet give Range(3, 0, 4, 9, Column). Other
                        // sheets suppress the event. The active cell never moves here.
                        if (sheet.SelectableArea == SelectableArea.Column)
                        {
                            if (!sheet.Columns[hitCellRange.LeftColumn].Selected)
                            {
                                sheet.UIReSelection(new Range(
                                    hitCellRange.LeftColumn, 0,
                                    hitCellRange.RightColumn, sheet.MaxRows - 1,
                                    RangeStyle.Column
                                    ));
                            }
                        }
                        else
                        {
                            raiseRightButtonEvent = false;
                        }
                        moveActiveCell = false;
                        break;
                    case SheetArea.RowHeader:
                    case SheetArea.RowHeaderToCells:
                    case SheetArea.CornerHeader:
                        // The row header side mirrors the column case. A row-selectable sheet
                        // selects the clicked rows over all columns unless the top clicked row is
                        // already selected. Example: rows 6..7 on a 5-column sheet give Range(0,
                        // 6, 4, 7, Row). Other sheets suppress the event.
                        if (sheet.SelectableArea == SelectableArea.Row)
                        {
                            if (!sheet.Rows[hitCellRange.TopRow].Selected)
                            {
                                sheet.UIReSelection(new Range(
                                    0, hitCellRange.TopRow,
                                    sheet.MaxColumns - 1, hitCellRange.BottomRow,
                                    RangeStyle.Row
                                    ));
                            }
                        }
                        else
                        {
                            raiseRightButtonEvent = false;
                        }
                        moveActiveCell = false;
                        break;
                    case SheetArea.Cells2:
                        // This area selects every cell when the sheet allows cell selection.
                        // Example: a 5-column, 8-row sheet gets Range(0, 0, 4, 7). Other sheets
                        // suppress the event, and the active cell stays where it is.
                        if (sheet.SelectableArea == SelectableArea.Cells)
                        {
                            sheet.UIReSelection(new Range(
                                0, 0,
                                sheet.MaxColumns - 1, sheet.MaxRows - 1,
                                RangeStyle.Cell
                                ));
                        }
                        else
                        {
                            raiseRightButtonEvent = false;
                        }
                        moveActiveCell = false;
                        break;
                }
                // The non-negative check keeps ActivePosition from being set from a hit range that
                // has no valid column or row.
                if (moveActiveCell && (hitCellRange.LeftColumn >= 0) && (hitCellRange.TopRow >= 0))
                {
                    sheet.ActivePosition = new GrapeCity.Win.ElTabelleSheet.Position(
                        hitCellRange.LeftColumn, hitCellRange.TopRow
                        );
                }

                // The refresh runs even when the event is suppressed, so the enabled flags already
                // match the new selection before any subscriber sees the click.
                OnSheetCellSelectionChanged(new EventArgs());

                if (raiseRightButtonEvent && (SheetMouseDownRightButton != null))
                {
                    SheetMouseDownRightButton(this, e);
                }
            }
        }

        /// <summary>
        /// 現在アクティブになっているコントロールを設定します。
        /// </summary>
        /// <param name="ctrl">アクティブなコントロールを指定します。</param>
        public void SetActiveControl(Control ctrl)
        {
            // The reference comparison skips everything when the same control is set again.
            // Setting null, as LostFocus does, also counts as a change; RefreshEnableds then turns
            // every sheet command off.
            if (!object.ReferenceEquals(ctrl, _activeControl))
            {
                _activeControl = ctrl;
                OnActiveControlChanged(new EventArgs());
            }
        }

        /// <summary>
        /// 現在アクティブになっているコントロールをを再取得・設定（再読み込み）します。
        /// </summary>
        public void RefreshActiveControl()
        {
            // Re-derives the control from the currently active form and passes it through
            // SetActiveControl, so refresh and event fire only when the result differs from the
            // stored control.
            SetActiveControl(GetNowActiveControl());
        }

        /// <summary>
        /// 現在アクティブになっているコントロールを取得します。
        /// </summary>
        /// <remarks>
        /// 例えば、<see cref="Form"/>とそのコントロールがアクティブになっていると、
        /// すべてのコントロールに反応します。
        /// 動作次第によっては、目的のコントロールを取得できない場合があります。
        /// 他の方法が無いか検討する必要が良いかもしれません。
        /// </remarks>
        /// <returns></returns>
        public static Control GetNowActiveControl()
        {
            // Form.ActiveForm is null when no form of the application is active; the overload then
            // returns null.
            return GetNowActiveControl(Form.ActiveForm);
        }

        protected static Control GetNowActiveControl(Control activeControl)
        {
            // When the active control is itself a Form, the search continues into that form's
            // ActiveControl. Any other control, including a container, is returned as it is.
            Form form = activeControl as Form;

            if (form != null)
            {
                activeControl = GetNowActiveControl(form.ActiveControl);
            }

            return activeControl;
        }

        /// <summary>
        /// 管理対象とするフォームに存在するコントロールを初期化します。
        /// </summary>
        public void InitializeControlsOfForm()
        {
            // Nothing happens without an owner form. The helper's result is collected into a list
            // only to hand InitializeControls an array.
            if (this._ownerForm != null)
            {
                List<Control> tempControls = new List<Control>(ControlTools.GetAllControls(this._ownerForm));
                this.InitializeControls(tempControls.ToArray());
            }
        }

        /// <summary>
        /// イベントを捕まえるための初期化処理を行わないシートの一覧を取得します。
        /// </summary>
        public List<Sheet> NonInitializeSheets
        {
            get
            {
                // A sheet listed here before InitializeControlsOfForm is not configured and gets
                // no sheet handlers. It then falls through to the generic branch, so if it can
                // take focus it still gets control_KeyDown and the focus handlers like any other
                // control.
                return _nonInitializeSheets;
            }
        }

        /// <summary>
        /// コントロールを初期化します。
        /// </summary>
        /// <param name="controls">初期化するコントロールのコレクションを指定します。</param>
        protected void InitializeControls(Control[] controls)
        {
            // 各イベントのデリゲートに対するメソッドを設定する
            EventHandler gotFocusHandler = new EventHandler(control_GotFocus);
            EventHandler lostFocusHandler = new EventHandler(control_LostFocus);
            KeyEventHandler keyDownHandler = new KeyEventHandler(control_KeyDown);
            MouseEventHandler mouseDownHandler = new MouseEventHandler(sheet_MouseDown);
            MouseEventHandler mouseUpHandler = new MouseEventHandler(sheet_MouseUp);
            KeyEventHandler sheetKeyDownHandler = new KeyEventHandler(sheet_KeyDown);
            SelectionSizeChangedEventHandler selectionSizeChangedHandler = new SelectionSizeChangedEventHandler(sheet_SelectionSizeChanged);
            EnteringCellEventHandler enteringCellHandler = new EnteringCellEventHandler(sheet_EnteringCell);
            EventHandler enteredCellHandler = new EventHandler(sheet_EnteredCell);
            EnterEditEventHandler enterEditHandler = new EnterEditEventHandler(sheet_EnterEdit);
            LeaveEditEventHandler leaveEditHandler = new LeaveEditEventHandler(sheet_LeaveEdit);
            CellNotifyEventHandler cellNotifyHandler = new CellNotifyEventHandler(sheet_CellNotify);

            // シートの場合
            foreach (Control control in controls)
            {
                // Each delegate is created once and shared by all controls. Handlers are only
                // added, never removed first, so a control passed in twice gets each handler
                // twice.
                Sheet sheet = control as Sheet;
                if ((sheet != null) && !this.NonInitializeSheets.Contains(sheet))
                {
                    // Handlers are attached after InitializeSheet, so changes made during setup,
                    // such as moving ActivePosition, do not reach this manager's handlers.
                    this.InitializeSheet(sheet);
                    sheet.MouseDown += mouseDownHandler;
                    sheet.MouseUp += mouseUpHandler;
                    sheet.KeyDown += sheetKeyDownHandler;
                    sheet.SelectionSizeChanged += selectionSizeChangedHandler;
                    sheet.EnteringCell += enteringCellHandler;
                    sheet.EnteredCell += enteredCellHandler;
                    sheet.EnterEdit += enterEditHandler;
                    sheet.LeaveEdit += leaveEditHandler;
                    sheet.CellNotify += cellNotifyHandler;
                    // Sheets get the focus handlers but not control_KeyDown; their keys go to
                    // sheet_KeyDown instead.
                    control.GotFocus += gotFocusHandler;
                    control.LostFocus += lostFocusHandler;
                    continue;
                }

                // キャッチ可能なコントロールの場合
                // (Buttonは含まれない)
                if (control.CanFocus)
                {
                    // キーボードに対するイベント処理を捕まえるためにイベントハンドラを設定する
                    control.KeyDown += keyDownHandler;

                    // フォーカスを捕まえるためにイベントハンドラを設定する
                    control.GotFocus += gotFocusHandler;
                    control.LostFocus += lostFocusHandler;

                    continue;
                }
            }
        }

        /// <summary>
        /// コントロールのGotFocusイベントに、EditManager.control_GotFocusメソッドを追加します。
        /// </summary>
        /// <param name="control">追加するコントロールを指定します。</param>
        public void AddControlGotFocusEvent(Control control)
        {
            // Lets a control outside the initial scan become active on focus. No LostFocus handler
            // is added, so the manager keeps this control as active until another hooked control
            // gains or loses focus.
            control.GotFocus += new EventHandler(control_GotFocus);
        }

        /// <summary>
        /// コントロールのKeyDownイベントに、EditManager.control_KeyDownメソッドを追加します。
        /// </summary>
        /// <param name="control">追加するコントロールを指定します。</param>
        public void AddControlKeyDownEvent(Control control)
        {
            // The added handler acts only while this control is the active one, so it has an
            // effect only when the control also becomes active through a focus hook or
            // SetActiveControl.
            control.KeyDown += new KeyEventHandler(control_KeyDown);
        }

        /// <summary>
        /// シートを初期化します。
        /// </summary>
        /// <param name="sheet">初期化するシートを指定します。</param>
        protected void InitializeSheet(Sheet sheet)
        {
            // アクションの上書き
            if (sheet.ShortCuts.Contains(Keys.F2))
            {
                // Removing the sheet's own F2 and Return shortcuts leaves those keys to
                // sheet_KeyDown. There F2 opens the cell editor through EditCell, and Return moves
                // the active cell right, or left with Shift.
                sheet.ShortCuts.Remove(Keys.F2);
            }

            if (sheet.ShortCuts.Contains(Keys.Return))
            {
                sheet.ShortCuts.Remove(Keys.Return);
            }

            // アクションの新規設定は、KeyDownイベントの処理で行っている
            // (一定条件でIMEがEnter等を捕まえている関係かと思われる）。

            // Sheetの共同プロパティの設定（コピー・ペーストの方式の設定）
            sheet.AllowClipboard = false;
            // With AllowClipboard off, the Ctrl+C, Ctrl+X and Ctrl+V keys are handled in
            // sheet_KeyDown, which routes them to Copy, Cut and Paste on AppClipboard.
            // FormulaValue is also the mode Clear passes to sheet.Clear.
            sheet.ClipMode = DataTransferMode.FormulaValue;

            // Sheetの共同プロパティの設定（色の設定）
            SetSheetColors(sheet, this._disabledBackColor);

            // Sheetの個別プロパティの設定
            if (sheet.ViewMode == GrapeCity.Win.ElTabelleSheet.ViewMode.Normal)
            {
                // Only sheets in Normal view mode get these editing settings. Shortcut, clipboard
                // and color setup above applies to every sheet regardless of mode.
                sheet.AutoCalculate = false;
                sheet.SyncFormula = false;
                sheet.HighlightEditText = true;
                sheet.ProcessTabKey = false;
                sheet.Protect = true;
                sheet.MouseWheelAction = MouseWheelAction.ScrollLine;

                // A sheet showing both header bands is switched from cell selection to row
                // selection, with row resizing locked; any other SelectableArea value is kept.
                // Without both headers, selection is turned off, which later disables row insert
                // and insert-and-paste in RefreshEnabledsOfSheet.
                if (sheet.RowHeaders.Visible && sheet.ColumnHeaders.Visible)
                {
                    if (sheet.SelectableArea == SelectableArea.Cells)
                    {
                        sheet.SelectableArea = SelectableArea.Row;
                        sheet.RowHeaders.AllowResize = false;
                    }
                }
                else
                {
                    sheet.SelectableArea = SelectableArea.None;
                }

                // Skipped for sheets with no columns or rows and for disabled sheets. Otherwise
                // the active cell starts at the position the helper computes from (0, 0).
                if ((sheet.MaxColumns >= 1) && (sheet.MaxRows >= 1) && sheet.Enabled)
                {
                    sheet.ActivePosition = ElTabelleTools.GetNextCellPositionForEditCell(
                        sheet, new GrapeCity.Win.ElTabelleSheet.Position(0, 0), true
                        );
                }

                // KeepHighlighted sheets start with the unfocused dark gray active border;
                // control_GotFocus later turns it black.
                if (sheet.KeepHighlighted)
                {
                    SetSheetLostFocusActiveBoder(sheet);
                }
            }
        }

        /// <summary>
        /// フォーム内のすべてのシートの色を再設定します。
        /// </summary>
        /// <param name="form"></param>
        /// <param name="disabledBackColor"></param>
        public static void RefreshSheetsColor(Form form, Color disabledBackColor)
        {
            // Static, so it can recolor sheets on any form, including sheets never initialized by
            // a manager. It changes only the three colors that SetSheetColors sets.
            foreach (Control control in ControlTools.GetAllControls(form, typeof(Sheet)))
            {
                SetSheetColors((Sheet)control, disabledBackColor);
            }
        }

        /// <summary>
        /// シートの各コントロールに共通の色を設定します。
        /// </summary>
        /// <param name="sheet"></param>
        /// <param name="disabledBackColor"></param>
        protected static void SetSheetColors(Sheet sheet, Color disabledBackColor)
        {
            // The gray area uses the window background and disabled cells keep the normal text
            // color, so only the background color marks a cell as disabled.
            sheet.GrayAreaColor = SystemColors.Window;
            sheet.DisabledBackColor = disabledBackColor;
            sheet.DisabledForeColor = SystemColors.WindowText;
        }

        /// <summary>
        /// コントロールがアクティブになった場合の処理を行います。
        /// </summary>
        /// <param name="control"></param>
        protected void SetControlActived(Control control)
        {
            // Selecting all text on activation lets typing replace the value. Control types other
            // than TextBox and NumericUpDown are left alone.
            TextBox textBox = control as TextBox;
            if (textBox != null)
            {
                textBox.SelectAll();
                return;
            }

            NumericUpDown numericUpDown = control as NumericUpDown;
            if (numericUpDown != null)
            {
                // The selection length comes from Value.ToString(), so a Value of 1234 selects 4
                // characters from the start of the text.
                numericUpDown.Select(0, numericUpDown.Value.ToString().Length);
                return;
            }
        }

        #endregion

        #region 編集

        /// <summary>
        /// シートのセルの「切り取り」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool CutEnabled
        {
            get
            {
                // Like the other enabled flags, this one is static. RefreshEnableds overwrites it
                // on each focus or selection change, and sheet_KeyDown checks it before running
                // Cut. A value set directly holds only until the next refresh.
                return _cutEnabled;
            }
            set
            {
                _cutEnabled = value;
            }
        }

        /// <summary>
        /// シートのセルの「コピー」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool CopyEnabled
        {
            get
            {
                return _copyEnabled;
            }
            set
            {
                _copyEnabled = value;
            }
        }

        /// <summary>
        /// シートのセルの「貼り付け」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool PasteEnabled
        {
            get
            {
                return _pasteEnabled;
            }
            set
            {
                _pasteEnabled = value;
            }
        }

        /// <summary>
        /// シートの行データの「挿入→貼り付け」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool InsertRowPasteEnabled
        {
            get
            {
                return _insertRowPasteEnabled;
            }
            set
            {
                _insertRowPasteEnabled = value;
            }
        }

        /// <summary>
        /// シートの行の「挿入」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool InsertRowEnabled
        {
            get
            {
                return _insertRowEnabled;
            }
            set
            {
                _insertRowEnabled = value;
            }
        }

        /// <summary>
        /// シートのセルの「クリア」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool ClearEnabled
        {
            get
            {
                return _clearEnabled;
            }
            set
            {
                _clearEnabled = value;
            }
        }

        /// <summary>
        /// シートの行データの「削除」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool DeleteEnabled
        {
            get
            {
                return _deleteEnabled;
            }
            set
            {
                _deleteEnabled = value;
            }
        }

        /// <summary>
        /// シートのセルの「編集->セルの編集」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool EditCellEnabled
        {
            get
            {
                return _editCellEnabled;
            }
            set
            {
                _editCellEnabled = value;
            }
        }

        /// <summary>
        /// シートのセルの「編集->すべて選択」操作が可能であるか否かを示す値を取得または設定します。
        /// </summary>
        public static bool SelectAllEnabled
        {
            get
            {
                return _selectAllEnabled;
            }
            set
            {
                _selectAllEnabled = value;
            }
        }

        /// <summary>
        /// シートのセルの操作の可能状態を調べてプロパティにセットします。
        /// </summary>
        /// <param name="control"></param>
        protected void RefreshEnableds(Control control)
        {
            // Sheets get an evaluation based on their selection. Any other control, and null,
            // turns every sheet command off below.
            Sheet sheet = control as Sheet;
            if (sheet != null)
            {
                this.RefreshEnabledsOfSheet(sheet);
                return;
            }

            // EditManagerの構造上、Sheet以外のコントロールのGotFocusイベントも
            // EditManager.control_GotFocusメソッドで捕まえる必要があるので、
            // ここでは以下のように保護する。

            EditManager.CutEnabled = false;
            EditManager.CopyEnabled = false;
            EditManager.PasteEnabled = false;

            EditManager.InsertRowPasteEnabled = false;
            EditManager.InsertRowEnabled = false;

            EditManager.ClearEnabled = false;
            EditManager.DeleteEnabled = false;
            EditManager.EditCellEnabled = false;

            // Select all stays available only for a multi-select ListView, matching
            // SelectAllForListView, which does nothing otherwise.
            ListView listView = control as ListView;
            if ((listView != null) && listView.MultiSelect)
            {
                EditManager.SelectAllEnabled = true;
            }
            else
            {
                EditManager.SelectAllEnabled = false;
            }
        }

        /// <summary>
        /// シートのセルの操作の可能状態を調べてプロパティにセットします。
        /// </summary>
        /// <param name="sheet"></param>
        protected void RefreshEnabledsOfSheet(Sheet sheet)
        {
            // 編集中または行が無い場合は何もできない
            if (sheet.EditState || (sheet.MaxRows == 0))
            {
                // While a cell editor is open, or when the sheet has no rows, every command is
                // off, copy and select all included.
                CutEnabled = false;
                CopyEnabled = false;
                PasteEnabled = false;

                InsertRowPasteEnabled = false;
                InsertRowEnabled = false;

                ClearEnabled = false;
                DeleteEnabled = false;
                EditCellEnabled = false;

                SelectAllEnabled = false;
                return;
            }

            // アクティブのみの選択は、コピーとすべて選択以外何もできない
            if (sheet.EditType == EditType.Active)
            {
                // This check runs before the selection shape is looked at, so even a row selection
                // on such a sheet allows no cut, paste or delete.
                EditManager.CutEnabled = false;
                EditManager.CopyEnabled = true;
                EditManager.PasteEnabled = false;

                EditManager.InsertRowPasteEnabled = false;
                EditManager.InsertRowEnabled = false;

                EditManager.ClearEnabled = false;
                EditManager.DeleteEnabled = false;
                EditManager.EditCellEnabled = false;

                EditManager.SelectAllEnabled = true;
                return;
            }

            // 行選択の場合
            Range[] rowRanges = sheet.GetBlocks(BlocksType.Row);
            // Any row block makes this a row selection. Cut and delete act on whole rows, plain
            // paste needs text on AppClipboard, and insert-and-paste needs data on AppClipboard.
            // Clear and cell edit are off.
            if (rowRanges.Length > 0)
            {
                EditManager.CutEnabled = true;
                EditManager.CopyEnabled = true;
                EditManager.PasteEnabled = AppClipboard.ContainsText();

                EditManager.InsertRowPasteEnabled = AppClipboard.ContainsData();
                EditManager.InsertRowEnabled = true;

                EditManager.ClearEnabled = false;
                EditManager.DeleteEnabled = true;
                EditManager.EditCellEnabled = false;

                EditManager.SelectAllEnabled = true;
                return;
            }

            // セル選択の場合
            Range[] cellRanges = sheet.GetBlocks(BlocksType.Cell);

            // One editability check over all cell blocks drives cut, paste, clear and cell edit
            // together, while copy is allowed even for cells that fail the check. Row insertion
            // depends only on SelectableArea, so a sheet set to None in InitializeSheet cannot
            // insert rows.
            bool cellOperateEnabled = ElTabelleTools.IsCellEditEnabled(sheet, cellRanges);
            EditManager.CutEnabled = cellOperateEnabled;
            EditManager.CopyEnabled = true;
            EditManager.PasteEnabled = cellOperateEnabled ? AppClipboard.ContainsText() : false;

            EditManager.InsertRowPasteEnabled = (sheet.SelectableArea != SelectableArea.None) ? AppClipboard.ContainsData() : false;
            EditManager.InsertRowEnabled = (sheet.SelectableArea != SelectableArea.None) ? true : false;

            EditManager.ClearEnabled = cellOperateEnabled;
            EditManager.DeleteEnabled = false;
            EditManager.EditCellEnabled = cellOperateEnabled;
            EditManager.SelectAllEnabled = true;
        }

        /// <summary>
        /// 選択範囲のセルのデータを切り取ります。
        /// </summary>
        /// <returns>切り取ることができた場合は<see langword="true"/>、それ以外の場合は<see langword="false"/>。</returns>
        public bool Cut()
        {
            // Cut is a copy followed by removal. A row selection is deleted without the data
            // confirmation, and a cell selection is cleared. If Copy fails, nothing is removed. A
            // cleared cell selection counts as handled even if SheetCellClearing cancels the
            // clear.
            bool handled = false;
            Sheet sheet = _activeControl as Sheet;

            if (sheet != null)
            {
                // Exactly one cell block is required. With several blocks a warning is shown and
                // false is returned. With no active sheet, false is returned silently.
                if (sheet.GetBlocks(BlocksType.Cell).Length == 1)
                {
                    // コピー。
                    if (this.Copy(AppClipboardWorkTypes.CutCopy))
                    {
                        // 行選択の場合は削除。
                        if (sheet.GetBlocks(BlocksType.Row).Length == 1)
                        {
                            // Delete(false) can still be canceled by SheetRowQueryDelete; handled
                            // then stays false even though the rows were already copied.
                            if (this.Delete(false))
                            {
                                handled = true;
                            }
                        }
                        // セル選択の場合はクリア。
                        else
                        {
                            this.Clear();
                            handled = true;
                        }
                    }
                }
                else
                {
                    ElTabelleTools.ShowMessage(sheet, "複数の選択範囲に対して実行できません。", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }

            return handled;
        }

        /// <summary>
        /// 選択範囲のセルのデータをコピーします。
        /// </summary>
        /// <param name="workType">クリップボードに設定するときの作業です。</param>
        /// <returns></returns>
        public bool Copy(AppClipboardWorkTypes workType)
        {
            bool handled = false;
            Sheet sheet = _activeControl as Sheet;

            // シートがアクティブの場合
            if (sheet != null)
            {
                // Copy works only on a single block. Several blocks trigger a warning and return
                // false; no active sheet returns false without a message.
                Range[] selectedRanges = sheet.GetBlocks(BlocksType.Cell);

                // 選択範囲が１つのみの場合のみ実行可能
                if (selectedRanges.Length == 1)
                {
                    // The info object lists only visible top-left merge cells and maps their sheet
                    // column and row to compact 0-based indexes. Hidden rows and columns and the
                    // covered parts of merged areas therefore add no empty fields to the text.
                    Range selectedRange = selectedRanges[0];

                    // 選択範囲のセルの情報を取得
                    CellPositionInfoOfCopyAndPaste cellInfo = new CellPositionInfoOfCopyAndPaste(sheet, selectedRange);

                    // クリップボードに設定するデータ
                    List<List<string>> clipTextRows = new List<List<string>>();

                    // 選択範囲の行数分ループ
                    for (int rowIndex = 0; rowIndex < cellInfo.RowIndexes.Count; rowIndex++)
                    {
                        // The text grid is pre-filled with nulls, sized by the compact indexes.
                        // Cells that stay null become empty fields between tabs.
                        List<string> clipTextRow = new List<string>();
                        for (int colIndex = 0; colIndex < cellInfo.ColIndexes.Count; colIndex++)
                        {
                            clipTextRow.Add(null);
                        }
                        clipTextRows.Add(clipTextRow);
                    }

                    // 選択範囲のセルの数分ループ
                    foreach (GrapeCity.Win.ElTabelleSheet.Position pos in cellInfo.Positions)
                    {
                        // クリップボードの行列に設定する値
                        int colIndex = cellInfo.ColIndexes[pos.Column];
                        // Example: copying rows 2..4 with row 3 hidden gives RowIndexes {2:0,
                        // 4:1}, so sheet row 4 lands in text row 1.
                        int rowIndex = cellInfo.RowIndexes[pos.Row];

                        // クリップボードに設定する文字列
                        string clipText = "";

                        // セルのデータの取得
                        Cell cell = sheet[pos.Column, pos.Row];

                        // セルの入力コントロールで処理を分ける
                        if (cell.Editor is GrapeCity.Win.ElTabelleSheet.Editors.TextEditor)
                        {
                            // A text cell whose Tag is a non-empty string copies the Tag instead
                            // of its Text.
                            if ((cell.Tag != null) && (cell.Tag.GetType() == typeof(string)) && (((string)cell.Tag).Length > 0))
                            {
                                clipText = (string)cell.Tag;
                            }
                            else
                            {
                                clipText = cell.Text;
                            }
                        }
                        else if (cell.Editor is LabelEditor)
                        {
                            LabelEditor labelEditor = cell.Editor as LabelEditor;

                            // コンボの場合は、Textにキーも登録されているのでTextを使用する。
                            if ((labelEditor != null) && (labelEditor.Text != null))
                            {
                                clipText = labelEditor.Text;
                            }
                            else
                            {
                                // A label editor with no Text of its own falls back to the cell's
                                // Text.
                                clipText = cell.Text;
                            }
                        }
                        else
                        {
                            clipText = cell.Text;
                        }

                        // 文字列に、改行またはタブが含まれている場合は、文字列全体をダブルクォートで囲む
                        if ((clipText.IndexOf('\n') >= 0) || (clipText.IndexOf('\t') >= 0))
                        {
                            // Quoting keeps a cell that contains a line break or tab as one field,
                            // instead of letting it split into extra rows or columns of the text.
                            clipText = '"' + clipText + '"';
                        }

                        // 文字列が空文字以外はクリップボードの配列に文字列を格納
                        if (clipText.Length > 0)
                        {
                            clipTextRows[rowIndex][colIndex] = clipText;
                        }
                    }

                    // クリップボードに設定する全体の文字列
                    string clipTotalText = "";

                    // クリップボードの配列から全体の文字列を作成
                    for (int rowIndex = 0; rowIndex < cellInfo.RowIndexes.Count; rowIndex++)
                    {
                        for (int colIndex = 0; colIndex < cellInfo.ColIndexes.Count; colIndex++)
                        {
                            if (colIndex > 0)
                            {
                                // Tabs separate columns and every row, the last included, ends
                                // with Environment.NewLine. Example: a 2x2 block holding 1, 2, an
                                // empty cell and 4 gives "1\t2\r\n\t4\r\n" on Windows.
                                clipTotalText += "\t";
                            }

                            if (clipTextRows[rowIndex][colIndex] != null)
                            {
                                clipTotalText += clipTextRows[rowIndex][colIndex];
                            }
                        }

                        clipTotalText += Environment.NewLine;
                    }

                    // 選択されている範囲が行の場合は、行データならクリップボードに
                    // 設定しておいて外部エクセルへはテキスト部分を設定するようにする。
                    if (selectedRange.RangeStyle == RangeStyle.Row)
                    {
                        // For a row-style selection the rows TopRow..BottomRow form the row set.
                        // SheetRowCopying subscribers can fill Datas themselves; when
                        // DefaultCommand is still true after the event, SeetEdits.CopyRow fills
                        // it.
                        SheetRows sheetRows = new SheetRows(selectedRange.TopRow, selectedRange.BottomRow);

                        // コピーする行データを取得する
                        object[] sheetDatas = new object[sheetRows.Count];
                        SheetRowDatasEventArgs copyArgs = new SheetRowDatasEventArgs(sheetRows, sheetDatas);

                        if (SheetRowCopying != null)
                        {
                            SheetRowCopying(sheet, copyArgs);
                        }

                        if (copyArgs.DefaultCommand)
                        {
                            _seetEdits.CopyRow(sheet, copyArgs);
                        }

                        // 行データが存在している場合は、それをクリップボードに設定
                        if ((copyArgs.Datas != null) && (copyArgs.Datas[0] != null))
                        {
                            // Row data is attached only when the first slot is filled. The same
                            // text is stored in both cases, and without row data on the clipboard
                            // Paste takes its text branch.
                            AppClipboard.SetData(
                                workType,
                                AppClipboardSheetDataTypes.String,
                                clipTotalText,
                                copyArgs);
                        }
                        else
                        {
                            AppClipboard.SetText(
                                workType,
                                AppClipboardSheetDataTypes.String,
                                clipTotalText);
                        }

                        if (SheetRowCopyed != null)
                        {
                            // SheetRowCopyed is raised whether or not row data was attached.
                            SheetRowCopyed(sheet, new SheetRowsEventArgs(sheetRows));
                        }

                        handled = true;
                    }
                    else
                    {
                        // 外部エクセルへ設定するテキスト
                        AppClipboard.SetText(workType, AppClipboardSheetDataTypes.Cell, clipTotalText);

                        handled = true;
                    }
                }
                else
                {
                    ElTabelleTools.ShowMessage(sheet, "複数の選択範囲に対して実行できません。", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }

            return handled;
        }

        /// <summary>
        /// クリップボードのデータを適切な方法で貼り付けを行います。
        /// </summary>
        /// <param name="insertRow">貼り付ける際に行挿入して貼り付けを行うか（行データの場合のみ有効です）を示す値。<see langword="true"/> なら行挿入後に貼り付けを行います。</param>
        /// <returns></returns>
        public bool Paste(bool insertRow)
        {
            // Paste(false) is what Ctrl+V runs. Paste(true) inserts rows before pasting, and
            // insertRow matters only for row data; the text branch ignores it.
            bool handled = false;
            Sheet sheet = _activeControl as Sheet;

            // シートがアクティブの場合
            if (sheet != null)
            {
                // クリップボードのデータ取得
                string clipText = AppClipboard.GetText();

                // クリップボードのデータがある場合のみ実行
                if (clipText.Length > 0)
                {
                    // An empty clipboard text makes Paste return false. Row data stored by Copy
                    // always carries its text, so a Copy-made row clipboard never hits this.
                    Range[] selectedRanges = sheet.GetBlocks(BlocksType.Cell);

                    // Row data on the clipboard takes precedence over text and is pasted row-wise
                    // through SeetEdits instead of cell by cell.
                    if (AppClipboard.Contains(typeof(SheetRowDatasEventArgs)))
                    {
                        // 行の貼り付けの場合は選択範囲が１つのみの場合のみ実行可能
                        if (selectedRanges.Length == 1)
                        {
                            // The value from BeginUpdate is handed back to EndUpdate once the row
                            // paste finishes or is canceled.
                            bool updating = ElTabelleTools.BeginUpdate(sheet);

                            SheetRowDatasEventArgs dataArgs = (SheetRowDatasEventArgs)AppClipboard.GetData();

                            object[] datas = null;

                            // 貼り付け範囲が１行の場合は、貼りつける行数に広げる
                            if (selectedRanges[0].RowCount == 1)
                            {
                                // A single-row target grows to as many rows as were copied and
                                // uses the copied data as it is. Example: 3 copied rows pasted
                                // onto row 10 cover rows 10..12.
                                selectedRanges[0] = new Range(
                                    selectedRanges[0].Position,
                                    new Size(selectedRanges[0].ColumnCount, dataArgs.Rows.Count));
                                datas = dataArgs.Datas;
                            }
                            else
                            {
                                // 貼り付け範囲の行数分、行データを繰り返して割り当てる
                                datas = new object[selectedRanges[0].RowCount];
                                // A multi-row target cycles through the copied rows. Example: 2
                                // copied rows pasted over 5 rows use source rows 0, 1, 0, 1, 0. A
                                // target shorter than the copy takes only the first copied rows.
                                int rowIndexSource = 0;
                                for (int rowIndex = 0; rowIndex <= selectedRanges[0].RowCount - 1; rowIndex++)
                                {
                                    datas[rowIndex] = dataArgs.Datas[rowIndexSource];
                                    rowIndexSource++;

                                    if (rowIndexSource >= dataArgs.Rows.Count)
                                    {
                                        rowIndexSource = 0;
                                    }
                                }
                            }

                            // The bottom row is clamped to the last sheet row. Example: on a
                            // 20-row sheet, a widened range 18..20 becomes rows 18..19.
                            SheetRows sheetRows = new SheetRows(
                                selectedRanges[0].TopRow,
                                selectedRanges[0].BottomRow < sheet.MaxRows ? selectedRanges[0].BottomRow : sheet.MaxRows - 1);

                            SheetRowDatasAndCancelEventArgs eventArgs = new SheetRowDatasAndCancelEventArgs(sheetRows, datas, false);

                            // SeetEdits.CanPasteRow may cancel first. SheetRowPasting is raised
                            // only if it did not, and it may cancel too or clear DefaultCommand to
                            // do the work itself.
                            _seetEdits.CanPasteRow(sheet, eventArgs);
                            if (!eventArgs.Cancel)
                            {
                                if (SheetRowPasting != null)
                                {
                                    SheetRowPasting(sheet, eventArgs);
                                }
                            }

                            if (!eventArgs.Cancel)
                            {
                                bool done = true;

                                // 行の挿入をする場合
                                if (insertRow && eventArgs.DefaultCommand)
                                {
                                    // Rows are inserted only while DefaultCommand is set. A
                                    // refused insert, because of overlapping blocks, data at the
                                    // sheet end or a canceled SheetRowInserting, stops the paste
                                    // and leaves handled false.
                                    done = InsertRowOfRenges(sheet, selectedRanges);
                                }

                                // 行の挿入が成功した場合
                                if (done)
                                {
                                    if (eventArgs.DefaultCommand)
                                    {
                                        _seetEdits.PasteRow(sheet, eventArgs);
                                    }

                                    if (SheetRowPasted != null)
                                    {
                                        SheetRowPasted(sheet, new SheetRowDatasEventArgs(sheetRows, datas));
                                    }

                                    // 選択行を移動したように表示
                                    if (!insertRow)
                                    {
                                        // Without insertion, the pasted rows become the selection
                                        // as one row-style range starting at the first pasted row.
                                        // With insertion, InsertRowOfRenges has already selected
                                        // the new rows.
                                        sheet.UIReSelection(new Range(
                                                0, sheetRows[0], new Size(1, sheetRows.Count),
                                                RangeStyle.Row)
                                            );
                                    }

                                    handled = true;
                                }
                            }
                            else
                            {
                                // A cancel from either CanPasteRow or SheetRowPasting shows the
                                // same warning. Its wording depends on whether rows were being
                                // inserted.
                                string action = "";
                                if (insertRow)
                                {
                                    action = "挿入";
                                }
                                else
                                {
                                    action = "貼り付け";
                                }
                                ElTabelleTools.ShowMessage(sheet, action + "する行データは、この表に対して適用できません。", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                            }

                            // Drawing resumes whether the row paste was done or canceled.
                            ElTabelleTools.EndUpdate(sheet, updating);
                        }
                        else
                        {
                            ElTabelleTools.ShowMessage(sheet, "複数の選択範囲に対して実行できません。", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        }
                    }
                    else
                    {
                        // Text branch: the clipboard text becomes a 2-D string matrix,
                        // SheetCellPasting may cancel, and each selected block is filled. handled
                        // becomes true even when the paste was canceled.
                        bool updating = ElTabelleTools.BeginUpdate(sheet);

                        // Excelで設定したテキストを二次配列入れ込む
                        string[,] pasteMatrixText = TextTools.ToMatrixText(clipText);

                        SheetCellPasteCancelEventArgs eventPasting = new SheetCellPasteCancelEventArgs(pasteMatrixText, false);

                        if (SheetCellPasting != null)
                        {
                            SheetCellPasting(sheet, eventPasting);
                        }

                        if (!eventPasting.Cancel)
                        {
                            // 選択している範囲の数だけループ
                            foreach (Range range in selectedRanges)
                            {
                                // The matrix dimensions are read for each block, but they are the
                                // same for every block.
                                int pasteMatrixTextRowCount = pasteMatrixText.GetLength(0);
                                int pasteMatrixTextColCount = pasteMatrixText.GetLength(1);

                                // セルの情報を取得
                                CellPositionInfoOfCopyAndPaste cellInfo = null;

                                // 選択範囲が結合セルの場合、範囲を変える必要がある
                                // 貼り付けをすることで縦・横で収まらない文字列の場合、
                                // 結合セルの範囲より大きい元になる可能性があるため。
                                Range targetRange = range;

                                // 結合セルかどうか
                                Range mergeRange = ElTabelleTools.GetMergeRangeOfPotision(sheet, range.LeftColumn, range.TopRow);
                                // When the block equals the merge area at its top-left corner,
                                // meaning a single cell or exactly one merged cell, the target
                                // grows from there through GetCellRange. A larger selection is
                                // filled as selected, with the text repeated across it.
                                if (mergeRange == range)
                                {
                                    targetRange = CellPositionInfoOfCopyAndPaste.GetCellRange(
                                        sheet, range.Position,
                                        pasteMatrixTextRowCount, pasteMatrixTextColCount
                                        );
                                }

                                cellInfo = new CellPositionInfoOfCopyAndPaste(sheet, targetRange);
                                
                                // 選択範囲の行・列分ループ
                                foreach (GrapeCity.Win.ElTabelleSheet.Position pos in cellInfo.Positions)
                                {
                                    // Cells that fail the edit check are skipped but still take
                                    // their place in the pattern, because the indexes come from
                                    // cellInfo and not from the cells actually written.
                                    if (ElTabelleTools.IsCellEditEnabled(sheet, pos.Column, pos.Row))
                                    {
                                        int col = cellInfo.ColIndexes[pos.Column];
                                        if (col >= pasteMatrixTextRowCount)
                                        {
                                            col = col % pasteMatrixTextRowCount;
                                        }

                                        int row = cellInfo.RowIndexes[pos.Row];
                                        if (row >= pasteMatrixTextColCount)
                                        {
                                            row = row % pasteMatrixTextColCount;
                                        }

                                        // Textプロパティにセルを設定します。
                                        sheet[pos.Column, pos.Row].Text = pasteMatrixText[col, row];
                                    }
                                }

                                // 選択範囲を貼り付けしたサイズに変更
                                if (selectedRanges.Length <= 1)
                                {
                                    // A single block replaces the selection with the filled
                                    // target. With several blocks, each target is added to the
                                    // current selection instead.
                                    sheet.UIReSelection(new Range(
                                        targetRange.LeftColumn, targetRange.TopRow,
                                        targetRange.RightColumn, targetRange.BottomRow)
                                    );
                                }
                                else
                                {
                                    sheet.UIAddSelection(new Range(
                                        targetRange.LeftColumn, targetRange.TopRow,
                                        targetRange.RightColumn, targetRange.BottomRow)
                                    );
                                }
                            }

                            // SheetCellPasted is raised only when SheetCellPasting did not cancel.
                            if (SheetCellPasted != null)
                            {
                                SheetCellPasted(sheet, new EventArgs());
                            }
                        }

                        ElTabelleTools.EndUpdate(sheet, updating);

                        handled = true;
                    }
                }
            }

            return handled;
        }

        /// <summary>
        /// 選択範囲の前に行を挿入します。
        /// </summary>
        /// <returns></returns>
        public bool InsertRow()
        {
            bool handled = false;
            Sheet sheet = _activeControl as Sheet;

            if (sheet != null)
            {
                // Rows are inserted before every selected cell block; the result comes straight
                // from InsertRowOfRenges.
                if (InsertRowOfRenges(sheet, sheet.GetBlocks(BlocksType.Cell)))
                {
                    handled = true;
                }
            }

            return handled;
        }

        /// <summary>
        /// 選択範囲の前に行を挿入します。
        /// </summary>
        /// <returns></returns>
        protected bool InsertRowOfRenges(Sheet sheet, Range[] ranges)
        {
            bool handled = false;

            // 複数の範囲で行位置が重なっている場合は実行しない
            if (!IsRangeRowOverlap(ranges))
            {
                // The count of new rows is the sum of the block heights. Example: blocks of 2 and
                // 3 rows insert 5 rows.
                int insertRowCount = 0;
                for (int i = 0; i <= ranges.Length - 1; i++)
                {
                    insertRowCount += ranges[i].RowCount;
                }

                // データ行の挿入
                if (!ElTabelleTools.IsRowDatas(sheet, sheet.MaxRows - insertRowCount, sheet.MaxRows - 1))
                {
                    // Insertion is allowed only when the last insertRowCount rows of the sheet
                    // hold no data. Example: on a 100-row sheet, inserting 5 rows checks rows
                    // 95..99 and shows a warning if any has data.
                    bool updating = ElTabelleTools.BeginUpdate(sheet);

                    SheetRows rows = new SheetRows();

                    // 現在の選択行の連続データを作成
                    foreach (Range selectedRange in ranges)
                    {
                        rows.Add(selectedRange.TopRow, selectedRange.BottomRow);
                    }

                    // Subscribers see the row set before insertion and may cancel it, or clear
                    // DefaultCommand to take over. SheetRowInserted and a true result follow in
                    // both the default and the taken-over case.
                    SheetRowsCancelEventArgs eventInsert = new SheetRowsCancelEventArgs(rows, false);

                    if (SheetRowInserting != null)
                    {
                        SheetRowInserting(sheet, eventInsert);
                    }

                    if (!eventInsert.Cancel)
                    {
                        if (eventInsert.DefaultCommand)
                        {
                            // 範囲の行位置で降順にソート
                            Array.Sort(ranges, ElTabelleTools.CompareRangeRowDescending);

                            // Ranges are sorted bottom-first, so inserting at a lower block never
                            // shifts the rows of a block above it, and each TopRow stays valid.
                            // The sort reorders the caller's array in place.
                            foreach (Range selectedRange in ranges)
                            {
                                // 挿入する行の高さを設定される行に設定
                                int tempHeight = sheet.Rows[selectedRange.TopRow].Height;

                                // 行挿入
                                sheet.InsertRow(selectedRange.TopRow, selectedRange.RowCount, true);

                                // 挿入した行の高さを設定
                                for (int row = selectedRange.TopRow; row <= selectedRange.BottomRow; row++)
                                {
                                    // New rows take the height of the row that was at TopRow
                                    // before insertion. Example: inserting 2 rows at row 7, whose
                                    // height was 30, makes rows 7 and 8 both 30 high.
                                    sheet.Rows[row].Height = tempHeight;
                                }

                                // 挿入したセルの選択
                                Size rangeSize = selectedRange.Size;
                                // The selection height is clipped to the sheet end. Example: with
                                // MaxRows 10, TopRow 8 and a height of 3, a 2-row selection
                                // results.
                                Size rangeSize2 = new Size(
                                    rangeSize.Width,
                                    selectedRange.TopRow + selectedRange.Size.Height <= sheet.MaxRows ?
                                        selectedRange.Size.Height : sheet.MaxRows - selectedRange.TopRow
                                    );

                                Range cellRange = new Range(
                                    selectedRange.LeftColumn,
                                    selectedRange.TopRow,
                                    rangeSize2,
                                    RangeStyle.Row
                                    );

                                // A single block replaces the selection. Several blocks are added
                                // one by one, bottom-most first because of the sort.
                                if (ranges.Length == 1)
                                {
                                    sheet.UIReSelection(cellRange);
                                }
                                else
                                {
                                    sheet.UIAddSelection(cellRange);
                                }
                            }
                        }

                        if (SheetRowInserted != null)
                        {
                            SheetRowInserted(sheet, new SheetRowsEventArgs(rows));
                        }

                        handled = true;
                    }

                    ElTabelleTools.EndUpdate(sheet, updating);
                }
                else
                {
                    ElTabelleTools.ShowMessage(sheet, "データ行をシートの外にシフトすることはできません。", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            else
            {
                ElTabelleTools.ShowMessage(sheet, "選択範囲の行位置が重なっていますので実行できません。", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }

            return handled;
        }

        /// <summary>
        /// 現在選択されているセルのデータをクリアします。
        /// </summary>
        /// <remarks>
        /// セル書式はクリアされません。
        /// </remarks>
        public void Clear()
        {
            Sheet sheet = _activeControl as Sheet;

            if (sheet != null)
            {
                // Clears values only, in FormulaValue mode, going from the bottom-right to the
                // top-left of each block. Merged areas are cleared once through their top-left
                // cell, and cells that fail the edit check are skipped.
                bool updating = ElTabelleTools.BeginUpdate(sheet);

                // 選択されているセルの範囲をすべて取得
                Range[] selectedRanges = sheet.GetBlocks(BlocksType.Cell);

                bool done = false;
                // One cancel-args object covers all blocks. SheetCellClearing is raised at most
                // once, just before the first cell that will actually be cleared; a cancel there
                // stops all loops with nothing cleared. If no cell qualifies, the event is never
                // raised.
                SheetCellClearCancelEventArgs eventClearing = new SheetCellClearCancelEventArgs(selectedRanges, false);

                foreach (Range range in selectedRanges)
                {
                    // Iteratorを使用したが、セルにフォーカスのある状態だとIteratorを
                    // 使用すると内部でExceptionが発生し、
                    // Iteratorを使用せずにすれば解決したところが、
                    // なぜ解決できるのかは原因を特定できていない。
                    for (int row = range.BottomRow; row >= range.TopRow; row--)
                    {
                        for (int col = range.RightColumn; col >= range.LeftColumn; col--)
                        {
                            if (ElTabelleTools.IsMergeCellLeftTop(sheet, col, row)
                                && ElTabelleTools.IsCellEditEnabled(sheet, col, row))
                            {
                                // 一度だけイベント発生
                                if (!done && (SheetCellClearing != null))
                                {
                                    SheetCellClearing(sheet, eventClearing);
                                    if (eventClearing.Cancel)
                                    {
                                        break;
                                    }
                                }

                                // 結合セルを含めてクリア
                                sheet.Clear(ElTabelleTools.GetMergeRangeOfPotision(sheet, col, row), DataTransferMode.FormulaValue);

                                done = true;
                            }
                        }
                        if (eventClearing.Cancel)
                        {
                            break;
                        }
                    }
                    if (eventClearing.Cancel)
                    {
                        break;
                    }
                }

                // SheetCellCleared follows only if at least one cell was cleared.
                if (done && (SheetCellCleared != null))
                {
                    SheetCellCleared(sheet, new EventArgs());
                }

                ElTabelleTools.EndUpdate(sheet, updating);
            }
        }

        /// <summary>
        /// 選択された行を削除します。
        /// </summary>
        /// <param name="showAlerts">指定した行のいずれかにデータが存する場合の確認を行うか否かを指定する値。</param>
        /// <returns></returns>
        public bool Delete(bool showAlerts)
        {
            bool handled = false;
            Sheet sheet = _activeControl as Sheet;

            if (sheet != null)
            {
                // Deletion needs every selected block to be a row block: the counts of cell blocks
                // and row blocks must match, otherwise a warning is shown and false is returned.
                int cellRangeCount = sheet.GetBlocks(BlocksType.Cell).Length;
                Range[] rowRanges = sheet.GetBlocks(BlocksType.Row);

                if (rowRanges.Length == cellRangeCount)
                {
                    int r = 0;
                    // アラートを表示するかの判定
                    if (showAlerts)
                    {
                        // The confirmation is asked only when at least one deleted row holds data;
                        // showAlerts is reused to hold that result.
                        showAlerts = false;
                        for (r = 0; r <= rowRanges.Length - 1; r++)
                        {
                            if (ElTabelleTools.IsRowDatas(sheet, rowRanges[r].TopRow, rowRanges[r].BottomRow))
                            {
                                showAlerts = true;
                                break;
                            }
                        }
                    }

                    SheetRows rows = new SheetRows();

                    // 削除行の連続データを作成
                    foreach (Range rowRange in rowRanges)
                    {
                        rows.Add(rowRange.TopRow, rowRange.BottomRow);
                    }

                    // SheetRowQueryDelete subscribers may cancel. The text left in AlertText
                    // afterwards decides whether a Yes/No box is shown; an empty text deletes
                    // without asking.
                    SheetRowsQueryDeleteEventArgs eventQueryDelete = new SheetRowsQueryDeleteEventArgs(rows, false, showAlerts ? "選択範囲を削除します。" : "");

                    if (SheetRowQueryDelete != null)
                    {
                        SheetRowQueryDelete(sheet, eventQueryDelete);
                    }

                    if (!eventQueryDelete.Cancel)
                    {
                        // アラートの判定
                        DialogResult result = DialogResult.Yes;
                        if (eventQueryDelete.AlertText.Length > 0)
                        {
                            result = ElTabelleTools.ShowMessage(sheet, eventQueryDelete.AlertText, MessageBoxButtons.YesNo, MessageBoxIcon.Warning);
                        }
                        if (result == DialogResult.Yes)
                        {
                            // 既存データの削除
                            SheetRowsEventArgs eventDelete = new SheetRowsEventArgs(rows);

                            if (SheetRowDeleting != null)
                            {
                                // SheetRowDeleting runs before drawing is suspended. Clearing
                                // DefaultCommand there skips both SeetEdits.DeleteRow and the row
                                // removal, while SheetRowDeleted and a true result still follow.
                                SheetRowDeleting(sheet, eventDelete);
                            }

                            // 描画更新一時停止
                            bool updating = ElTabelleTools.BeginUpdate(sheet);

                            if (eventDelete.DefaultCommand)
                            {
                                _seetEdits.DeleteRow(sheet, eventDelete);

                                // 行を削除する場合、回り込みで選択範囲のインデックスが変わってしまう。
                                // それを防ぐために逆順で削除する。
                                for (int index = eventDelete.Rows.Count - 1; index >= 0; index--)
                                {
                                    // Each removal saves the removed row's height and then assigns
                                    // it to whatever row is last after RemoveRow. Example:
                                    // removing row 4 of height 25 sets the last row's height to
                                    // 25.
                                    int row = eventDelete.Rows[index];

                                    // 既存のデータの削除（シートの高さを維持したまま）
                                    int tempHeight = sheet.Rows[row].Height;
                                    sheet.RemoveRow(row, 1, true);
                                    sheet.Rows[sheet.MaxRows - 1].Height = tempHeight;
                                }
                            }

                            if (SheetRowDeleted != null)
                            {
                                SheetRowDeleted(sheet, new EventArgs());
                            }

                            handled = true;

                            // 描画更新再開
                            ElTabelleTools.EndUpdate(sheet, updating);
                        }
                    }
                }
                else
                {
                    ElTabelleTools.ShowMessage(sheet, "複数の選択範囲タイプに対して実行できません。", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }

            return handled;
        }

        /// <summary>
        /// 引数で指定された選択範囲が行でオーバーラップしているか判定します。
        /// </summary>
        /// <param name="ranges">範囲配列を指定します。</param>
        /// <returns>行でオーバーラップしていれば <see langword="true"/>。それ以外の場合は、<see langword="false"/>。</returns>
        protected bool IsRangeRowOverlap(Range[] ranges)
        {
            bool overlap = false;

            // Pairwise check: two blocks overlap when each starts at or before the other's end.
            // Example: rows 2..5 and 5..8 overlap, rows 2..4 and 5..8 do not. Zero or one block
            // gives false.
            for (int i = 0; (i < ranges.Length - 1) && !overlap; i++)
            {
                for (int j = i + 1; j <= ranges.Length - 1; j++)
                {
                    if ((ranges[i].BottomRow >= ranges[j].TopRow) && (ranges[i].TopRow <= ranges[j].BottomRow))
                    {
                        overlap = true;
                        break;
                    }
                }
            }

            return overlap;
        }

        /// <summary>
        /// アクティブなセルの編集を行います。
        /// </summary>
        /// <returns></returns>
        public bool EditCell()
        {
            bool handled = false;

            Sheet sheet = _activeControl as Sheet;
            // Opens the editor on the active cell and puts the caret after its text instead of
            // selecting it; combo editors get this only when editable. Returns false when no sheet
            // is active or a cell is already being edited.
            if ((sheet != null) && !sheet.EditState)
            {
                sheet.EditState = true;

                TextEditor tEditor = sheet.ActiveCell.Editor as TextEditor;
                if (tEditor != null)
                {
                    // Example: the text "abc" sets SelectionStart to 3, so typing appends.
                    tEditor.SelectionStart = sheet.ActiveCell.Text.Length;
                }
                else
                {
                    NumberEditor nEditor = sheet.ActiveCell.Editor as NumberEditor;
                    if (nEditor != null)
                    {
                        nEditor.SelectionStart = sheet.ActiveCell.Text.Length;
                    }
                    else
                    {
                        // コンボは書き込み可能の場合のみ設定する。
                        ComboBoxEditor cEditor = sheet.ActiveCell.Editor as ComboBoxEditor;
                        if ((cEditor != null) && cEditor.Editable)
                        {
                            cEditor.SelectionStart = sheet.ActiveCell.Text.Length;
                        }
                        else
                        {
                            SuperiorComboEditor sEditor = sheet.ActiveCell.Editor as SuperiorComboEditor;
                            if ((sEditor != null) && sEditor.Editable)
                            {
                                sEditor.SelectionStart = sheet.ActiveCell.Text.Length;
                            }
                        }
                    }
                }

                handled = true;
            }

            return handled;
        }

        /// <summary>
        /// Sheetやリストビューの SelectAll をタイプ別に実行を行います。
        /// </summary>
        /// <returns>選択を行った場合は <see langword="true"/>。それ以外の場合は <see langword="false"/>。</returns>
        public bool SelectAll()
        {
            bool selected = false;

            // Sheets take precedence over ListViews. A ListView without MultiSelect still returns
            // true, even though SelectAllForListView selects nothing there.
            Sheet sheet = _activeControl as Sheet;
            if (sheet != null)
            {
                SelectAllForElTabelle(sheet);
                selected = true;
            }
            else
            {
                ListView listView = _activeControl as ListView;
                if (listView != null)
                {
                    SelectAllForListView(listView);
                    selected = true;
                }
            }

            return selected;
        }

        /// <summary>
        /// 全てのセルを選択します。
        /// </summary>
        /// <param name="sheet"></param>
        public static void SelectAllForElTabelle(Sheet sheet)
        {
            // Selects the whole grid as one range. Example: 5 columns by 8 rows give Range(0, 0,
            // 4, 7).
            sheet.UIReSelection(new Range(0, 0, sheet.MaxColumns - 1, sheet.MaxRows - 1));
        }

        /// <summary>
        /// すべてのアイテムを選択します。
        /// </summary>
        /// <param name="listView"></param>
        public static void SelectAllForListView(ListView listView)
        {
            // Single-select ListViews are left unchanged.
            if (listView.MultiSelect)
            {
                foreach (ListViewItem listViewItem in listView.Items)
                {
                    listViewItem.Selected = true;
                }
            }
        }

        /// <summary>
        /// 選択セルの合計を取得します。
        /// </summary>
        /// <returns></returns>
        public string GetSelectedCellTotal()
        {
            // 誤差を防ぐためにDecimalで集計する
            decimal sumValueDecimal = 0;
            // Sums numeric-looking values across all selected blocks, counting each merged area
            // once through its top-left cell. Fewer than two numbers gives an empty string. Using
            // decimal keeps 0.1 + 0.2 at exactly 0.3.
            string sumValue = "";
            int numRangeCount = 0;

            Sheet sheet = _activeControl as Sheet;
            if (sheet != null)
            {
                Range[] selectedRanges = null;
                selectedRanges = sheet.GetBlocks(BlocksType.Cell);

                foreach (Range selectedRange in selectedRanges)
                {
                    for (int row = selectedRange.TopRow; row <= selectedRange.BottomRow; row++)
                    {
                        for (int col = selectedRange.LeftColumn; col <= selectedRange.RightColumn; col++)
                        {
                            if (ElTabelleTools.IsMergeCellLeftTop(sheet, col, row))
                            {
                                // sumValue is reset for each cell so a previous value never
                                // carries over. Editors other than text, number and label leave it
                                // empty, and those cells are ignored.
                                sumValue = "";
                                if ((sheet[col, row].Editor is TextEditor) || (sheet[col, row].Editor is NumberEditor))
                                {
                                    if (sheet[col, row].Value != null)
                                    {
                                        sumValue = sheet[col, row].Value.ToString();
                                    }
                                }
                                else
                                {
                                    LabelEditor labelEditor = sheet[col, row].Editor as LabelEditor;
                                    if (labelEditor != null)
                                    {
                                        // コンボの場合Valueにキーが設定されているのでキーではない
                                        // Tagの方のTextを優先的に取得する。
                                        if (labelEditor.Text != null)
                                        {
                                            sumValue = labelEditor.Text;
                                        }
                                        else
                                        {
                                            sumValue = sheet[col, row].Text;
                                        }
                                    }
                                }
                                // Example: selecting 1.5, 2 and an empty cell counts two numbers
                                // and returns "3.5". A value that passes IsNumberText but fails
                                // conversion still counts toward the two.
                                if ((sumValue.Length > 0) && TextTools.IsNumberText(sumValue))
                                {
                                    try
                                    {
                                        sumValueDecimal += ConvertValue.ToDecimal(sumValue);
                                    }
                                    catch
                                    { }
                                    numRangeCount++;
                                }
                            }
                        }
                    }
                }
            }

            if (numRangeCount < 2)
            {
                return "";
            }
            else
            {
                return sumValueDecimal.ToString();
            }
        }

        #endregion

        #region 各種値の入力方法とイベント処理の企画化

        /// <summary>
        /// Controlがアクティブになった時の処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="EventArgs"/> を指定します。</param>
        private void control_GotFocus(object sender, EventArgs e)
        {
            // Every hooked control becomes the active control on focus, which refreshes the
            // enabled flags; for KeepHighlighted sheets the active border also turns black.
            this.SetActiveControl((Control)sender);

            Sheet sheet = sender as Sheet;
            if (sheet != null)
            {
                if (sheet.KeepHighlighted)
                {
                    SetSheetGotFocusActiveBoder(sheet);
                }
            }
        }

        /// <summary>
        /// Controlがアクティブでなくなった時の処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="EventArgs"/> を指定します。</param>
        private void control_LostFocus(object sender, EventArgs e)
        {
            // Losing focus sets the active control to null without checking where focus went.
            // Until the next GotFocus, all sheet commands read as disabled.
            this.SetActiveControl(null);

            Sheet sheet = sender as Sheet;
            if (sheet != null)
            {
                if (sheet.KeepHighlighted)
                {
                    SetSheetLostFocusActiveBoder(sheet);
                }
            }
        }

        /// <summary>
        /// ActiveBorderの色を設定します。
        /// </summary>
        /// <param name="sheet"></param>
        protected void SetSheetGotFocusActiveBoder(Sheet sheet)
        {
            // Only the border color changes; the current line style is carried over.
            sheet.ActiveBorder = new BorderLine(Color.Black, sheet.ActiveBorder.LineStyle);
        }

        /// <summary>
        /// ActiveBorderの色を設定します。
        /// </summary>
        /// <param name="sheet"></param>
        protected void SetSheetLostFocusActiveBoder(Sheet sheet)
        {
            sheet.ActiveBorder = new BorderLine(Color.DarkGray, sheet.ActiveBorder.LineStyle);
        }

        /// <summary>
        /// キーが押された時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="KeyEventArgs"/> を指定します。</param>
        private void control_KeyDown(object sender, KeyEventArgs e)
        {
            // Keys are handled only when the sender is the current active control. A control that
            // never became active does nothing here.
            Control control = (Control)sender;

            // アクティブな場合のみ動作
            if (object.ReferenceEquals(control, _activeControl))
            {
                switch (e.KeyCode)
                {
                    default:
                        {
                            break;
                        }
                    // F2キー
                    case Keys.F2:
                        {
                            // F2 starts label editing on the first selected item of a ListView
                            // that allows label editing. Other controls ignore F2 here.
                            ListView lv = control as ListView;
                            if ((lv != null) && lv.LabelEdit && (lv.SelectedItems.Count > 0))
                            {
                                lv.SelectedItems[0].BeginEdit();
                                break;
                            }
                            break;
                        }
                    // Ctrl+A
                    case Keys.A:
                        {
                            if (!e.Control)
                            {
                                break;
                            }

                            ListView lv = control as ListView;
                            if (lv == null)
                            {
                                break;
                            }

                            SelectAllForListView(lv);
                            break;
                        }
                    case Keys.Enter:
                        {
                            // Enter moves focus to the next control in tab order and Shift+Enter
                            // to the previous one, taking only tab stops, entering nested
                            // containers and wrapping at the ends. Alt+Enter is ignored. The key
                            // press itself is not suppressed.
                            if (e.Alt)
                            {
                                break;
                            }

                            control.FindForm().SelectNextControl(control, !e.Shift, true, true, true);
                            break;
                        }
                    case Keys.Up:
                        {
                            // Only ComboBox is affected; other controls keep their default Up and
                            // Down behavior.
                            ComboBox cb = control as ComboBox;
                            if (cb == null)
                            {
                                break;
                            }

                            // キーダウンイベントを無効にして選択を防ぐ
                            e.SuppressKeyPress = true;

                            break;
                        }
                    case Keys.Down:
                        {
                            ComboBox cb = control as ComboBox;
                            if (cb != null)
                            {
                                // キーダウンイベントを無効にして選択を防ぐ
                                e.SuppressKeyPress = true;
                            }

                            break;
                        }
                }
            }
        }

        /// <summary>
        /// キーが押された時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="KeyEventArgs"/> を指定します。</param>
        private void sheet_KeyDown(object sender, KeyEventArgs e)
        {
            // Two modes. While a cell editor is open, arrow keys and Enter are taken over for cell
            // movement. Otherwise the shortcuts dispatch to the command methods, each guarded by
            // its enabled flag.
            Sheet sheet = (Sheet)sender;

            // アクティブな場合のみ動作
            if (object.ReferenceEquals(sheet, _activeControl))
            {
                // 編集中の場合
                if (sheet.EditState)
                {
                    // ドロップしていない場合の上下左右ボタンを押された場合にのみ
                    // 処理を横取りして、セルの移動を行う処理を実行（ただし、複数行入力の場合は除く）
                    // ※ドロップしているかはEnteringCellイベントではわからないため、
                    // 　ドロップしていない場合のみ処理を横取りする分岐にした（全てのEditor？）。

                    TextEditor tEditor = sheet.ActiveCell.Editor as TextEditor;
                    // The editor type decides whether arrows may leave the cell: combo editors and
                    // multi-line text editors keep Up and Down for themselves.
                    ComboBoxEditor cbEditor = sheet.ActiveCell.Editor as ComboBoxEditor;
                    SuperiorComboEditor scbEditor = sheet.ActiveCell.Editor as SuperiorComboEditor;
                    switch (e.KeyCode)
                    {
                        default:
                            {
                                break;
                            }
                        case Keys.Right:
                            {
                                break;
                            }
                        case Keys.Up:
                            {
                                if (!e.Alt && !e.Control && !e.Shift
                                    && ((tEditor == null) || (!tEditor.MultiLine))
                                    && ((cbEditor == null) && (scbEditor == null))
                                )
                                {
                                    // Only a plain Up without modifiers moves; the editor is
                                    // closed before the move and the key press is suppressed so
                                    // the editor does not also act on it.
                                    sheet.EditState = false;
                                    sheet.KeyAction(KeyAction.MoveUp);
                                    e.SuppressKeyPress = true;
                                    break;
                                }
                                break;
                            }
                        case Keys.Down:
                            {
                                if (!e.Alt && !e.Control && !e.Shift
                                    && ((tEditor == null) || (!tEditor.MultiLine))
                                    && ((cbEditor == null) && (scbEditor == null))
                                )
                                {
                                    // Same rule as Up: a plain Down closes the editor, moves one
                                    // cell down and suppresses the key press.
                                    sheet.EditState = false;
                                    sheet.KeyAction(KeyAction.MoveDown);
                                    e.SuppressKeyPress = true;
                                    break;
                                }
                                break;
                            }
                        case Keys.Enter:
                            {
                                // Excel mode differs only for multi-line text: plain Enter moves
                                // on and Alt+Enter inserts a line break. Outside Excel mode, any
                                // Enter in a multi-line editor inserts a line break. Otherwise
                                // Shift+Enter moves left and Enter moves right, and the key press
                                // is suppressed in every case.
                                if (IsExcelKeyMode)
                                {
                                    if (e.Alt && (tEditor != null) && tEditor.MultiLine)
                                    {
                                        // Excelのキー動作に合わせる
                                        tEditor.SelectedText = Environment.NewLine;
                                    }
                                    else if (e.Shift)
                                    {
                                        // ShiftEnter は Enterを押されて編集を開始された場合は、
                                        // のセルアクションと同じにする。
                                        sheet.KeyAction(KeyAction.MoveLeft);
                                    }
                                    else
                                    {
                                        sheet.KeyAction(KeyAction.MoveRight);
                                    }
                                }
                                else
                                {
                                    // 複数行入力の場合
                                    if ((tEditor != null) && tEditor.MultiLine)
                                    {
                                        tEditor.SelectedText = Environment.NewLine;
                                    }
                                    else if (e.Shift)
                                    {
                                        // ShiftEnter は Enterを押されて編集を開始された場合は、
                                        // のセルアクションと同じにする。
                                        sheet.KeyAction(KeyAction.MoveLeft);
                                    }
                                    else
                                    {
                                        // ここで処理を横取りして、右に移動する処理を行う
                                        sheet.KeyAction(KeyAction.MoveRight);
                                    }
                                }
                                e.SuppressKeyPress = true;
                                break;
                            }
                    }
                }
                else
                {
                    switch (e.KeyCode)
                    {
                        default:
                            {
                                break;
                            }
                        // Bキー
                        // Wキー
                        case Keys.B:
                        case Keys.W:
                            {
                                break;
                            }
                        case Keys.Escape:
                            {
                                // Escape on a sheet that is not editing presses the owner form's
                                // CancelButton. Without an owner form or a cancel button nothing
                                // happens, and the key is not suppressed.
                                if (this._ownerForm != null)
                                {
                                    if (this._ownerForm.CancelButton != null)
                                    {
                                        this._ownerForm.CancelButton.PerformClick();
                                    }
                                }
                                break;
                            }
                        // F2キー
                        case Keys.F2:
                            {
                                // F2 runs only while EditCellEnabled is set, which
                                // RefreshEnabledsOfSheet does only for cell selections that pass
                                // the edit check.
                                if (!EditManager.EditCellEnabled)
                                {
                                    break;
                                }
                                EditCell();

                                e.SuppressKeyPress = true;
                                break;
                            }
                        case Keys.Return:
                            {
                                // With the sheet's Return shortcut removed in InitializeSheet,
                                // Return moves the active cell right, or left with Shift, without
                                // opening an editor.
                                if (e.Shift)
                                {
                                    sheet.KeyAction(KeyAction.MoveLeft);
                                }
                                else
                                {
                                    sheet.KeyAction(KeyAction.MoveRight);
                                }

                                e.SuppressKeyPress = true;
                                break;
                            }
                        // Delete
                        case Keys.Delete:
                            {
                                // Delete removes rows with the data confirmation, and only while
                                // DeleteEnabled is set, which RefreshEnabledsOfSheet does only for
                                // row selections.
                                if (!EditManager.DeleteEnabled)
                                {
                                    break;
                                }
                                Delete(true);

                                e.SuppressKeyPress = true;
                                break;
                            }
                        // Ctrl+A
                        case Keys.A:
                            {
                                // Each letter shortcut requires Ctrl alone; with Alt or Shift
                                // added, the key is left to the sheet.
                                if (e.Alt || !e.Control || e.Shift)
                                {
                                    break;
                                }

                                if (!EditManager.SelectAllEnabled)
                                {
                                    break;
                                }
                                SelectAll();

                                e.SuppressKeyPress = true;
                                break;
                            }
                        // Ctrl+C
                        case Keys.C:
                            {
                                if (e.Alt || !e.Control || e.Shift)
                                {
                                    break;
                                }

                                if (!EditManager.CopyEnabled)
                                {
                                    break;
                                }
                                // Ctrl+C stores with the Copy work type, while Cut stores with
                                // CutCopy.
                                Copy(AppClipboardWorkTypes.Copy);

                                e.SuppressKeyPress = true;
                                break;
                            }
                        // Ctrl+V
                        case Keys.V:
                            {
                                if (e.Alt || !e.Control || e.Shift)
                                {
                                    break;
                                }

                                if (!EditManager.PasteEnabled)
                                {
                                    break;
                                }
                                // Ctrl+V never inserts rows; row data is pasted over the selected
                                // rows.
                                Paste(false);

                                e.SuppressKeyPress = true;
                                break;
                            }
                        // Ctrl+X
                        case Keys.X:
                            {
                                if (e.Alt || !e.Control || e.Shift)
                                {
                                    break;
                                }

                                if (!EditManager.CutEnabled)
                                {
                                    break;
                                }
                                Cut();

                                e.SuppressKeyPress = true;
                                break;
                            }
                    }
                }
            }
        }

        /// <summary>
        /// マウスボタンが押された時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="MouseEventArgs"/> を指定します。</param>
        private void sheet_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                Sheet sheet = (Sheet)sender;

                // The sheet is made active before the right-click handling, so the flags refreshed
                // there belong to this sheet. Left clicks are handled on MouseUp instead.
                this.SetActiveControl(sheet);

                this.SetSheetMouseDownRightButton(sheet, e);
            }
        }

        /// <summary>
        /// マウスボタンが離された時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="MouseEventArgs"/> を指定します。</param>
        private void sheet_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                // Refreshing on left button release picks up the final selection after a drag.
                this.OnSheetCellSelectionChanged(new EventArgs());
            }
        }

        /// <summary>
        /// 選択範囲のサイズ変更時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="SelectionSizeChangedEventArgs"/> を指定します。</param>
        private void sheet_SelectionSizeChanged(object sender, SelectionSizeChangedEventArgs e)
        {
            // Each change in selection size re-evaluates the enabled flags through
            // OnSheetCellSelectionChanged.
            OnSheetCellSelectionChanged(new EventArgs());
        }

        /// <summary>
        /// セルの移動を指定した時の処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="EnteringCellEventArgs"/> を指定します。</param>
        private void sheet_EnteringCell(object sender, EnteringCellEventArgs e)
        {
            Sheet sheet = (Sheet)sender;
            // Only Enter and Shift+Enter moves are redirected. The helpers compute the next or
            // previous position from the current active cell, with false passed where
            // InitializeSheet passes true. All other moves keep the sheet's own target.
            switch (e.MoveStatus)
            {
                default:
                    {
                        break;
                    }
                // SHIFT+ENTERキー
                case MoveStatus.ShiftEnter:
                    {
                        // 追加行を除いた行の範囲でのみ行移動する
                        e.NewPosition = ElTabelleTools.GetPrevCellPositionForEditCell(sheet, sheet.ActivePosition, false);
                        break;
                    }
                // ENTERキー
                case MoveStatus.Enter:
                    {
                        // 追加行を除いた行の範囲でのみ行移動する
                        e.NewPosition = ElTabelleTools.GetNextCellPositionForEditCell(sheet, sheet.ActivePosition, false);
                        break;
                    }
            }
        }

        /// <summary>
        /// アクティブセルの移動時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="EventArgs"/> を指定します。</param>
        private void sheet_EnteredCell(object sender, EventArgs e)
        {
            OnSheetCellSelectionChanged(new EventArgs());
        }

        /// <summary>
        /// セル編集の開始時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="EnterEditEventArgs"/> を指定します。</param>
        private void sheet_EnterEdit(object sender, EnterEditEventArgs e)
        {
            // Entering edit mode turns EditState on, and RefreshEnabledsOfSheet then turns every
            // command off.
            OnSheetCellSelectionChanged(new EventArgs());
        }

        /// <summary>
        /// セル編集の終了時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="LeaveEditEventArgs"/> を指定します。</param>
        private void sheet_LeaveEdit(object sender, LeaveEditEventArgs e)
        {
            // Leaving edit mode turns EditState off, so the refresh restores the commands that the
            // current selection allows.
            OnSheetCellSelectionChanged(new EventArgs());
        }

        /// <summary>
        /// セルの通知の時のイベント処理を行う。
        /// </summary>
        /// <param name="sender">イベント発生器を指定します。</param>
        /// <param name="e">イベントの引数 <see cref="CellNotifyEventArgs"/> を指定します。</param>
        private void sheet_CellNotify(object sender, CellNotifyEventArgs e)
        {
            // When a drop-down opens on the active cell, its list is widened to fit the widest
            // item text, measured in the cell's font.
            if (e.Name == CellNotifyEvents.OpenDropDown)
            {
                Sheet sheet = (Sheet)sender;
                ComboBoxEditor cbe = sheet.ActiveCell.Editor as ComboBoxEditor;
                if (cbe != null)
                {
                    Graphics g = Graphics.FromHwnd(sheet.Handle);
                    // The current drop-down width is the starting value, so the width only grows.
                    // Example: items measuring 80 and 140 pixels, a width of 100 and a 120-pixel
                    // cell set the width to 140.
                    int maxWidth = cbe.DropDownWidth;
                    foreach (var item in cbe.Items)
                    {
                        string itemText = item.ToString();
                        SizeF itemSize = g.MeasureString(itemText, sheet.ActiveCell.Font);
                        int itemWidth = (int)itemSize.Width;
                        maxWidth = Math.Max(itemWidth, maxWidth);
                    }
                    // The Graphics object from the sheet's handle is used only for measuring and
                    // is disposed right after the loop.
                    g.Dispose();
                    if (maxWidth > sheet.ActiveCell.Size.Width)
                    {
                        cbe.DropDownWidth = maxWidth;
                        sheet.ActiveCell.Editor = cbe;
                    }
                }
                else
                {
                    SuperiorComboEditor sce = sheet.ActiveCell.Editor as SuperiorComboEditor;
                    if (sce != null)
                    {
                        Graphics g = Graphics.FromHwnd(sheet.Handle);
                        int maxWidth = sce.DropDownWidth;
                        // Here an item's width is content plus description, plus the image width
                        // when an ImageList is set. Example: 60 + 90 + 16 gives 166. The widest
                        // description is tracked separately and always written to
                        // DescriptionWidth, even when the drop-down width is not changed.
                        int maxWidthOfDescription = 0;
                        foreach (ComboItem item in sce.Items)
                        {
                            int itemWidth = (item.Content != null) ? (int)g.MeasureString(item.Content.ToString(), sheet.ActiveCell.Font).Width : 0;
                            int itemWidthOfDescription = (item.Description != null) ? (int)g.MeasureString(item.Description.ToString(), sheet.ActiveCell.Font).Width : 0;

                            itemWidth += itemWidthOfDescription;

                            if(sce.ImageList != null)
                            {
                                itemWidth += sce.ImageWidth;
                            }

                            maxWidth = Math.Max(itemWidth, maxWidth);
                            maxWidthOfDescription = Math.Max(itemWidthOfDescription, maxWidthOfDescription);
                            }
                        g.Dispose();
                        if (maxWidth > sheet.ActiveCell.Size.Width)
                            {
                                sce.DropDownWidth = maxWidth;
                            }
                        sce.DescriptionWidth = maxWidthOfDescription;
                        sheet.ActiveCell.Editor = sce;
                    }
                }
            }
        }

        #endregion

        #region ライブラリ

        /// <summary>
        /// コピー範囲かペースト範囲から、それに則したデータ取得を行うクラスです。
        /// </summary>
        protected class CellPositionInfoOfCopyAndPaste
        {
            /// <summary>
            /// All three fields are filled once in the constructor. They hold the visible top-left
            /// cells of the range in row-major order, and maps from sheet column and row to their
            /// rank among the visible columns and rows that contain such a cell.
            /// </summary>
            private List<GrapeCity.Win.ElTabelleSheet.Position> _positions;
            private Dictionary<int, int> _colIndexes;
            private Dictionary<int, int> _rowIndexes;

            /// <summary>
            /// 初期化時に指定したセルのデータを取得・格納を行います。
            /// </summary>
            /// <param name="sheet">シートを指定します。</param>
            /// <param name="cellRange">どの範囲で行うかを指定します。</param>
            public CellPositionInfoOfCopyAndPaste(Sheet sheet, Range cellRange)
            {
                this._positions = new List<GrapeCity.Win.ElTabelleSheet.Position>();
                this._colIndexes = new Dictionary<int, int>();
                this._rowIndexes = new Dictionary<int, int>();

                // Temporary sets of the distinct columns and rows found; only the keys matter, and
                // the values are placeholders.
                Dictionary<int, int> colIndexes = new Dictionary<int,int>();
                Dictionary<int, int> rowIndexes = new Dictionary<int,int>();

                // 表示されているセルの位置を取得
                for (int rowIndex = cellRange.TopRow; rowIndex <= cellRange.BottomRow; rowIndex++)
                {
                    // 非表示でない場合
                    if (!sheet.Rows[rowIndex].Hidden)
                    {
                        // A cell counts only if its row and column are visible and it is the
                        // top-left of its merge area, so a merged 2x2 block adds one position.
                        for (int colIndex = cellRange.LeftColumn; colIndex <= cellRange.RightColumn; colIndex++)
                        {
                            // 非表示でない場合
                            if (!sheet.Columns[colIndex].Hidden
                                && ElTabelleTools.IsMergeCellLeftTop(sheet, colIndex, rowIndex))
                            {
                                this._positions.Add(new GrapeCity.Win.ElTabelleSheet.Position(colIndex, rowIndex));

                                // 格納してある列情報の格納
                                if (!colIndexes.ContainsKey(colIndex))
                                {
                                    colIndexes.Add(colIndex, 0);
                                }

                                // 格納してある行情報の格納
                                if (!rowIndexes.ContainsKey(rowIndex))
                                {
                                    rowIndexes.Add(rowIndex, 0);
                                }
                            }
                        }
                    }
                }

                // 左から詰め込む処理
                {
                    // 列の数分ループ
                    int count = colIndexes.Count;
                    // Each pass takes the smallest remaining column and gives it the next rank.
                    // Example: columns {5, 2, 9} map to {2:0, 5:1, 9:2}.
                    for (int loop = 0; loop < count; loop++)
                    {
                        // 左から取得のために int.MaxValue
                        int minColIndex = int.MaxValue;

                        // 格納されている数分ループ
                        foreach (KeyValuePair<int, int> pair in colIndexes)
                        {
                            // 左を参照
                            if (pair.Key < minColIndex)
                            {
                                minColIndex = pair.Key;
                            }
                        }

                        this._colIndexes.Add(minColIndex, loop);
                        colIndexes.Remove(minColIndex);
                    }
                    colIndexes = null;
                }

                // 上から詰め込む処理
                {
                    // 行の数分ループ
                    int count = rowIndexes.Count;
                    // Rows are ranked the same way. Example: rows {7, 3} map to {3:0, 7:1}.
                    for (int loop = 0; loop < count; loop++)
                    {
                        // 上から取得のために int.MaxValue
                        int minRowIndex = int.MaxValue;

                        // 格納されている数分ループ
                        foreach (KeyValuePair<int, int> pair in rowIndexes)
                        {
                            // 上を参照
                            if (pair.Key < minRowIndex)
                            {
                                minRowIndex = pair.Key;
                            }
                        }

                        this._rowIndexes.Add(minRowIndex, loop);
                        rowIndexes.Remove(minRowIndex);
                    }
                    rowIndexes = null;
                }
            }

            /// <summary>
            /// セル範囲を取得します。
            /// </summary>
            public List<GrapeCity.Win.ElTabelleSheet.Position> Positions
            {
                get
                {
                    return this._positions;
                }
            }

            /// <summary>
            /// コピー対象の列番号から左から詰め込んだ列情報を取得します。（キー：コピー対象の列番号、値：列の情報配列）
            /// </summary>
            public Dictionary<int, int> ColIndexes
            {
                get
                {
                    return this._colIndexes;
                }
            }

            /// <summary>
            /// コピー対象の行番号から上から詰め込んだ行情報を取得します。（キー：コピー対象の行番号、値：行の情報配列）
            /// </summary>
            public Dictionary<int, int> RowIndexes
            {
                get
                {
                    return this._rowIndexes;
                }
            }

            /// <summary>
            /// 貼り付け範囲を取得します。
            /// </summary>
            /// <param name="sheet"></param>
            /// <param name="cellPosition"></param>
            /// <param name="colCount"></param>
            /// <param name="rowCount"></param>
            /// <returns></returns>
            public static Range GetCellRange(Sheet sheet, GrapeCity.Win.ElTabelleSheet.Position cellPosition, int colCount, int rowCount)
            {
                // Starts from the merge area of the anchor cell and grows right and down until the
                // requested count of visible cells is spanned. It steps over whole merge areas,
                // does not count hidden columns or rows, and trims back afterwards if merged areas
                // overshoot.
                Range range = ElTabelleTools.GetMergeRangeOfPotision(sheet, cellPosition);

                int right = range.RightColumn;
                int bottom = range.BottomRow;

                // 右側の拡大
                int valueColCount = 1;
                // valueColCount starts at 1 for the anchor's own area, and each visible column
                // jumps i to the right edge of its merge area in the anchor row. Example: colCount
                // 3 with the anchor at column 1 and column 2 hidden takes columns 1, 3 and 4.
                for (int i = right + 1; (i < sheet.MaxColumns) && (valueColCount < colCount); i++)
                {
                    // 列が非表示の場合は、実質的な処理の余分な列数になる
                    if (!sheet.Columns[i].Hidden)
                    {
                        Range focusRange = ElTabelleTools.GetMergeRangeOfPotision(sheet, i, cellPosition.Row);
                        right = focusRange.RightColumn;
                        i = right;
                        valueColCount++;
                    }
                }

                // 下側の拡大
                int valueRowCount = 1;
                // Rows grow the same way, with merge areas read in the anchor column and hidden
                // rows skipped without counting.
                for (int j = bottom + 1; (j < sheet.MaxRows) && (valueRowCount < rowCount); j++)
                {
                    // 行が非表示の場合は、実質的な処理の余分な行数になる
                    if (!sheet.Rows[j].Hidden)
                    {
                        bottom = ElTabelleTools.GetMergeRangeOfPotision(sheet, cellPosition.Column, j).BottomRow;
                        j = bottom;
                        valueRowCount++;
                    }
                }

                // 拡大された選択範囲を最小の定義を行なう
                CellPositionInfoOfCopyAndPaste cellInfo = new CellPositionInfoOfCopyAndPaste(
                    sheet, new Range(cellPosition.Column, cellPosition.Row, right, bottom));

                // 指定した範囲（列）を超えた場合は、範囲を小さく調整
                if (cellInfo.ColIndexes.Count > colCount)
                {
                    // The trimmed right edge is one column before the first ranked column beyond
                    // the requested count. Example: ColIndexes {1, 3, 4, 5} with colCount 3 set
                    // right to 4.
                    valueColCount = 0;
                    foreach (KeyValuePair<int, int> pair in cellInfo.ColIndexes)
                    {
                        if (valueColCount >= colCount)
                        {
                            right = pair.Key - 1;
                            break;
                        }
                        valueColCount++;
                    }
                }

                // 指定した範囲（行）を超えた場合は、範囲を小さく調整
                if (cellInfo.RowIndexes.Count > rowCount)
                {
                    // The bottom edge is trimmed the same way, ending one row before the first
                    // ranked row beyond rowCount.
                    valueRowCount = 0;
                    foreach (KeyValuePair<int, int> pair in cellInfo.RowIndexes)
                    {
                        if (valueRowCount >= rowCount)
                        {
                            bottom = pair.Key - 1;
                            break;
                        }
                        valueRowCount++;
                    }
                }

                // The returned range runs from the anchor to the grown right and bottom edges and
                // includes any hidden columns and rows inside it.
                return new Range(cellPosition.Column, cellPosition.Row, right, bottom);
            }
        }

        #endregion

        #region フィールド・プロパティ

        /// <summary>
        /// Created with the instance and exposed without a setter, so callers change the list
        /// itself rather than replacing it.
        /// </summary>
        private List<Sheet> _nonInitializeSheets = new List<Sheet>();
        protected bool _disposed;

        /// <summary>
        /// 管理対象とするフォーム。
        /// </summary>
        private Form _ownerForm;

        /// <summary>
        /// 使用不可に設定する背景色。
        /// </summary>
        private Color _disabledBackColor = Color.Empty;

        /// <summary>
        /// Shift＋Enter／Ctrl＋Enterで作動する動作をExcelの動作と同じにするか否かを示す値。
        /// </summary>
        private bool _isExcelKeyMode;

        /// <summary>
        /// Created in the constructor and released by Dispose.
        /// </summary>
        private SeetEdits _seetEdits;

        /// <summary>
        /// These flags are static: every EditManager instance reads and writes the same values, and
        /// the last write from any instance wins.
        /// </summary>
        private static bool _cutEnabled;
        private static bool _copyEnabled;
        private static bool _pasteEnabled;
        private static bool _insertRowPasteEnabled;
        private static bool _insertRowEnabled;
        private static bool _clearEnabled;
        private static bool _deleteEnabled;
        private static bool _editCellEnabled;
        private static bool _selectAllEnabled;

        #endregion
    }
}
