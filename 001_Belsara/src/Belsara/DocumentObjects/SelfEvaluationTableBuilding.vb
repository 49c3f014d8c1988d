' Builds the per-building self-evaluation table as display strings, one per
' SelfEvaluationBuildingItemKeys entry, kept in the dictionary inherited from SimpleDocumentBase.
' Refresh pulls values from the owning document's structure, fire, deterioration, maintenance,
' renewal and unit thermal sections, formats them, and writes each through SetValue. A closing
' pass in Refresh then turns blank entries into －. CombinedValue joins the stored strings into one
' line, and the typed getters parse stored text back.
' GetWorkPageKeyFromSelfEvaluationBuildingItemKey maps an item back to the ZALLALOR.WorkPageKeys
' page whose data feeds it.
Imports Belsara.FixedDataObjects

Namespace Belsara.DocumentObjects

    Public Class SelfEvaluationTableBuilding
        Inherits Belsara.DocumentObjects.SimpleDocumentBase

        '共通文字列
        Private Const _notApplicable As String = "該当なし"

        Private Const _checkedValue As String = "○"
        Private Const _unCheckedValue As String = "×"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="document"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal document As Document)
            ' Refresh reads the owning document through _document, which this class never assigns
            ' itself.
            MyBase.New(document)
        End Sub

        ''' <summary>
        ''' Joins every stored value in the dictionary's value-enumeration order, with separator
        ''' placed only between items, so there is no leading or trailing separator. For example,
        ''' the values 1, －, 3 with the default tab give "1&lt;tab&gt;－&lt;tab&gt;3". An empty
        ''' dictionary gives an empty string.
        ''' </summary>
        Public ReadOnly Property CombinedValue(Optional ByVal separator As String = vbTab) As String
            Get
                Dim results As String = ""
                ' True until the first value is appended; this is how the first value is written
                ' without a separator in front of it.
                Dim f As Boolean = True
                Dim current As String

                For Each current In _dataDictionary.Values
                    If Not f Then
                        results &= separator
                    Else
                        f = False
                    End If
                    results &= current
                Next

                Return results
            End Get
        End Property

        ''' <summary>
        ''' 項目キーからワークシートのキーを取得
        ''' </summary>
        ''' <param name="selfEvaluationItemKey"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetWorkPageKeyFromSelfEvaluationBuildingItemKey(ByVal selfEvaluationItemKey As SelfEvaluationBuildingItemKeys) As ZALLALOR.WorkPageKeys
            ' Keys that match no Case below fall through and return None.
            Dim workPageKey As ZALLALOR.WorkPageKeys = ZALLALOR.WorkPageKeys.None

            Select Case selfEvaluationItemKey
                ' All seismic, wind, snow, ground and foundation items point to the same structure
                ' work page.
                Case SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止 _
                , SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止 _
                , SelfEvaluationBuildingItemKeys.構造_耐風等級 _
                , SelfEvaluationBuildingItemKeys.構造_耐積雪等級 _
                , SelfEvaluationBuildingItemKeys.構造_その他 _
                , SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等 _
                , SelfEvaluationBuildingItemKeys.構造_地盤_改良方法 _
                , SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度 _
                , SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力 _
                , SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度 _
                , SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力 _
                , SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法 _
                , SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式 _
                , SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種 _
                , SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径 _
                , SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長

                    workPageKey = ZALLALOR.WorkPageKeys.住棟_構造

                ' Both fire-resistance items, opening and non-opening, share one fire page.
                Case SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部 _
                , SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外
                    workPageKey = ZALLALOR.WorkPageKeys.住棟_火災_耐火等級

                Case SelfEvaluationBuildingItemKeys.劣化_劣化対策等級
                    workPageKey = ZALLALOR.WorkPageKeys.住棟_劣化の軽減

                Case SelfEvaluationBuildingItemKeys.維持_維持管理対策等級
                    workPageKey = ZALLALOR.WorkPageKeys.住棟_維持管理

                Case SelfEvaluationBuildingItemKeys.更新_更新対策等級 _
                , SelfEvaluationBuildingItemKeys.更新_共用排水管の位置
                    workPageKey = ZALLALOR.WorkPageKeys.住棟_更新対策

                ' The two thermal items map to 住戸 pages rather than 住棟 pages, matching Refresh,
                ' which reads them from unit-level sections.
                Case SelfEvaluationBuildingItemKeys.温熱_断熱_地域区分
                    workPageKey = ZALLALOR.WorkPageKeys.住戸_温熱環境_断熱性能

                Case SelfEvaluationBuildingItemKeys.温熱_一次エネ_地域区分
                    workPageKey = ZALLALOR.WorkPageKeys.住戸_温熱環境_一次エネ

            End Select

            Return workPageKey
        End Function


        ''' <summary>
        ''' 自己評価書類データの更新を行う
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Refresh()

            ' Once the document is marked Evaluated, the table is frozen. Refresh returns before
            ' Clear, so the previously stored values stay untouched.
            If _document.Properties.Evaluated Then Exit Sub

            'この住棟に含まれている評価対象の構造を調べる
            Dim hasReinforceConcrete As Boolean = False
            ' These flags record which construction types appear in either the main or the sub
            ' construction type. For example, main 鉄筋 with sub 木造 sets two flags. Only the
            ' deterioration grade further down uses them.
            Dim hasSteelframe As Boolean = False
            Dim hasWoodenHouse As Boolean = False
            With _document.ApplicationBuilding
                Select Case .GetConstructionType(False)
                    Case ConstructionTypeKeys.鉄筋
                        hasReinforceConcrete = True
                    Case ConstructionTypeKeys.鉄骨
                        hasSteelframe = True
                    Case ConstructionTypeKeys.木造
                        hasWoodenHouse = True
                End Select
                Select Case .GetSubConstructionType()
                    Case ConstructionTypeKeys.鉄筋
                        hasReinforceConcrete = True
                    Case ConstructionTypeKeys.鉄骨
                        hasSteelframe = True
                    Case ConstructionTypeKeys.木造
                        hasWoodenHouse = True
                End Select
            End With

            Clear()

            ' ct is fixed to 鉄筋, and the Select has only that case, so docBS is always the
            ' reinforced-concrete structure section. The whole structure block is skipped only
            ' when that property returns Nothing.
            Dim ct As ConstructionTypeKeys = ConstructionTypeKeys.鉄筋
            Dim docBS As DocumentBuildingStructure = Nothing
            Select Case ct
                Case ConstructionTypeKeys.鉄筋
                    docBS = _document.BuildingStructureReinforceConcrete
            End Select

            Dim db As DocumentBuildingStructure
            If docBS IsNot Nothing Then
                db = docBS


                '********************************
                '耐震等級 (倒壊防止)の転記
                '********************************
                If db.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) = True Then
                    ' A 免震建築物 building gets 評価対象外 for both seismic items instead of a grade.
                    SetValue(SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止, "評価対象外")
                    SetValue(SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止, "評価対象外")
                Else
                    ' The collapse-prevention grade is always copied. The damage-prevention grade
                    ' is copied only when 構造1_2 is selected; otherwise it is set to an empty
                    ' string, which the closing pass turns into －.
                    SetValue(SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止, db.GetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級))
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                        SetValue(SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止, db.GetValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級))
                    Else
                        SetValue(SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止, "")
                    End If
                End If
                'その他
                If db.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) = True Then
                    ' 免震建築物 wins over 構造躯体_その他 when both flags are set. With neither flag set, the
                    ' item shows －.
                    SetValue(SelfEvaluationBuildingItemKeys.構造_その他, "免震建築物")
                ElseIf db.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他) = True Then
                    SetValue(SelfEvaluationBuildingItemKeys.構造_その他, "その他")
                Else
                    SetValue(SelfEvaluationBuildingItemKeys.構造_その他, "－")
                End If

                '********************************
                '耐風等級の転記
                '********************************
                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                    ' The wind grade is taken from the 免震 or the その他 field depending on the
                    ' structure flags. When grade stays 0, for example because neither flag is
                    ' set, no SetValue happens for 構造_耐風等級 in this pass.
                    Dim grade As Integer = 0
                    If db.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
                        grade = db.GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
                    ElseIf db.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他) Then
                        grade = db.GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)
                    End If
                    If grade > 0 Then
                        SetValue(SelfEvaluationBuildingItemKeys.構造_耐風等級, grade.ToString)
                    End If
                Else
                    'データを削除する
                    SetValue(SelfEvaluationBuildingItemKeys.構造_耐風等級, "")
                End If

                '********************************
                '耐積雪等級の転記
                '********************************
                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                    ' The snow result is 該当対象区域外 when the matching 該当なし flag is set, the grade as
                    ' text when it is positive, and otherwise empty. Any building not flagged
                    ' 免震建築物 reads the その他 snow fields, whether or not 構造躯体_その他 is set.
                    Dim sno As String = ""
                    If db.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) = True Then
                        If db.GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし) = True Then
                            sno = "該当対象区域外"
                        Else
                            Dim grade As Integer = db.GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
                            If grade > 0 Then
                                sno = grade.ToString
                            End If
                        End If
                    Else
                        If db.GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし) = True Then
                            sno = "該当対象区域外"
                        Else
                            Dim grade As Integer = db.GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)
                            If grade > 0 Then
                                sno = grade.ToString
                            End If
                        End If
                    End If
                    SetValue(SelfEvaluationBuildingItemKeys.構造_耐積雪等級, sno)
                Else
                    'データを削除する
                    SetValue(SelfEvaluationBuildingItemKeys.構造_耐積雪等級, "")
                End If

                ' These ground values are copied as stored. The pile bearing capacity comes from a
                ' ready-formatted property of the structure section, not from a key lookup.
                SetValue(SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度, db.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_許容応力度))
                SetValue(SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力, db.PileUnderPinValue)
                SetValue(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度, db.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度))
                SetValue(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力, db.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力))

                '調査方法等
                Dim sTemp As String = ""
                ' Up to two survey methods are combined. Each stored integer counts only if it is
                ' a key in the FixedDatas list, so unset or unknown values add nothing. A known
                ' type contributes its Text, and その他 contributes the matching free-text field. For
                ' example, a listed first method plus その他 with text X gives "<first Text>、X".
                Dim enumValue As Integer = db.GetIntValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等)
                If FixedDatas.BuildingStructureGroundSurveyMethodTypes.Contains(CType(enumValue, BuildingStructureGroundSurveyMethodTypeKeys)) Then
                    Dim gsmt As BuildingStructureGroundSurveyMethodTypeKeys = CType(enumValue, BuildingStructureGroundSurveyMethodTypeKeys)
                    If gsmt = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                        sTemp = db.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他)
                    Else
                        sTemp = FixedDatas.BuildingStructureGroundSurveyMethodTypes(gsmt).Text
                    End If
                End If
                enumValue = db.GetIntValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等2)
                If FixedDatas.BuildingStructureGroundSurveyMethodTypes.Contains(CType(enumValue, BuildingStructureGroundSurveyMethodTypeKeys)) Then
                    Dim gsmt As BuildingStructureGroundSurveyMethodTypeKeys = CType(enumValue, BuildingStructureGroundSurveyMethodTypeKeys)
                    ' The 、 separator is added only when something precedes it. If the first
                    ' method was unknown, the second stands alone with no leading separator.
                    If sTemp.Length > 0 Then
                        sTemp &= "、"
                    End If

                    If gsmt = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                        sTemp &= db.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2)
                    Else
                        sTemp &= FixedDatas.BuildingStructureGroundSurveyMethodTypes(gsmt).Text
                    End If
                End If
                SetValue(SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等, sTemp)

                '改良方法
                sTemp = ""
                ' Improvement methods use the same two-slot pattern. When 地盤基礎_杭状改良地盤 is set, two
                ' more slots from the pile-shaped improved-ground fields are appended, so up to
                ' four parts can be joined with 、.
                enumValue = db.GetIntValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法)
                If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)) Then
                    Dim gimt As BuildingStructureGroundImproveMethodTypeKeys = CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)
                    If gimt = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                        sTemp = db.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他)
                    Else
                        sTemp = FixedDatas.BuildingStructureGroundImproveMethodTypes(gimt).Text
                    End If
                End If
                enumValue = db.GetIntValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2)
                If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)) Then
                    Dim gimt As BuildingStructureGroundImproveMethodTypeKeys = CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)
                    If sTemp.Length > 0 Then
                        sTemp &= "、"
                    End If

                    If gimt = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                        sTemp &= db.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2)
                    Else
                        sTemp &= FixedDatas.BuildingStructureGroundImproveMethodTypes(gimt).Text
                    End If
                End If

                ' The pile-shaped improved-ground methods are included only when that ground type
                ' is checked. Their values are ignored otherwise, even if they are filled in.
                If db.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤) Then
                    enumValue = db.GetIntValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法)
                    If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)) Then
                        Dim gimt As BuildingStructureGroundImproveMethodTypeKeys = CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)

                        If sTemp.Length > 0 Then
                            sTemp &= "、"
                        End If

                        If gimt = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            sTemp &= db.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他)
                        Else
                            sTemp &= FixedDatas.BuildingStructureGroundImproveMethodTypes(gimt).Text
                        End If
                    End If

                    enumValue = db.GetIntValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2)
                    If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)) Then
                        Dim gimt As BuildingStructureGroundImproveMethodTypeKeys = CType(enumValue, BuildingStructureGroundImproveMethodTypeKeys)

                        If sTemp.Length > 0 Then
                            sTemp &= "、"
                        End If

                        If gimt = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            sTemp &= db.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2)
                        Else
                            sTemp &= FixedDatas.BuildingStructureGroundImproveMethodTypes(gimt).Text
                        End If
                    End If
                End If


                ' If no slot held a listed value, an empty string is stored here, and the closing
                ' pass shows it as －.
                SetValue(SelfEvaluationBuildingItemKeys.構造_地盤_改良方法, sTemp)

                '基礎 直接基礎の転記
                If db.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度) Then
                    '構造方法
                    Dim sKouzoHouhou As String = ""
                    ' This branch runs when 地盤基礎_地盤の許容応力度 is set, and it takes priority over the
                    ' 杭状改良地盤 branch below. The structure method is 鉄筋コンクリート造 when that flag is
                    ' set, even if その他 is also set; otherwise it is the その他 free text.
                    If db.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造) Then
                        sKouzoHouhou = "鉄筋コンクリート造"
                    ElseIf db.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他) Then
                        sKouzoHouhou = db.GetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他_内容)
                    End If
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法, sKouzoHouhou)

                    '形式
                    Dim sKeishiki As String = ""
                    ' Foundation forms can be chosen together and are joined with ", ", unlike the
                    ' 、 used for ground methods. For example, 布基礎 plus その他 with text X gives "布基礎,
                    ' X".
                    If db.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎) Then
                        sKeishiki = "布基礎"
                    End If
                    If db.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎) Then
                        If sKeishiki.Length > 0 Then
                            sKeishiki &= ", "
                        End If
                        sKeishiki &= "べた基礎"
                    End If
                    If db.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎) Then
                        If sKeishiki.Length > 0 Then
                            sKeishiki &= ", "
                        End If
                        sKeishiki &= "独立基礎"
                    End If
                    If db.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_その他) Then
                        If sKeishiki.Length > 0 Then
                            sKeishiki &= ", "
                        End If
                        sKeishiki &= db.GetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他_内容)
                    End If
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式, sKeishiki)
                ElseIf db.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤) Then
                    ' Pile-shaped improved ground uses its own direct-foundation fields, but it
                    ' writes into the same two direct-foundation items, so only one of the two
                    ' sources ever appears.
                    Dim sKouzoHouhou As String = ""
                    If db.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造) Then
                        sKouzoHouhou = "鉄筋コンクリート造"
                    ElseIf db.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他) Then
                        sKouzoHouhou = db.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他_内容)
                    End If
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法, sKouzoHouhou)

                    '形式
                    Dim sKeishiki As String = ""
                    If db.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎) Then
                        sKeishiki = "布基礎"
                    End If
                    If db.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎) Then
                        If sKeishiki.Length > 0 Then
                            sKeishiki &= ", "
                        End If
                        sKeishiki &= "べた基礎"
                    End If
                    If db.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎) Then
                        If sKeishiki.Length > 0 Then
                            sKeishiki &= ", "
                        End If
                        sKeishiki &= "独立基礎"
                    End If
                    If db.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他) Then
                        If sKeishiki.Length > 0 Then
                            sKeishiki &= ", "
                        End If
                        sKeishiki &= db.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他_内容)
                    End If
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式, sKeishiki)
                Else
                    ' With neither ground basis checked, both direct-foundation items show －.
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法, "－")
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式, "－")
                End If

                '形式1 杭種
                If db.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力) Then
                    ' Pile type can be 支持杭, 摩擦杭 or both ("支持杭, 摩擦杭"). With the pile basis checked
                    ' but neither type set, an empty string is stored and the closing pass turns
                    ' it into －.
                    Dim sKankaTaipu As String = ""
                    If db.GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭) Then
                        sKankaTaipu = "支持杭"
                    End If
                    If db.GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭) Then
                        If sKankaTaipu.Length > 0 Then
                            sKankaTaipu &= ", "
                        End If
                        sKankaTaipu &= "摩擦杭"
                    End If
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種, sKankaTaipu)

                    '形式2 杭径
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径, db.PileDiameterValue)

                    '形式3 杭長
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長, db.PileLengthValue)
                Else
                    ' Without the pile basis checked, all three pile items show －.
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種, "－")
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径, "－")
                    SetValue(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長, "－")
                End If

                db = Nothing
            End If


            '**************************
            '開口部 の自己評価書デーが無効の場合はデータを削除する
            Dim bf As DocumentBuildingFire = _document.BuildingFire
            ' When 火災2_5 is not selected, the opening item is set to an empty string, which the
            ' closing pass shows as －. When it is selected, 該当なし wins over the grade, and a grade
            ' of 0 or less gives －.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected Then

                Dim sTemp As String = ""
                If bf.GetBoolValue(DocumentBuildingFireKeys.開口部_該当なし) Then
                    sTemp = _notApplicable
                Else
                    Dim pos As Integer = bf.GetIntValue(DocumentBuildingFireKeys.開口部_等級)
                    If pos > 0 Then
                        sTemp = pos.ToString
                    Else
                        sTemp = "－"
                    End If
                End If
                SetValue(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部, sTemp)

            Else
                'データを削除する
                SetValue(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部, "")
            End If

            '**************************
            '開口部以外 の自己評価書デーが無効の場合はデータを削除する
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then

                Dim sTemp As String = ""
                If bf.GetBoolValue(DocumentBuildingFireKeys.開口部以外_該当なし) Then
                    sTemp = _notApplicable
                Else
                    ' For the non-opening item, only the exterior-wall grade is read.
                    Dim pos As Integer = bf.GetIntValue(DocumentBuildingFireKeys.開口部以外_外壁_等級)
                    If pos > 0 Then
                        sTemp = pos.ToString
                    Else
                        sTemp = "－"
                    End If
                End If
                SetValue(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外, sTemp)
            Else
                'データを削除する
                SetValue(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外, "")
            End If

            bf = Nothing

            '**************************
            '劣化 劣化の対策等級の転記 
            Dim bd As DocumentBuildingDeterioration = _document.BuildingDeterioration
            ' The deterioration grade is the lowest positive grade among the construction types
            ' present, with Int32.MaxValue as the "none found yet" marker. Example: 鉄筋 and 木造
            ' present with grades 鉄筋 3, 鉄骨 2, 木造 0 gives 3, then 2, and the 0 is skipped, so 2 is
            ' written. If no positive grade is found, the item shows －.
            Dim iPos As Integer = Int32.MaxValue
            If hasReinforceConcrete Then
                Dim grade As Integer = bd.GetIntValue(DocumentBuildingDeteriorationKeys.鉄筋_等級)
                If grade > 0 And grade < iPos Then
                    iPos = grade
                End If
            End If
            ' The 鉄骨 grade is also considered for reinforced-concrete buildings, not only for
            ' steel-frame ones.
            If hasReinforceConcrete Or hasSteelframe Then
                Dim grade As Integer = bd.GetIntValue(DocumentBuildingDeteriorationKeys.鉄骨_等級)
                If grade > 0 And grade < iPos Then
                    iPos = grade
                End If
            End If
            If hasWoodenHouse Then
                Dim grade As Integer = bd.GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級)
                If grade > 0 And grade < iPos Then
                    iPos = grade
                End If

            End If
            If iPos <> Int32.MaxValue And iPos > 0 Then
                SetValue(SelfEvaluationBuildingItemKeys.劣化_劣化対策等級, iPos.ToString)
            Else
                SetValue(SelfEvaluationBuildingItemKeys.劣化_劣化対策等級, "－")
            End If
            bd = Nothing

            '**************************
            '維持 維持管理の等級の転記
            Dim bmt As DocumentBuildingMaintenance = _document.BuildingMaintenance
            ' Maintenance and renewal grades are written without any evaluation-item selection
            ' check; a value of 0 or less shows －.
            Dim tmpiPos As Integer = bmt.GetIntValue(DocumentBuildingMaintenanceKeys.等級)
            If tmpiPos > 0 Then
                SetValue(SelfEvaluationBuildingItemKeys.維持_維持管理対策等級, tmpiPos.ToString)
            Else
                SetValue(SelfEvaluationBuildingItemKeys.維持_維持管理対策等級, "－")
            End If
            bmt = Nothing

            '更新 更新対策の対策等級の転記
            Dim brt As DocumentBuildingRenewal = _document.BuildingRenewal
            Dim updatePos As Integer = brt.GetIntValue(DocumentBuildingRenewalKeys.等級)
            If updatePos > 0 Then
                SetValue(SelfEvaluationBuildingItemKeys.更新_更新対策等級, updatePos.ToString)
            Else
                SetValue(SelfEvaluationBuildingItemKeys.更新_更新対策等級, "－")
            End If


            '**************************
            '共用排水管の位置の転記
            Dim sDrainagePath As String = ""
            If brt.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_共用廊下に面する共用部分) Then
                sDrainagePath &= "共用廊下に面する共用部分"
            End If
            If brt.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_外壁面吹き抜け等の住戸外周部) Then
                sDrainagePath &= (If(sDrainagePath.Length > 0, vbCrLf, "")) & "外壁面吹き抜け等の住戸外周部"
            End If
            If brt.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_バルコニー) Then
                sDrainagePath &= (If(sDrainagePath.Length > 0, vbCrLf, "")) & "バルコニー"
            End If
            If brt.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_住戸専用部) Then
                sDrainagePath &= (If(sDrainagePath.Length > 0, vbCrLf, "")) & "住戸専用部"
            End If
            If brt.GetBoolValue(DocumentBuildingRenewalKeys.共用排水立管位置_その他) Then
                sDrainagePath &= (If(sDrainagePath.Length > 0, vbCrLf, "")) & "その他"
            End If
            If sDrainagePath.Length > 0 Then
                SetValue(SelfEvaluationBuildingItemKeys.更新_共用排水管の位置, sDrainagePath)
            Else
                SetValue(SelfEvaluationBuildingItemKeys.更新_共用排水管の位置, "－")
            End If
            ' brt serves both the renewal grade and the drainage positions before it is released.
            brt = Nothing

            '**************************
            '温熱 断熱．気密性能の住戸の転記
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_1).Selected Then
                Try

                    Dim intNo As Integer = 0
                    ' PrintingFlg is raised only for this scan and is lowered in Finally, so it is
                    ' reset even when the scan throws. An exception skips the SetValue below,
                    ' leaving this item as the scan left it.
                    _document.UnitThermalInsulation.PrintingFlg = True

                    ' Groups are visited in collection order. Each group is activated before its
                    ' 地域区分 is read, and the scan stops at the first group with a positive value.
                    ' If no group has one, the item shows －.
                    For Each gp As Group In _document.UnitThermalInsulation.Groups
                        gp.Activate()
                        intNo = _document.UnitThermalInsulation.GetIntValue(DocumentUnitThermalInsulationKeys.地域区分)
                        If intNo > 0 Then
                            Exit For
                        End If
                    Next
                    If intNo > 0 Then
                        SetValue(SelfEvaluationBuildingItemKeys.温熱_断熱_地域区分, intNo.ToString)
                    Else
                        SetValue(SelfEvaluationBuildingItemKeys.温熱_断熱_地域区分, "－")
                    End If

                Catch ex As Exception
                Finally
                    _document.UnitThermalInsulation.PrintingFlg = False
                End Try
            End If

            '一次エネ 外皮等の性能住戸候補の転記
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_2).Selected Then
                Try

                    Dim intNo As Integer = 0
                    ' The primary-energy region uses the same flag-guarded scan: the first group
                    ' with a positive 地域区分 supplies the value, and otherwise the item shows －.
                    _document.UnitThermalPrimaryEnergy.PrintingFlg = True

                    For Each gp As Group In _document.UnitThermalPrimaryEnergy.Groups
                        gp.Activate()
                        intNo = _document.UnitThermalPrimaryEnergy.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.地域区分)
                        If intNo > 0 Then
                            Exit For
                        End If
                    Next
                    If intNo > 0 Then
                        SetValue(SelfEvaluationBuildingItemKeys.温熱_一次エネ_地域区分, intNo.ToString)
                    Else
                        SetValue(SelfEvaluationBuildingItemKeys.温熱_一次エネ_地域区分, "－")
                    End If

                Catch ex As Exception
                Finally
                    _document.UnitThermalPrimaryEnergy.PrintingFlg = False
                End Try
            End If
            ' Closing pass: every stored value that is empty or whitespace-only becomes －. This
            ' covers the items that earlier steps cleared with an empty string. The keys are first
            ' copied to an array, so the loop walks a fixed list while the values are reassigned.
            Dim icnt As Integer = 0
            Dim ikey() As Integer = DataDictionary.Keys.ToArray()
            Do Until icnt > ikey.Count - 1
                If DataDictionary.Item(ikey(icnt)).Trim.Length = 0 Then
                    DataDictionary.Item(ikey(icnt)) = "－"
                End If
                icnt += 1
            Loop


        End Sub


