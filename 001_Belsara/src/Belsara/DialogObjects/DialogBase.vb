' A base dialog form that takes the application root and its active document, and gives the form
' an EditManager plus a shared set of edit commands (cut, copy, paste, delete, clear, insert row,
' insert-row paste) bound to it. The root constructor sets a wait cursor on the main window and
' wires Load, FormClosed and the edit manager's right-button event. Load then initializes the
' form's controls and restores the cursor. A right click on a sheet builds a context menu whose
' items carry those commands in their Tag, and a click runs the tagged command. Sizable forms get
' their size and position from AppConfig in InitializeForm and save their bounds back on close.
Option Explicit On
Option Strict On

Imports Belsara.CommandObjects
Imports Belsara.ElTabelle

Namespace Belsara.DialogObjects
Public Class DialogBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' disposedフラグ
    ''' </summary>
    Protected _disposed As Boolean = False

    ''' <summary>
    ''' Root オブジェクト
    ''' </summary>
    Private _root As ZALLALOR.Root = Nothing

    ''' <summary>
    ''' Document オブジェクト
    ''' </summary>
    Private _document As Belsara.DocumentObjects.Document = Nothing

    ''' <summary>
    ''' Owned by this form: created in the root constructor and disposed in Dispose; every command
    ''' below is bound to it.
    ''' </summary>
    Private _editManager As EditManager = Nothing
    Private _cutCommand As CutCommand = Nothing
    Private _copyCommand As CopyCommand = Nothing
    Private _pasteCommand As PasteCommand = Nothing
    Private _deleteCommand As DeleteCommand = Nothing
    Private _clearCommand As ClearCommand = Nothing
    Private _insertRowCommand As InsertRowCommand = Nothing
    Private _insertRowPasteCommand As InsertRowPasteCommand = Nothing
    ''' <summary>
    ''' The last context menu built; it is kept so the next right click and Dispose can release it.
    ''' </summary>
    Private _popup As ContextMenuStrip = Nothing

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks>
    ''' Guiオブジェクトだけ使用する場合に呼び出す
    ''' </remarks>
    Public Sub New(ByVal root As ZALLALOR.Root)
        ' The wait cursor stays on the main window until this_Load resets it, so it covers the
        ' form's construction and loading.
        root.MainWindow.Cursor = Cursors.WaitCursor

        _root = root
        _document = root.ActiveDocument

        '
        ' 共通処理. form の初期化を行う
        '
        _editManager = New EditManager(Me, root.AppConfig.EnvironmentColors.NonEditCellBack)

        ' Each command gets Nothing for its first two arguments and works only through the shared
        ' edit manager; the menu items later tag these same instances.
        _cutCommand = New CutCommand(Nothing, Nothing, _editManager)
        _copyCommand = New CopyCommand(Nothing, Nothing, _editManager)
        _pasteCommand = New PasteCommand(Nothing, Nothing, _editManager)
        _deleteCommand = New DeleteCommand(Nothing, Nothing, _editManager)
        _clearCommand = New ClearCommand(Nothing, Nothing, _editManager)
        _insertRowCommand = New InsertRowCommand(Nothing, Nothing, _editManager)
        _insertRowPasteCommand = New InsertRowPasteCommand(Nothing, Nothing, _editManager)

        ' These handlers are attached only here; the parameterless constructor leaves them unwired
        ' and every field Nothing.
        AddHandler Me.Load, AddressOf this_Load
        AddHandler Me.FormClosed, AddressOf this_FormClosed
        AddHandler _editManager.SheetMouseDownRightButton, AddressOf editManager_SheetMouseDownRightButton

    End Sub

    ''' <summary>
    ''' メモリ解放
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Makes a second Dispose call a no-op, so MyBase.Dispose runs only once.
        If _disposed = False Then
            ' Um 側の解放処理
            If disposing Then
                ' 通常の Form 終了処理
                If _editManager IsNot Nothing Then
                    ' Managed objects are disposed only when disposing is True; the references are
                    ' cleared in either case.
                    _editManager.Dispose()
                End If
                If _popup IsNot Nothing Then
                    _popup.Dispose()
                    _popup = Nothing
                End If

            End If

            ' 解放済みフラグを設定する
            _root = Nothing
            _document = Nothing
            _editManager = Nothing
            _disposed = True
            MyBase.Dispose(disposing)
        End If
    End Sub

    ''' <summary>
    ''' Root
    ''' </summary>
    Public ReadOnly Property Root() As ZALLALOR.Root
        Get
            Return _root
        End Get
    End Property

    ''' <summary>
    ''' Document
    ''' </summary>
    Public ReadOnly Property Document() As DocumentObjects.Document
        Get
            Return _document
        End Get
    End Property

    Public ReadOnly Property EditManager() As EditManager
        Get
            Return Me._editManager
        End Get
    End Property

    Public ReadOnly Property CutCommand() As CutCommand
        Get
            Return Me._cutCommand
        End Get
    End Property

    Public ReadOnly Property CopyCommand() As CopyCommand
        Get
            Return Me._copyCommand
        End Get
    End Property

    Public ReadOnly Property PasteCommand() As PasteCommand
        Get
            Return Me._pasteCommand
        End Get
    End Property

    Public ReadOnly Property DeleteCommand() As DeleteCommand
        Get
            Return Me._deleteCommand
        End Get
    End Property

    Public ReadOnly Property ClearCommand() As ClearCommand
        Get
            Return Me._clearCommand
        End Get
    End Property

    Public ReadOnly Property InsertRowCommand() As InsertRowCommand
        Get
            Return Me._insertRowCommand
        End Get
    End Property

    Public ReadOnly Property InsertRowPasteCommand() As InsertRowPasteCommand
        Get
            Return Me._insertRowPasteCommand
        End Get
    End Property

    ''' <summary>
    ''' The size the form has when this runs becomes its minimum. For example, a 400x300 sizable
    ''' form can later be given a larger saved size but never shrunk below 400x300. It needs _root,
    ''' so it requires the root constructor.
    ''' </summary>
    Public Sub InitializeForm()
        Dim formSize As Size = Me.Size
        Me.MinimumSize = formSize
        If Me.FormBorderStyle = FormBorderStyle.Sizable OrElse Me.FormBorderStyle = FormBorderStyle.SizableToolWindow Then
            Me.Size = _root.AppConfig.GetFormSize(Me)
            _root.AppConfig.SetFormPosInScreen(Me)
        End If
    End Sub

    Private Sub this_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        _editManager.InitializeControlsOfForm()
        _root.MainWindow.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves bounds only for the same two border styles that InitializeForm restores, so
    ''' fixed-border dialogs always open at their designed size.
    ''' </summary>
    Private Sub this_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        If Me.FormBorderStyle = FormBorderStyle.Sizable OrElse Me.FormBorderStyle = FormBorderStyle.SizableToolWindow Then
            _root.AppConfig.SetFormBounds(Me)
        End If
    End Sub

    ''' <summary>
    ''' A new menu is built on every right click. Its order is Cut, Copy, Paste, a separator, then
    ''' Insert-row-paste (only if the root's command is enabled, labelled with that command's text),
    ''' Insert row, a separator, Delete and Clear.
    ''' </summary>
    Private Sub editManager_SheetMouseDownRightButton(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _popup IsNot Nothing Then
            _popup.Dispose()
        End If
        Dim popup As New ContextMenuStrip
        _popup = popup
        Dim item As ToolStripItem = Nothing
        Dim itemList As New List(Of ToolStripItem)
        item = popup.Items.Add("切り取り(&T)", My.Resources.Cut)
        item.Tag = CutCommand
        itemList.Add(item)

        item = popup.Items.Add("コピー(&C)", My.Resources.Copy)
        item.Tag = CopyCommand
        itemList.Add(item)

        item = popup.Items.Add("貼り付け(&P)", My.Resources.Paste)
        item.Tag = PasteCommand
        itemList.Add(item)

        ' Separators are not added to itemList, so they get no click handler and are not passed to
        ' RefreshToolStripItems.
        item = popup.Items.Add("-")
        If _root.Commands.InsertRowPaste.Enabled Then
            item = popup.Items.Add(CStr(_root.Commands.InsertRowPaste.Text) + "(&E)")
            item.Tag = InsertRowPasteCommand
            itemList.Add(item)
        End If

        item = popup.Items.Add("行挿入(&I)", My.Resources.InsertRow)
        item.Tag = InsertRowCommand
        itemList.Add(item)

        item = popup.Items.Add("-")

        item = popup.Items.Add("削除(&D)", My.Resources.Delete)
        item.Tag = DeleteCommand
        itemList.Add(item)

        item = popup.Items.Add("クリア(&N)", My.Resources.Clear)
        item.Tag = ClearCommand
        itemList.Add(item)

        For Each item In itemList
            AddHandler item.Click, AddressOf editMenuItem_Click
        Next
        ' Only the command items are passed here, after their click handlers are attached and
        ' before the menu is shown.
        Command.RefreshToolStripItems(itemList)

        popup.Show(EditManager.ActiveControl, e.X, e.Y)
    End Sub

    Private Sub editMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedMenu As ToolStripItem = CType(sender, ToolStripItem)
        ' TryCast skips any item whose Tag is not a Command, so a click on it does nothing.
        Dim cmd As Command = TryCast(clickedMenu.Tag, Command)
        If cmd IsNot Nothing Then cmd.Click()
    End Sub

End Class
End Namespace
