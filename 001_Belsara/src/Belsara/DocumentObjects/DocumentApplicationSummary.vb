' Typed store for the applicant summary page, with descriptions turned off. It also decides
' whether any of the 音8_1 to 音8_4 items is selected, checking the diagram's valid units first and
' otherwise the document-level states.
Option Explicit On
Option Strict On

Imports Belsara.FixedDataObjects
Namespace Belsara.DocumentObjects
    Public Class DocumentApplicationSummary
        Inherits SimpleDocumentBase

#Region "初期化"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)

            UseDescription = False

            DisplayItemKey = ZALLALOR.WorkPageKeys.申請書_申請者等の概要
        End Sub
#End Region

#Region "特殊関数"


        ''' <summary>
        ''' （その他）雨音等対策の性能表示をするか否かを取得します。（06BKR対応）
        ''' </summary>
        ''' <value></value>
        ''' <returns>（その他）雨音等対策の性能表示をする場合はTrue</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property IsSoundChecked() As Boolean
            Get
                ' When the diagram exists and has at least one valid unit, the result becomes True
                ' as soon as any unit has any of 音8_1 to 音8_4 selected, and the loop stops there.
                ' A diagram with no valid units falls through to the document-level states. If
                ' neither source is available, the result stays False.
                Dim result As Boolean = False

                If _document.DiagramRoot IsNot Nothing AndAlso _document.DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
                    For Each room As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits()
                        result = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_1).Selected Or _
                                 room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_2).Selected Or _
                                 room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_3).Selected Or _
                                 room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_4).Selected

                        'その他のいずれか1つでもデータがある場合はその他の雨音等対策の性能表示項目を表示する
                        If result Then Exit For
                    Next
                ElseIf _document.EvaluationItemSelectedStates IsNot Nothing Then
                    ' Or, unlike OrElse, evaluates all four lookups every time, even when an
                    ' earlier one is already selected.
                    result = _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_1).Selected Or _
                             _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_2).Selected Or _
                             _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_3).Selected Or _
                             _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_4).Selected
                End If

                Return result
            End Get
        End Property

#End Region


#Region "文字列"
        Public Function GetValue(ByVal key As DocumentApplicationSummaryKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentApplicationSummaryKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentApplicationSummaryKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentApplicationSummaryKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub
#End Region
    End Class

End Namespace