#Region " Xml:Export/Import "

        ''' <summary>
        ''' XMLのインポート
        ''' </summary>
        ''' <param name="parent"></param>
        ''' <remarks></remarks>
        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            ' Both XML members only delegate to SimpleDocumentBase; this class adds nothing of its
            ' own to the XML form.
            MyBase.LoadXml(parent)
        End Sub

        ''' <summary>
        ''' XMLのエクスポート
        ''' </summary>
        ''' <param name="parent"></param>
        ''' <remarks></remarks>
        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)
        End Sub

#End Region

#Region " データの出し入れ"

        ''' <summary>
        ''' Adds or overwrites, so the last write for a key wins. Refresh relies on this when an
        ''' item is first cleared and later set.
        ''' </summary>
        Public Sub SetValue(ByVal key As SelfEvaluationBuildingItemKeys, ByVal data As String)
            If _dataDictionary.ContainsKey(key) Then
                _dataDictionary(key) = data
            Else
                _dataDictionary.Add(key, data)
            End If
        End Sub

        ''' <summary>
        ''' A missing key gives an empty string rather than an error.
        ''' </summary>
        Public Function GetValue(ByVal key As SelfEvaluationBuildingItemKeys) As String
            Dim result As String = ""
            If _dataDictionary.ContainsKey(key) Then
                result = _dataDictionary(key)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Missing or non-numeric text gives 0. For example, － gives 0 and "3" gives 3.
        ''' </summary>
        Public Function GetIntValue(ByVal key As SelfEvaluationBuildingItemKeys) As Integer
            Dim result As Integer = 0
            Integer.TryParse(GetValue(key), result)
            Return result
        End Function

        ''' <summary>
        ''' Only text that Boolean.TryParse accepts, such as True or false, can give True. Any other
        ''' text, such as － or a grade digit, gives False.
        ''' </summary>
        Public Function GetBoolValue(ByVal key As SelfEvaluationBuildingItemKeys) As Boolean
            Dim result As Boolean = False
            Boolean.TryParse(GetValue(key), result)
            Return result
        End Function

#End Region


    End Class

End Namespace
