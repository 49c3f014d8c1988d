' Toggles an expansion joint on the bottom-row cell beneath the diagram editor's active cell.
' GetBottomItem maps any active cell to a cell in the page's bottom row. IsExpJ then checks
' whether the joint collection holds an entry keyed by that cell's IndexOf. Enabled, Checked and
' Click all go through this mapping, so a joint is stored against a bottom-row cell's IndexOf
' whichever row the user clicked. Click reads Checked to choose between removing and adding, so
' the one command both sets and clears a joint.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections


Namespace ZALLALOR

    ''' <summary>
    ''' EXPジョイントコマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramExpJointSettingCommand
        Inherits Belsara.CommandObjects.Command

        Private _diagramRoot As DiagramRoot = Nothing
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="image"></param>
        ''' <param name="diagramRoot"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        ''' <summary>
        ''' 表示名称を返す
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                Return "EXPジョイント"
            End Get
        End Property

        ''' <summary>
        ''' コマンドの有効無効
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Dim isEnabled As Boolean = False

                '算定後なら不可
                If _diagramRoot.Document.Properties.Evaluated = False AndAlso _
                _diagramRoot.Document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                    If _diagramRoot.Floors.Count > 0 Then
                        Dim drawingItem As DiagramDrawingItem = GetBottomItem(_drawingEditer.ActiveItem)

                        ' The mapped bottom cell must exist and have a positive IndexOf.
                        ' GetBottomItem already excludes IndexOf 0, and this check also excludes
                        ' negative values.
                        If drawingItem IsNot Nothing AndAlso _
                         drawingItem.IndexOf > 0 Then
                            isEnabled = True
                        End If

                    End If
                End If

                Return isEnabled
            End Get
        End Property

        Public Overrides ReadOnly Property [Checked]() As Boolean
            Get
                Dim isChecked As Boolean = False
                ' Checked is never reported while the command is disabled, so a joint shows
                ' unchecked whenever it cannot be toggled.
                If Enabled AndAlso _
                   IsExpJ(_drawingEditer.ActiveItem, _diagramRoot.ExpJoints) = True Then
                    isChecked = True
                End If
                Return isChecked
            End Get
        End Property


        ''' <summary>
        ''' コマンドをクリック
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()

            ' The undo record is taken before the joint collection changes, so the toggle can be
            ' undone.
            _diagramRoot.UndoManager.Record(True)
            _drawingEditer.BeginUpdate()
            Dim drawingItem As DiagramDrawingItem = GetBottomItem(_drawingEditer.ActiveItem)
            ' Checked is read before anything changes, so it reflects the old state. An existing
            ' joint is found through TryItem by IndexOf and removed; otherwise a new joint keyed
            ' by the same IndexOf is added.
            If [Checked] = True Then
                _diagramRoot.ExpJoints.Remove(_diagramRoot.ExpJoints.TryItem(drawingItem.IndexOf))
            Else
                _diagramRoot.ExpJoints.Add(New DiagramExpJoint(_diagramRoot.ExpJoints, drawingItem.IndexOf))
            End If
            ' The active cell moves to the bottom cell, so after toggling from another row the
            ' joint's own cell is active.
            _drawingEditer.ActiveItem = drawingItem
            _diagramRoot.OnChanged(New EventArgs)
            _drawingEditer.EndUpdate()
        End Sub

        ''' <summary>
        ''' EXPジョイントか判断する
        ''' </summary>
        ''' <param name="drawingItem"></param>
        ''' <param name="expJoints"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IsExpJ(ByVal drawingItem As DiagramDrawingItem, ByVal expJoints As DiagramExpJointCollection) As Boolean
            Dim isExpJoint As Boolean = False
            Dim bottomItem As DiagramDrawingItem = GetBottomItem(drawingItem)
            ' Returns False for a Nothing item or one that maps to no bottom cell. Returns True
            ' only when the collection has an entry for the bottom cell's IndexOf.
            If bottomItem IsNot Nothing AndAlso _
               expJoints.TryItem(bottomItem.IndexOf) IsNot Nothing Then
                isExpJoint = True
            End If

            Return isExpJoint
        End Function

        ''' <summary>
        ''' 最下段のセルを得る
        ''' </summary>
        ''' <param name="drawingItem"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetBottomItem(ByVal drawingItem As DiagramDrawingItem) As DiagramDrawingItem
            Dim bottomItem As DiagramDrawingItem = Nothing
            ' A Nothing item, or an item whose IndexOf is 0, yields Nothing. So does an upper cell
            ' that no bottom cell overlaps in either pass.
            If drawingItem IsNot Nothing AndAlso _
               drawingItem.IndexOf <> 0 Then
                Dim bottomRowItem As DiagramDrawingRowItem = drawingItem.Page.BottomRowItem
                ' A cell already in the bottom row maps to itself.
                If drawingItem.RowItem Is bottomRowItem Then
                    bottomItem = drawingItem
                Else
                    'アクティブセルが最下段でない場合
                    'アクティブセルの左端が最下端のセルに含まれていればそのセルがそう
                    '含まれていない場合は最下端のセルの左端がアクティブセルの範囲に含まれていればそう
                    For Each drawItem As DiagramDrawingItem In bottomRowItem.DrawingItems
                        ' First pass takes the first bottom cell, other than IndexOf 0, whose left
                        ' column lies within the active cell's span. Example: the active cell
                        ' spans columns 3 to 5 and the bottom cells span 1 to 2, 3 to 3 and 4 to
                        ' 6, so the cell spanning 3 to 3 is chosen.
                        If drawItem.IndexOf <> 0 AndAlso _
                            drawItem.LeftColIndex >= drawingItem.LeftColIndex AndAlso _
                            drawItem.LeftColIndex <= drawingItem.RightColIndex Then
                            bottomItem = drawItem
                            Exit For
                        End If
                    Next
                    ' Second pass runs only when the first finds nothing and takes the bottom cell
                    ' whose span contains the active cell's left column. Example: the active cell
                    ' spans column 4 only and a bottom cell spans 3 to 6. The first pass fails
                    ' because 3 is outside 4 to 4, and this pass picks the 3 to 6 cell.
                    If bottomItem Is Nothing Then
                        For Each drawItem As DiagramDrawingItem In bottomRowItem.DrawingItems
                            If drawItem.IndexOf <> 0 AndAlso _
                                drawingItem.LeftColIndex >= drawItem.LeftColIndex AndAlso _
                                drawingItem.LeftColIndex <= drawItem.RightColIndex Then
                                bottomItem = drawItem
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If

            Return bottomItem
        End Function

    End Class


End Namespace
