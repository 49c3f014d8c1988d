' Declares the nested types Document uses when opening and converting files: an open-result enum,
' a conversion-result enum, a structure holding three file-identity strings, and a holder of XML
' node name strings. It then defines two SimpleDocumentBase subclasses. Each one sets
' UseDescription and its DisplayItemKey in its constructor. Each exposes typed Get, Set and Remove
' members that cast its own key enum to Integer for the base storage. DocumentBuildingStructure
' also registers two extra description dictionaries in the inherited _descriptions and formats
' pile figures into display strings. DocumentLongTermApplication adds removal of a range of its
' keys.
Option Explicit On 
Option Strict On

Imports Belsara.BaseCollections

Namespace Belsara.DocumentObjects
    Partial Public Class Document
        Inherits CountKeyObjectItemBase(Of Documents, Document)

        ''' <summary>
        ''' Success is the first member, so its value is 0 and it is also the default of an
        ''' uninitialised variable of this type; inserting members anywhere but the end renumbers
        ''' the ones after them.
        ''' </summary>
        Protected Enum OpenErrorType
            Success
            NonFileError
            TemporaryCopyError
            LoadError
            FileTypeError
            ConvertError
            OtherProcessUsing
            NonCreateTemporary '一時ファイルの作成に失敗
            FileVersionError    'このソフトでないと開けない場合
        End Enum

        ''' <summary>
        ''' Members take the values 0 to 3 in declaration order, so reordering them changes their
        ''' numbers.
        ''' </summary>
        Protected Enum ConvertResultKeys
            コンバート成功
            コンバートに失敗
            バージョン違い
            旧バージョン
        End Enum

        ''' <summary>
        ''' Inside a Structure, Dim declares public fields, so callers read and set all three
        ''' strings directly; because this is a value type, assigning it copies all three references
        ''' together.
        ''' </summary>
        Protected Structure FileTypeInfo
            Dim RootName As String
            Dim DataID As String
            Dim DataVersion As String
        End Structure

        ''' <summary>XMLノード名称指定用クラス</summary>
        ''' <remarks></remarks>
        Public NotInheritable Class XmlNodeName
            ''' <summary>
            ''' Shared ReadOnly fields are read from this class at run time, unlike Const values,
            ''' which are copied into each caller at compile time; a changed string here therefore
            ''' reaches callers in other assemblies without rebuilding them.
            ''' </summary>
            Public Shared ReadOnly Datas As String = "Datas"
            Public Shared ReadOnly ControlConfigs As String = "ControlConfigs"

            ''' <summary>プロパティーノード</summary>
            ''' <remarks>プロパティーノード</remarks>
            Public Shared ReadOnly Properties As String = "Properties"

            ''' <summary>申請書ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 申請書 As String = "申請書"

            ''' <summary>住戸構成図ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 住戸構成図 As String = "住戸構成図"

            ''' <summary>設計内容説明書ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 設計内容説明書_住棟 As String = "設計内容説明書_住棟"
            ''' <summary>
            ''' Every field in this class holds a string equal to its own identifier, for example
            ''' 開口部 holds "開口部".
            ''' </summary>
            Public Shared ReadOnly 設計内容説明書_住戸 As String = "設計内容説明書_住戸"
            Public Shared ReadOnly 開口部 As String = "開口部"
            Public Shared ReadOnly 長期使用構造等 As String = "長期使用構造等"
            Public Shared ReadOnly 交付番号 As String = "交付番号"

            ''' <summary>自己評価一覧表ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 自己評価一覧表 As String = "自己評価一覧表"

            ''' <summary>前回自己評価一覧表ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 前回の自己評価一覧表 As String = "前回の自己評価一覧表"

            ''' <summary>サブ前回自己評価一覧表ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly Sub前回の自己評価一覧表 As String = "Sub前回の自己評価一覧表"

            ''' <summary>修正履歴ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 修正履歴 As String = "修正履歴"

            ''' <summary>変更対象住戸ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 変更対象住戸 As String = "変更対象住戸"

            ''' <summary>設計内容からの変更内容一覧ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 設計内容からの変更内容一覧 As String = "設計内容からの変更内容一覧"

            ''' <summary>性能表示項目選択状態ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly 性能表示項目選択状態 As String = "性能表示項目選択状態"

            ''' <summary>バックアッププロパティーノード</summary>
            ''' <remarks>修正フロー用に変更前のプロパティーをコピーする場合のノード</remarks>
            Public Shared ReadOnly バックアッププロパティ As String = "バックアッププロパティ"

            ''' <summary>バックアップ申請書ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly バックアップ申請書 As String = "バックアップ申請書"

            ''' <summary>バックアップ住戸構成図ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly バックアップ住戸構成図 As String = "バックアップ住戸構成図"

            ''' <summary>バックアップ自己評価一覧表ノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly バックアップ自己評価一覧表 As String = "バックアップ自己評価一覧表"


            ''' <summary>Groupsノード</summary>
            ''' <remarks></remarks>
            Public Shared ReadOnly Groups As String = "Groups"
            Public Shared ReadOnly 記載図書 As String = "記載図書"
            Public Shared ReadOnly Values As String = "Values"
            Public Shared ReadOnly Units As String = "Units"
            Public Shared ReadOnly Items As String = "Items"

            Public Shared ReadOnly ModifiedItems As String = "ModifiedItems"
            Public Shared ReadOnly 自己評価一覧表_住棟 As String = "自己評価一覧表_住棟"
            Public Shared ReadOnly 自己評価一覧表_住戸 As String = "自己評価一覧表_住戸"

            ''' <summary>
            ''' The private constructor, together with NotInheritable, means the class can be
            ''' neither instantiated nor subclassed; it only holds the shared name strings.
            ''' </summary>
            Private Sub New()
            End Sub
        End Class

    End Class

    ''' <summary>
    ''' Typed store for building-structure values; unlike the other SimpleDocumentBase subclasses
    ''' here, the caller passes in the page key it reports instead of it being fixed.
    ''' </summary>
    Public Class DocumentBuildingStructure
        Inherits SimpleDocumentBase

        ''' <summary>
        ''' These are the same dictionary instances the constructor adds to _descriptions under
        ''' グループ2 and グループ3, so a change made through either field is also seen through
        ''' _descriptions.
        ''' </summary>
        Protected _2ndDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing
        Protected _3rdDescriptionItems As Dictionary(Of DescriptionItemKeys, String) = Nothing

#Region "初期化"
        ''' <summary>
        ''' MyBase.New must stay the first statement, and the two Add calls need _descriptions to be
        ''' non-null by the time they run.
        ''' </summary>
        Public Sub New(ByVal document As Document, ByVal itemKey As ZALLALOR.WorkPageKeys)
            MyBase.New(document)
            UseDescription = True

            DisplayItemKey = itemKey

            _2ndDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)
            _descriptions.Add(DescriptionGroupKeys.グループ2, _2ndDescriptionItems)
            _3rdDescriptionItems = New Dictionary(Of DescriptionItemKeys, String)
            _descriptions.Add(DescriptionGroupKeys.グループ3, _3rdDescriptionItems)
        End Sub
#End Region

        ''' <summary>
        ''' 杭の許容支持力の最低値と最高値を合成した文字を返します。
        ''' </summary>
        ''' <returns>杭の許容支持力に登録されている文字</returns>
        ''' <remarks>
        ''' </remarks>
        Public ReadOnly Property PileUnderPinValue() As String
            Get
                ' Builds a range text from the 杭の許容支持力 minimum and maximum, treating zero or
                ' negative as absent. For example, min 1200 and max 3500 give "1,200 ～ 3,500", min
                ' 0 and max 3500 give "3,500", and min 1200 and max 0 give "1,200". If neither is
                ' positive the result is empty. Equal values are not merged, so 1200 and 1200 give
                ' "1,200 ～ 1,200".
                Dim minValue As Integer
                Dim maxValue As Integer
                Dim value As String
                minValue = GetIntValue(DocumentBuildingStructureKeys.杭の許容支持力_最低)
                maxValue = GetIntValue(DocumentBuildingStructureKeys.杭の許容支持力_最高)
                value = ""
                If minValue > 0 Then
                    ' "#,##0" inserts the current culture's group separator, so the resulting text
                    ' depends on the culture the process runs under.
                    value = minValue.ToString("#,##0")
                End If
                ' An empty value here means the minimum was absent, so the maximum is shown alone;
                ' otherwise the maximum is appended after the ～ separator.
                If value.Length = 0 Then
                    If maxValue > 0 Then
                        value = maxValue.ToString("#,##0")
                    End If
                Else
                    If maxValue > 0 Then
                        value &= " ～ " & maxValue.ToString("#,##0")
                    End If
                End If
                Return value
            End Get
        End Property

        ''' <summary>
        ''' 杭の径の登録文字列を取得します。
        ''' </summary>
        ''' <returns>杭の径の登録文字列</returns>
        ''' <remarks>
        ''' </remarks>
        Public ReadOnly Property PileDiameterValue() As String
            Get
                ' Each end of the range is a head-stem-tip triple. The minimum triple is always
                ' written, even when it is all zero ("0-0-0"). The maximum triple is added only if
                ' at least one of its parts is non-zero. For example, minimum 600, 500, 400 and
                ' maximum 800, 0, 0 give "600-500-400～800-0-0". No group separators are used,
                ' unlike PileUnderPinValue.
                Dim minValueDiameterHead As Integer                     '杭の径_杭頭部_最小値
                Dim maxValueDiameterHead As Integer                     '杭の径_杭頭部_最大値
                Dim minValueDiameterStem As Integer                     '杭の径_軸部_最小値
                Dim maxValueDiameterStem As Integer                     '杭の径_軸部_最大値
                Dim minValueDiameterTip As Integer                      '杭の径_先端部_最小値
                Dim maxValueDiameterTip As Integer                      '杭の径_先端部_最大値
                Dim valueHead As String                                 '杭頭部の文字列
                Dim valueMax As String                                  '最大値文字列
                Dim value As String                                     '結果文字列
                minValueDiameterHead = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭径_杭頭部_最小値)
                maxValueDiameterHead = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭径_杭頭部_最大値)
                minValueDiameterStem = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭径_軸部_最小値)
                maxValueDiameterStem = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭径_軸部_最大値)
                minValueDiameterTip = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭径_先端部_最小値)
                maxValueDiameterTip = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭径_先端部_最大値)

                valueHead = ""
                valueMax = ""
                value = ""
                valueHead = minValueDiameterHead.ToString & "-" & minValueDiameterStem.ToString & "-" & minValueDiameterTip.ToString
                If maxValueDiameterHead <> 0 Or maxValueDiameterStem <> 0 Or maxValueDiameterTip <> 0 Then
                    valueMax = maxValueDiameterHead.ToString & "-" & maxValueDiameterStem.ToString & "-" & maxValueDiameterTip.ToString
                End If
                If valueMax.Length > 0 Then
                    value = valueHead & "～" & valueMax
                Else
                    value = valueHead
                End If
                Return value
            End Get
        End Property

        ''' <summary>
        ''' 杭の長さの登録文字列を取得します。
        ''' </summary>
        ''' <returns>杭の長さの登録文字列</returns>
        ''' <remarks>
        ''' </remarks>
        Public ReadOnly Property PileLengthValue() As String
            Get
                ' Returns empty when both lengths are zero, and the minimum alone when the two
                ' match or the maximum is zero. Otherwise it returns "min～max": 12 and 15 give
                ' "12～15", 12 and 0 give "12", and 0 and 15 give "0～15".
                Dim minValueLength As Integer
                Dim maxValueLength As Integer
                minValueLength = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭長_最小値)
                maxValueLength = GetIntValue(DocumentBuildingStructureKeys.杭基礎_杭長_最大値)
                If minValueLength = 0 And maxValueLength = 0 Then
                    Return ""
                Else
                    If minValueLength = maxValueLength Or maxValueLength = 0 Then
                        Return minValueLength.ToString
                    Else
                        Return minValueLength.ToString & "～" & maxValueLength.ToString
                    End If
                End If
            End Get
        End Property

#Region "文字列"
        ''' <summary>
        ''' Keys reach the base store as their underlying integers, so renumbering a member of
        ''' DocumentBuildingStructureKeys changes which stored entry that name reaches.
        ''' </summary>
        Public Function GetValue(ByVal key As DocumentBuildingStructureKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentBuildingStructureKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentBuildingStructureKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentBuildingStructureKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentBuildingStructureKeys)
            BaseRemoveValue(CInt(key))
        End Sub
#End Region

    End Class

    ''' <summary>長期使用構造等に用いる申請書のプロパティ</summary>
    ''' <remarks></remarks>
    Public Class DocumentLongTermApplication
        Inherits SimpleDocumentBase

#Region "初期化"
        ''' <summary>
        ''' The page key is fixed here, and no extra description groups are registered.
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)

            UseDescription = True

            DisplayItemKey = ZALLALOR.WorkPageKeys.長期_認定申請書
        End Sub
#End Region

#Region "文字列"
        ''' <summary>
        ''' Removes the entries for every defined member of DocumentLongTermApplicationKeys between
        ''' the two bounds, inclusive. The bounds are ordered first, so (C, A) behaves like (A, C),
        ''' and equal bounds remove just that key. Entries are taken out of _dataDictionary
        ''' directly, not through BaseRemoveValue. The early Exit For relies on Enum.GetValues
        ''' returning members in ascending order. Stored keys that are not enum members are left
        ''' untouched.
        ''' </summary>
        Public Overridable Sub RemoveRange(ByVal startKey As DocumentLongTermApplicationKeys, ByVal endKey As DocumentLongTermApplicationKeys)
            Dim s As DocumentLongTermApplicationKeys
            Dim e As DocumentLongTermApplicationKeys
            s = If(startKey < endKey, startKey, endKey)
            e = If(endKey > startKey, endKey, startKey)
            For Each key As DocumentLongTermApplicationKeys In [Enum].GetValues(GetType(DocumentLongTermApplicationKeys))
                If key > e Then Exit For
                If key < s Then Continue For
                If _dataDictionary.ContainsKey(key) Then
                    _dataDictionary.Remove(key)
                End If
            Next
        End Sub

        Public Function GetValue(ByVal key As DocumentLongTermApplicationKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentLongTermApplicationKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentLongTermApplicationKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentLongTermApplicationKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub

        Public Sub RemoveValue(ByVal key As DocumentLongTermApplicationKeys)
            BaseRemoveValue(CInt(key))
        End Sub
#End Region

    End Class

End Namespace
