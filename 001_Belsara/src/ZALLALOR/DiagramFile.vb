' Defines the commands that edit the rooms of a diagram: plan type names, unit numbers, building
' number order, the non-evaluate flag and the unit table. Most selection-based commands build a
' room list in Initialize from the drawing editor's selection, keep the rooms that fit the
' document state, and cache whether that list is non-empty as Enabled. Initialize must therefore
' run before Enabled or Click are used. Click follows one of two undo patterns: direct edits call
' UndoManager.Record(True) and change the rooms at once, while dialog edits call Record() first
' and RegistRecord only when the dialog returns OK. Changes are announced through the diagram
' root's OnChanged, for dialogs only on OK; the unit table and registration commands do not raise
' it.
Option Strict On
Option Explicit On

Imports Belsara.DocumentObjects


Namespace ZALLALOR


#Region "DiagramPlanTypeNameSetCommand"

  ''' <summary>
  ''' Applies a caller-supplied plan type name to a caller-supplied set of rooms. It builds no list
  ''' of its own, so Text and Rooms must be set before Click.
  ''' </summary>
  Public Class DiagramPlanTypeNameSetCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    Private _text As String = Nothing
    Private _rooms As IEnumerable(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Property Text() As String
      Get
        Return _text
      End Get
      Set(ByVal Value As String)
        _text = Value
      End Set
    End Property

    Public Property Rooms() As IEnumerable(Of DiagramRoom)
      Get
        Return _rooms
      End Get
      Set(ByVal Value As IEnumerable(Of DiagramRoom))
        _rooms = Value
      End Set
    End Property

    Public Overrides Sub Click()
      ' The undo record is taken before any room is touched; no RegistRecord follows, as with the
      ' other direct edits here.
      _diagramRoot.UndoManager.Record(True)
      _drawingEditer.Select()

      ' Both the rooms and the name go to the shared SavePlanTypeName helper of
      ' DiagramCellPropertyDialog, so no dialog is shown by this command.
      DiagramCellPropertyDialog.SavePlanTypeName(_rooms, Text)

      _diagramRoot.OnChanged(New EventArgs)
    End Sub

  End Class

#End Region

#Region "DiagramPlanTypeNameInputCommand"

  ''' <summary>
  ''' Opens the plan type name input dialog for selected rooms; which rooms are eligible depends on
  ''' the project file mode.
  ''' </summary>
  Public Class DiagramPlanTypeNameInputCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    Private _enabled As Boolean = False
    Private _rooms As List(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Overrides Sub Initialize()
      _rooms = New List(Of DiagramRoom)
      ' Nothing is eligible once the document is Evaluated. In 新規 mode every selected 住戸 qualifies
      ' one by one. In any other mode the whole selection is taken or none of it.
      If _diagramRoot.Document.Properties.Evaluated = False Then
        If _diagramRoot.Document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
          For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
            If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
              _rooms.Add(room)
            End If
          Next
        Else
          '選択がすべて有効でシートの変更が許可されているものに限定
          If _drawingEditer.SelectedItems.IsAllEnabled = True AndAlso _diagramRoot.Document.Properties.RoomDecided = False Then
            Dim rooms As DiagramRoom() = _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
            ' Every selected room, of any room type, must have a current ModifyRoom with no
            ' PreviousRoom; one failure leaves the list empty. For example, with three rooms
            ' selected where the second has a PreviousRoom, the loop exits at the second and the
            ' command is disabled.
            Dim allOk As Boolean = True
            For Each room As DiagramRoom In rooms
              Dim currentModifyRoom As ModifyRoom = _diagramRoot.ModifyRooms.TryCurrentRoomItem(room)
              If currentModifyRoom Is Nothing Then
                allOk = False
                Exit For
              End If
              If currentModifyRoom.PreviousRoom IsNot Nothing Then
                allOk = False
                Exit For
              End If

            Next
            If allOk Then
              _rooms.AddRange(rooms)
            End If
          End If
        End If
      End If

      _enabled = (_rooms.Count <> 0)
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "設計タイプ名の入力"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return _enabled
      End Get
    End Property

    ''' <summary>
    ''' Record() is taken before the dialog opens but committed through RegistRecord only on OK; on
    ''' cancel nothing is registered and OnChanged is not raised.
    ''' </summary>
    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record()
      _drawingEditer.Select()

      Dim dialog As New DiagramPlanTypeNameInputDialog(_diagramRoot.Document.Root, _rooms)
      If dialog.ShowDialog = DialogResult.OK Then
        _diagramRoot.UndoManager.RegistRecord()
        _diagramRoot.OnChanged(New EventArgs)
      End If
      dialog.Dispose()
    End Sub

  End Class

#End Region

#Region "DiagramPlanTypeNameDeleteCommand"

  ''' <summary>
  ''' Clears the plan type name of selected 住戸 rooms that have one. This works only in 新規 mode,
  ''' before evaluation, and while the drawing editor has focus.
  ''' </summary>
  Public Class DiagramPlanTypeNameDeleteCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    Private _enabled As Boolean = False
    Private _rooms As List(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Overrides Sub Initialize()
      _rooms = New List(Of DiagramRoom)
      If _diagramRoot.Document.Properties.Evaluated = False AndAlso _diagramRoot.Document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 AndAlso _drawingEditer.Focused Then
        For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
          ' For a selection of a 住戸 named "A", a 住戸 with an empty name and a room of another type,
          ' only the first is kept, so the command is enabled and Click changes one room.
          If room.RoomType = DiagramRoom.RoomTypes.住戸 AndAlso room.PlanTypeName.Length <> 0 Then
            _rooms.Add(room)
          End If
        Next
      End If

      _enabled = (_rooms.Count <> 0)
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "設計タイプ名の削除"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return _enabled
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record(True)

      For Each room As DiagramRoom In _rooms
        room.PlanTypeName = ""
      Next

      _diagramRoot.OnChanged(New EventArgs)
    End Sub

  End Class

#End Region

#Region "DiagramPlanTypeNameRegistCommand"

  ''' <summary>
  ''' Opens the registration dialog seeded with AddPlanTypeName. It ignores the selection, and takes
  ''' no undo record and raises no OnChanged around the dialog.
  ''' </summary>
  Public Class DiagramPlanTypeNameRegistCommand
    Inherits Belsara.CommandObjects.Command
    Private _root As Root = Nothing
    Private _addPlanTypeName As String = ""

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal root As Root)
      MyBase.New(ownerCollection, image)
      _root = root
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "設計タイプ名の登録"
      End Get
    End Property

    Public Property AddPlanTypeName() As String
      Get
        Return _addPlanTypeName
      End Get
      Set(ByVal Value As String)
        _addPlanTypeName = Value
      End Set
    End Property

    ''' <summary>
    ''' Read live from the root's active document on every access rather than cached: disabled after
    ''' evaluation or outside 新規 mode.
    ''' </summary>
    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        If _root.ActiveDocument.Properties.Evaluated OrElse _root.ActiveDocument.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
          Return False
        End If
        Return True
      End Get
    End Property

    Public Overrides Sub Click()
      Dim dialog As New DiagramPlanTypeNameRegistDialog(_root, _addPlanTypeName)
      dialog.ShowDialog()
      dialog.Dispose()
    End Sub

  End Class

#End Region

#Region "DiagramUnitNumberCommand"

  ''' <summary>
  ''' Carries only a label and an enabled state, off once the document is Evaluated or RoomDecided;
  ''' it does not override Click.
  ''' </summary>
  Public Class DiagramUnitNumberCommand
    Inherits Belsara.CommandObjects.Command
    Private _document As Document = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal document As Document)
      MyBase.New(ownerCollection, image)
      _document = document
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "住戸番号"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        If _document.Properties.Evaluated OrElse _document.Properties.RoomDecided Then Return False
        Return True
      End Get
    End Property

  End Class

#End Region

#Region "DiagramUnitNumberAssignmentCommand"

  ''' <summary>
  ''' Assigns unit numbers to the selected 住戸 rooms through a dialog and keeps the last confirmed
  ''' assignment condition for the next use.
  ''' </summary>
  Public Class DiagramUnitNumberAssignmentCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    ''' <summary>
    ''' Starts as Nothing, so the first dialog gets no prior condition. After each OK it holds the
    ''' dialog's condition and is handed back on the next Click, while a cancel keeps the older one.
    ''' </summary>
    Private _assignmentCondition As DiagramUnitNumberAssignmentDialog.AssignmentCondition = Nothing
    Private _enabled As Boolean = False
    Private _rooms As List(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Overrides Sub Initialize()
      _rooms = New List(Of DiagramRoom)
      ' Unlike the delete commands, this one does not require drawing editor focus.
      If _diagramRoot.Document.Properties.Evaluated = False AndAlso _
         _diagramRoot.Document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
        For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
          If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
            _rooms.Add(room)
          End If
        Next
      End If

      _enabled = (_rooms.Count <> 0)
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "住戸番号の割り当て"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return _enabled
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record()
      _drawingEditer.Select()

      Dim dialog As New DiagramUnitNumberAssignmentDialog(_diagramRoot.Document.Root, _rooms, _assignmentCondition)
      If dialog.ShowDialog = DialogResult.OK Then
        _assignmentCondition = dialog.GetAssignmentCondition
        _diagramRoot.UndoManager.RegistRecord()
        _diagramRoot.OnChanged(New EventArgs)
      End If
      dialog.Dispose()
    End Sub

  End Class

#End Region

#Region "DiagramUnitNumberInputCommand"

  ''' <summary>
  ''' Opens the unit number input dialog for selected 住戸 rooms. Eligibility ignores the file mode:
  ''' the document must not be Evaluated or RoomDecided, and every selected item must be enabled.
  ''' </summary>
  Public Class DiagramUnitNumberInputCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    Private _enabled As Boolean = False
    Private _rooms As List(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Overrides Sub Initialize()
      _rooms = New List(Of DiagramRoom)
      If _diagramRoot.Document.Properties.Evaluated = False AndAlso _
         _drawingEditer.SelectedItems.IsAllEnabled = True AndAlso _
         _diagramRoot.Document.Properties.RoomDecided = False Then
        For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
          If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
            _rooms.Add(room)
          End If
        Next
      End If

      _enabled = (_rooms.Count <> 0)
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "住戸番号の入力"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return _enabled
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record()
      _drawingEditer.Select()

      Dim dialog As New DiagramUnitNumberInputDialog(_diagramRoot.Document.Root, _rooms)
      If dialog.ShowDialog = DialogResult.OK Then
        _diagramRoot.UndoManager.RegistRecord()
        _diagramRoot.OnChanged(New EventArgs)
      End If
      dialog.Dispose()
    End Sub

  End Class

#End Region

#Region "DiagramUnitNumberDeleteCommand"

  ''' <summary>
  ''' Removes unit numbers and building-number flags from selected 住戸 rooms, under the same mode and
  ''' focus conditions as the plan type name delete command.
  ''' </summary>
  Public Class DiagramUnitNumberDeleteCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    Private _enabled As Boolean = False
    Private _rooms As List(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Overrides Sub Initialize()
      _rooms = New List(Of DiagramRoom)
      If _diagramRoot.Document.Properties.Evaluated = False AndAlso _diagramRoot.Document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 AndAlso _drawingEditer.Focused Then
        For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
          ' A room qualifies if it has a unit number or is marked as a building number. For
          ' example, a 住戸 with an empty UnitNumber but IsBuildingNumber True is still kept, so its
          ' flag gets cleared.
          If room.RoomType = DiagramRoom.RoomTypes.住戸 AndAlso (room.UnitNumber.Length <> 0 OrElse room.IsBuildingNumber = True) Then
            _rooms.Add(room)
          End If
        Next
      End If

      _enabled = (_rooms.Count <> 0)
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "住戸番号の削除"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return _enabled
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record(True)

      For Each room As DiagramRoom In _rooms
        room.UnitNumber = ""
        room.IsBuildingNumber = False
      Next

      ' Runs once after the loop, so it sees every selected room already cleared rather than a
      ' partly updated set.
      _diagramRoot.RemoveNonUseBuildingNumber()
      _diagramRoot.OnChanged(New EventArgs)
    End Sub

  End Class

#End Region

#Region "DiagramBuildingNumberOrderCommand"

  ''' <summary>
  ''' Opens the building number order dialog for the whole diagram, independent of the selection.
  ''' </summary>
  Public Class DiagramBuildingNumberOrderCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "棟番号の並び順設定"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        ' Checked live: disabled after evaluation or when the diagram has no building numbers;
        ' RoomDecided and the file mode are not consulted.
        If _diagramRoot.Document.Properties.Evaluated OrElse _diagramRoot.BuildingNumbers.Count = 0 Then Return False
        Return True
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record()

      Dim dialog As New DiagramBuildingNumberOrderDialog(_diagramRoot.Document.Root)
      If dialog.ShowDialog = DialogResult.OK Then
        _diagramRoot.UndoManager.RegistRecord()
        _diagramRoot.OnChanged(New EventArgs)
      End If
      dialog.Dispose()
    End Sub

  End Class

#End Region

#Region "DiagramUnitNonEvaluateCommand"

  ''' <summary>
  ''' Carries only a two-line label, split by vbLf, and an enabled state that is on before
  ''' evaluation in 新規 mode.
  ''' </summary>
  Public Class DiagramUnitNonEvaluateCommand
    Inherits Belsara.CommandObjects.Command
    Private _document As Document = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal document As Document)
      MyBase.New(ownerCollection, image)
      _document = document
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "評価対象外" & vbLf & "の住戸"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        If _document.Properties.Evaluated OrElse _document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then Return False
        Return True
      End Get
    End Property

  End Class

#End Region

#Region "DiagramUnitNonEvaluateSettingCommand"

  ''' <summary>
  ''' Marks selected 住戸 rooms as not evaluated. It and DiagramUnitEvaluateSettingCommand filter on
  ''' opposite values of IsNonEvaluateUnit, so each acts only on rooms whose flag would change.
  ''' </summary>
  Public Class DiagramUnitNonEvaluateSettingCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    Private _enabled As Boolean = False
    Private _rooms As List(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Overrides Sub Initialize()
      _rooms = New List(Of DiagramRoom)
      ' Only editor focus is checked here; no Evaluated or file mode condition applies.
      If _drawingEditer.Focused Then
        For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
          If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
            ' With two selected 住戸, one already flagged, this list gets the unflagged room and the
            ' evaluate command's list gets the other, so both commands are enabled at once.
            If room.IsNonEvaluateUnit = False Then
              _rooms.Add(room)
            End If
          End If
        Next
      End If

      _enabled = (_rooms.Count <> 0)
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "住戸を評価対象外にする"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return _enabled
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record(True)

      For Each room As DiagramRoom In _rooms
        room.IsNonEvaluateUnit = True
      Next

      _diagramRoot.OnChanged(New EventArgs)
    End Sub

  End Class

#End Region

#Region "DiagramUnitEvaluateSettingCommand"

  ''' <summary>
  ''' Clears the non-evaluate flag on selected 住戸 rooms that have it, the mirror of
  ''' DiagramUnitNonEvaluateSettingCommand.
  ''' </summary>
  Public Class DiagramUnitEvaluateSettingCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing
    Private _drawingEditer As DiagramDrawingEditer = Nothing
    Private _enabled As Boolean = False
    Private _rooms As List(Of DiagramRoom) = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
      _drawingEditer = drawingEditer
    End Sub

    Public Overrides Sub Initialize()
      _rooms = New List(Of DiagramRoom)
      If _drawingEditer.Focused Then
        For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
          If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
            If room.IsNonEvaluateUnit = True Then
              _rooms.Add(room)
            End If
          End If
        Next
      End If

      _enabled = (_rooms.Count <> 0)
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "評価対象外の解除"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return _enabled
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record(True)

      For Each room As DiagramRoom In _rooms
        room.IsNonEvaluateUnit = False
      Next

      _diagramRoot.OnChanged(New EventArgs)
    End Sub

  End Class

#End Region

#Region "DiagramUnitTableCommand"

  ''' <summary>
  ''' Carries only a two-line label; it overrides neither Enabled nor Click.
  ''' </summary>
  Public Class DiagramUnitTableCommand
    Inherits Belsara.CommandObjects.Command
    Private _document As Document = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal document As Document)
      MyBase.New(ownerCollection, image)
      _document = document
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "住戸に関する" & vbLf & "事項"
      End Get
    End Property

  End Class

#End Region

#Region "DiagramUnitTableShowCommand"

  ''' <summary>
  ''' Opens the unit table dialog for the diagram root and is always enabled, whatever the document
  ''' state.
  ''' </summary>
  Public Class DiagramUnitTableShowCommand
    Inherits Belsara.CommandObjects.Command
    Private _diagramRoot As DiagramRoot = Nothing

    Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot)
      MyBase.New(ownerCollection, image)
      _diagramRoot = diagramRoot
    End Sub

    Public Overrides ReadOnly Property Text() As String
      Get
        Return "一覧表の入力"
      End Get
    End Property

    Public Overrides ReadOnly Property Enabled() As Boolean
      Get
        Return True
      End Get
    End Property

    Public Overrides Sub Click()
      _diagramRoot.UndoManager.Record()

      Dim dialog As New DiagramUnitTableDialog(_diagramRoot)
      If dialog.ShowDialog = DialogResult.OK Then
        ' On OK the undo step is registered, but unlike the other dialog commands here, OnChanged
        ' is not raised.
        _diagramRoot.UndoManager.RegistRecord()
      End If
      dialog.Dispose()
    End Sub

  End Class

#End Region

End Namespace
