' Tracks, for each evaluation item type except None, whether that item is selected, as a keyed
' collection of state objects owned by a document. The collection fills itself at construction
' with default selections from the fixed item type data. Each state writes and reads only its
' Selected flag as an XML attribute. IsEquals compares two collections by key and Selected alone.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects
    ''' <summary>表示項目選択 状態 オブジェクト</summary>
    Public Class EvaluationItemSelectedState
        Inherits DocumentFixedKeyObjectItemBase(Of EvaluationItemSelectedStates, EvaluationItemTypeKeys, EvaluationItemSelectedState)

        ''' <summary>選択状態を取得、設定します</summary>
        Public Property Selected() As Boolean = False
        ''' <summary>選択 状態の変化を取得、設定します</summary>
        Public Property Changed() As Boolean = False

        Public Sub New(ByVal ownerCollection As EvaluationItemSelectedStates, ByVal key As EvaluationItemTypeKeys)
            MyBase.New(ownerCollection, key)
        End Sub
        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)
            ' Only Selected is written, so Changed does not survive saving and loading.
            XmlTools.AppendAttribute(parent, "Selected", Me.Selected)
        End Sub
        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)
            ' A missing or unreadable attribute is left to XmlTools; Changed keeps whatever value
            ' it had.
            Me.Selected = XmlTools.GetAttributeValueBoolean(parent, "Selected")
        End Sub
    End Class

    ''' <summary>表示項目選択 状態 コレクション オブジェクト</summary>
    Public Class EvaluationItemSelectedStates
        Inherits DocumentFixedKeyCollectionBase(Of EvaluationItemSelectedStates, _
                                                   EvaluationItemTypeKeys, _
                                                   EvaluationItemSelectedState)
        Sub New(ByVal document As Document)
            MyBase.New(document)
            InitializeDisplayItemSelectedStates()
        End Sub

        ''' <summary>各表示項目の選択状態を初期化します</summary>
        Private Sub InitializeDisplayItemSelectedStates()
            ' Clearing first guarantees one state per key even if the collection already held
            ' entries.
            Me.Clear()
            For Each keyItem As EvaluationItemTypeKeys In [Enum].GetValues(GetType(EvaluationItemTypeKeys))
                If keyItem = EvaluationItemTypeKeys.None Then Continue For
                Dim newState As EvaluationItemSelectedState = Me.Add(keyItem)
                '' 必ず選択される表示項目に適用
                newState.Selected = FixedDatas.EvaluationItemTypes(keyItem).MustSelect
                If keyItem = EvaluationItemTypeKeys.長期要否 Then newState.Selected = True
                ' Every state starts unchanged, whatever its default selection.
                newState.Changed = False
            Next
        End Sub

        Public Function IsEquals(ByVal targetStates As EvaluationItemSelectedStates) As Boolean
            Dim result As Boolean = True
            ' Collections of different size are unequal. Otherwise every key here must exist in
            ' targetStates with the same Selected value, so entry order and Changed flags do not
            ' matter.
            If Me.Count <> targetStates.Count Then
                result = False
            Else
                For Each state In Me
                    If targetStates.Contains(state.Key) = False Then
                        result = False
                        Exit For
                    End If
                    If state.Selected <> targetStates(state.Key).Selected Then
                        result = False
                        Exit For
                    End If
                Next
            End If
            Return result
        End Function
    End Class
End Namespace
