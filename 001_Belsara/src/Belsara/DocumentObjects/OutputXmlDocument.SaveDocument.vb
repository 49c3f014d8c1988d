' Builds an application XML file from the active project document and saves it, with the layout
' chosen by the project's file mode. outputXmlFile refreshes the self-evaluation tables and then
' hands off to one of four save routines. Each routine builds a "shinsei" branch with the
' application data and a "jikohyouka" branch with the building-level self-evaluation, plus one
' "jyuko" element per distinct derived plan type. It then replaces external characters, writes the
' file, resets its attributes and reports the result. The construction modes set _kensetsuFlag
' before saving, because basicInformation reads that flag while it builds the basic_info element.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.Utilitys
Imports ZALLALOR
Imports System.Collections.Generic
Imports System.Xml
Imports System.IO


Namespace Belsara.DocumentObjects

    ''' <summary>住宅性能評価申請に関するＸＭＬドキュメントを取り扱うクラス</summary>
    Partial Public Class OutputXmlDocument
        ''' <summary>
        ''' The value holds a CR+LF pair, so wherever it is written it shows as two lines of text.
        ''' </summary>
        Protected Const _notApplicable As String = "該当" & vbCrLf & "なし"
        ''' <summary>
        ''' These two marks are the checked and unchecked values for yes/no cells.
        ''' </summary>
        Protected Const _checkedValue As String = "○"
        Protected Const _unCheckedValue As String = "－"

        ''' <summary>
        ''' Each of these is a four-character string. bits_n is all zeros, and bits_a to bits_d each
        ''' set a single "1" at a different position, from left to right.
        ''' </summary>
        Protected Const bits_n As String = "0000"
        Protected Const bits_a As String = "1000"
        Protected Const bits_b As String = "0100"
        Protected Const bits_c As String = "0010"
        Protected Const bits_d As String = "0001"

        ''' <summary>
        ''' The flag is set to True only in outputXmlFile, for the two construction modes, and
        ''' nothing here sets it back to False. Once a construction save has run on an instance,
        ''' later saves on that same instance also see True.
        ''' </summary>
        Private _kensetsuFlag As Boolean = False    '建設住宅性能評価ドキュメント

        ''' <summary>コンストラクタ</summary>
        ''' <param name="root"></param>
        Public Sub New(ByVal root As ZALLALOR.Root)
            ' The active document is read once, at construction time; every save routine works
            ' through _document rather than asking the root again.
            _root = root
            _document = _root.ActiveDocument
        End Sub

        ''' <summary>xml保存のメインルーチン</summary>
        ''' <param name="saveFileName">保存するファイルのフルパス</param>
        Public Sub outputXmlFile(ByVal saveFileName As String)

            ' The wait cursor stays on through the whole save, including the completion message
            ' box that the chosen save routine shows, because EndWaitCursor runs only after that
            ' routine returns.
            BeginWaitCursor()
            'xmlに書く前に、自己評価表用のデータを再取得
            _document.RefreshSelfEvaluationTables()

            ' If the file mode matches none of the four cases, no XML is built, no file is written
            ' and no message is shown.
            Select Case _document.Properties.ProjectFileMode
                Case ProjectFileModeKeys.新規
                    SaveDocumentNew(saveFileName)
                Case ProjectFileModeKeys.変更
                    SaveDocumentChange(saveFileName)
                ' The flag has to be set before the save call, because basicInformation uses it to
                ' choose the "gyomu" value.
                Case ProjectFileModeKeys.建設
                    _kensetsuFlag = True
                    SaveDocumentBuild(saveFileName)
                ' This case is the construction change mode, and it also sets the flag before
                ' saving, for the same reason.
                Case ProjectFileModeKeys.変更建設
                    _kensetsuFlag = True
                    SaveDocumentBuildChange(saveFileName)
            End Select
            EndWaitCursor()
        End Sub


        ''' <summary>申請書新規受付用xmlファイルに保存する</summary>
        ''' <param name="filePath"></param>
        Protected Sub SaveDocumentNew(ByVal filePath As String)

            ' The routine follows the same steps in all four modes: build the tree, replace
            ' external characters, save, reset file attributes, then report.
            Dim AidipleId As String = ""
            Dim xmlDoc As XmlDocument = XmlTools.CreateXmlDocument()
            ' The root element name tells the four layouts apart; this one is the new
            ' design-evaluation application.
            Dim root As XmlElement = xmlDoc.CreateElement("seino_hyoka_kyodo_sekkei")

            ' The root is attached first, so each element appended below belongs to this
            ' document's tree.
            xmlDoc.AppendChild(root)

            Dim shinseiNode As XmlElement
            Dim jikohyoukaNode As XmlElement

            '申請書情報ノードの生成
            shinseiNode = XmlTools.AppendElement(root, "shinsei")

            '基本情報
            basicInformation(shinseiNode)

            '申請情報
            applicantInformation(shinseiNode)

            '建物及び住戸に関する情報の記述
            buildingInformation(shinseiNode)

            'Unit情報
            unitInformation(shinseiNode)

            '自己評価表・建物の部位ボタン作成の流れを汲む
            '自己評価表・Unitボタン作成の流れを汲む（分離させる）
            '注）処理としてはほぼ同じだが、ボタン作成時に個数はカウントせず、出力件数に含める

            '地盤の液状化に関する登録チェック
            Dim ds As Boolean = _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
            ' The liquefaction flag is read from the application summary and passed on, so
            ' liquefactionInformation does not have to read the summary itself.
            liquefactionInformation(shinseiNode, ds)

            '自己評価ノードの生成
            jikohyoukaNode = XmlTools.AppendElement(root, "jikohyouka")
            ' The "hyoukahouhou" element holds the building-wide and per-unit measurement methods.
            ' Only the two design modes write it; the construction modes skip it.
            Dim node = XmlTools.AppendElement(jikohyoukaNode, "hyoukahouhou")

            'ホンポウ
            'ホンＸＭＬの＜hyoukahouhou＞との整合
            selfMeasurementBuild(node)
            ' Unit measurement methods follow the building ones inside the same "hyoukahouhou"
            ' element, so their order in the file is fixed by these two calls.
            selfMeasurementUnit(node)

            'Unit単位
            'ホンＸＭＬの＜jyutou＞の内部との整合
            node = XmlTools.AppendElement(jikohyoukaNode, "jyutou")

            'Unit項目
            With _document.SelfEvaluationTableBuilding
                ' Refresh runs before the four building-level writers so that they read the table
                ' as it currently stands, not stale values.
                .Refresh()  '自己評価表建物用データをDB上のデータに合わせる
                ' The four building sections go into "jyutou" in this fixed order: structure,
                ' fire, deterioration, maintenance.
                selfStruct(node)      '構造の劣化等対策
                selfFire(node)       '火災時の安全確保
                selfDeterioration(node)    '劣化の軽減
                selfMentenance(node)    '維持管理への配慮
            End With

            ' iCnt numbers the emitted "jyuko" elements from 1 and becomes their "id" attribute.
            Dim iCnt As Integer = 0
            ' This list keeps the plan type names already emitted, so each type is written only
            ' once, for the first room of that type in display order.
            Dim TypeNameList As New List(Of String)
            '申請対象住戸
            For Each room As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems()
                ' Rooms that are not valid units are skipped entirely, and they neither use an id
                ' nor add a type name.
                If room.IsValidUnit() Then
                    Dim bChk As Boolean = False
                    ' This is a linear search over the emitted type names. Example: rooms of types
                    ' A, B, A, C give "jyuko" ids 1 (A), 2 (B) and 3 (C), and the second A room is
                    ' skipped.
                    For index As Integer = 0 To TypeNameList.Count - 1
                        If room.DerivedPlanTypeName = TypeNameList.Item(index) Then
                            bChk = True
                            Exit For
                        End If
                    Next
                    If bChk = False Then
                        ' The id goes up before the self-evaluation table lookup, so a type with
                        ' no table still uses a number.
                        iCnt = iCnt + 1
                        TypeNameList.Add(room.DerivedPlanTypeName)
                        Dim JyutouChildNode As XmlElement = Nothing
                        'Unit項目
                        node = XmlTools.AppendElement(jikohyoukaNode, "jyuko")
                        Call XmlTools.AppendAttribute(node, "id", iCnt)               '添付先ID

                        ' Find can return Nothing for a room. In that case the "jyuko" element
                        ' keeps only its id attribute, with no jk_type and no sections.
                        Dim svtable As SelfEvaluationTable = _document.SelfEvaluationTables.Find(room)

                        If Not svtable Is Nothing Then
                            ' jk_type is written first, so it comes before every section element
                            ' inside "jyuko".
                            XmlTools.AppendElement(node, "jk_type", room.DerivedPlanTypeName)
                            selfUnitFire(room, svtable, node)           '火災時の安全確保
                            selfUnitMentenance(room, svtable, node)     '維持管理への配慮
                            selfUnitThermal(room, svtable, node)        '温熱環境
                            selfUnitAir(room, svtable, node)            '空気環境
                            ' The light and sound sections are built from the room alone; the
                            ' other sections also read the unit's self-evaluation table.
                            selfUnitLight(room, node)                   '光・視環境
                            selfUnitSound(room, node)                   '音環境
                            selfUnitOld(room, svtable, node)            '高齢者等への配慮
                            selfUnitSecurity(room, svtable, node)       'その他
                        End If
                    End If
                End If
            Next

            '外字を置換
            Dim ReplaceCount As Integer
            ' The replacement runs over the finished tree just before saving, so text added by any
            ' of the writers above is covered. The count it returns is used only for the message.
            ReplaceCount = ReplaceExternalStr(xmlDoc)

            Dim err As Exception = Nothing
            ' Only the save and the attribute reset are inside the Try; errors while building the
            ' tree are not caught here.
            Try
                xmlDoc.Save(filePath)
                'ファイル属性を通常に設定する(すべての属性を解除する)
                Dim pAtr As FileAttributes = File.GetAttributes(filePath)
                ' Setting Normal clears attributes such as read-only or hidden that the target
                ' file may already have had.
                File.SetAttributes(filePath, FileAttributes.Normal)

            Catch ex As Exception
                ' When the save fails, the full exception text is shown, the routine returns, and
                ' the completion message is not shown.
                MsgBox(ex.ToString())
                Exit Sub
            End Try
            If Not (err Is Nothing) Then Exit Sub

            Dim msg As String
            msg = "XML出力が完了しました。"
            ' The replacement note is added only when at least one character was replaced.
            ' Example: a count of 3 adds "3文字の外字を'$#'に置き換えました。" to the completion text.
            If ReplaceCount > 0 Then
                msg = msg + ReplaceCount.ToString() + "文字の外字を'$#'に置き換えました。"
            End If
            ' The product name from the Application object is used as the message box title.
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        '----------------------------------------------------------------------------------------------
        ''' <summary>申請書変更用xmlファイルに保存する</summary>
        ''' <param name="filePath"></param>
        Protected Sub SaveDocumentChange(ByVal filePath As String)

            Dim AidipleId As String = ""
            Dim xmlDoc As XmlDocument = XmlTools.CreateXmlDocument()
            ' The root name here marks the design change application. Unlike the new-application
            ' save, this routine passes the change count and the True change flags to the shinsei
            ' writers.
            Dim root As XmlElement = xmlDoc.CreateElement("seino_hyoka_kyodo_henkousekkei")

            xmlDoc.AppendChild(root)

            Dim shinseiNode As XmlElement
            Dim jikohyoukaNode As XmlElement

            '申請書情報ノードの生成
            shinseiNode = XmlTools.AppendElement(root, "shinsei")

            '基本情報
            basicInformation(shinseiNode, _document.Properties.ModifyCount)

            '申請情報
            applicantInformation(shinseiNode, True)


            '建物及び住戸に関する情報の記述
            buildingInformation(shinseiNode)

            'Unit情報
            unitInformation(shinseiNode, True)

            '自己評価表・建物の部位ボタン作成の流れを汲む
            '自己評価表・Unitボタン作成の流れを汲む（分離させる）
            '注）処理としてはほぼ同じだが、ボタン作成時に個数はカウントせず、出力件数に含める

            '地盤の液状化に関する登録チェック
            Dim ds As Boolean = _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
            ' As in the new-application save, the liquefaction section comes after the unit
            ' information inside "shinsei".
            liquefactionInformation(shinseiNode, ds)

            '自己評価ノードの生成
            jikohyoukaNode = XmlTools.AppendElement(root, "jikohyouka")
            ' The change layout still writes "hyoukahouhou" with the building and unit measurement
            ' methods, the same as the new layout.
            Dim node = XmlTools.AppendElement(jikohyoukaNode, "hyoukahouhou")

            'ホンポウ
            'ホンＸＭＬの＜hyoukahouhou＞との整合
            selfMeasurementBuild(node)
            selfMeasurementUnit(node)

            'Unit単位
            'ホンＸＭＬの＜jyutou＞の内部との整合
            node = XmlTools.AppendElement(jikohyoukaNode, "jyutou")

            'Unit項目
            With _document.SelfEvaluationTableBuilding
                ' The building self-evaluation data is refreshed again before the building
                ' sections are written.
                .Refresh()  '自己評価表建物用データをDB上のデータに合わせる
                selfStruct(node)      '構造の劣化等対策
                selfFire(node)       '火災時の安全確保
                selfDeterioration(node)    '劣化の軽減
                selfMentenance(node)    '維持管理への配慮
            End With

            ' Ids are counted only among the rooms that pass the change filter, so the emitted
            ' "jyuko" ids stay contiguous from 1.
            Dim iCnt As Integer = 0
            Dim TypeNameList As New List(Of String)
            '申請対象住戸(モード変更の場合は更新するUNITのみ)
            For Each room As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems()
                If room.IsValidUnit() Then
                    ' bChk starts as True and is narrowed only in the 変更 mode. outputXmlFile calls
                    ' this routine only for that mode, so the filter always applies on that path.
                    Dim bChk As Boolean = True
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        bChk = False
                        For Each ChangeRoom As ModifyRoom In _document.ModifyRooms
                            ' A room counts as changed when its Text equals the Text of a
                            ' ModifyRoom's CurrentRoom; entries with no CurrentRoom never match.
                            If Not ChangeRoom.CurrentRoom Is Nothing AndAlso room.Text = ChangeRoom.CurrentRoom.Text Then
                                bChk = True
                                Exit For
                            End If
                        Next
                    End If
                    ' Example: ModifyRooms lists 101 and 102, and the rooms are 101 (type A), 102
                    ' (type A) and 103 (type B). Only 101 is emitted, with id 1, because 102
                    ' repeats type A and 103 is unchanged.
                    If bChk = True Then
                        Dim bFind As Boolean = False
                        For index As Integer = 0 To TypeNameList.Count - 1
                            If room.DerivedPlanTypeName = TypeNameList.Item(index) Then
                                bFind = True
                                Exit For
                            End If
                        Next
                        If bFind = False Then
                            ' The id is given only after both the change filter and the
                            ' duplicate-type check have passed.
                            iCnt = iCnt + 1
                            TypeNameList.Add(room.DerivedPlanTypeName)
                            Dim JyutouChildNode As XmlElement = Nothing
                            'Unit項目
                            node = XmlTools.AppendElement(jikohyoukaNode, "jyuko")
                            Call XmlTools.AppendAttribute(node, "id", iCnt)               '添付先ID

                            ' As in the new-application save, a missing table leaves a "jyuko"
                            ' element that has only its id.
                            Dim svtable As SelfEvaluationTable = _document.SelfEvaluationTables.Find(room)

                            If Not svtable Is Nothing Then
                                XmlTools.AppendElement(node, "jk_type", room.DerivedPlanTypeName)
                                selfUnitFire(room, svtable, node)           '火災時の安全確保
                                selfUnitMentenance(room, svtable, node)     '維持管理への配慮
                                selfUnitThermal(room, svtable, node)        '温熱環境
                                selfUnitAir(room, svtable, node)            '空気環境
                                selfUnitLight(room, node)                   '光・視環境
                                selfUnitSound(room, node)                   '音環境
                                selfUnitOld(room, svtable, node)            '高齢者等への配慮
                                selfUnitSecurity(room, svtable, node)      'その他
                            End If
                        End If
                    End If
                End If
            Next

            '外字を置換
            Dim ReplaceCount As Integer
            ' External characters are replaced across the whole change tree before the file is
            ' saved.
            ReplaceCount = ReplaceExternalStr(xmlDoc)

            Dim err As Exception = Nothing
            Try
                xmlDoc.Save(filePath)
                'ファイル属性を通常に設定する(すべての属性を解除する)
                Dim pAtr As FileAttributes = File.GetAttributes(filePath)
                ' File attributes are reset right after a successful save, inside the same Try.
                File.SetAttributes(filePath, FileAttributes.Normal)

            Catch ex As Exception
                ' Any failure while saving or setting attributes ends the routine here, without
                ' the completion message.
                MsgBox(ex.ToString())
                Exit Sub
            End Try
            If Not (err Is Nothing) Then Exit Sub

            Dim msg As String
            msg = "XML出力が完了しました。"
            ' The replacement count is added to the message only when it is greater than zero.
            If ReplaceCount > 0 Then
                msg = msg + ReplaceCount.ToString() + "文字の外字を'$#'に置き換えました。"
            End If
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Sub

        '----------------------------------------------------------------------------------------------
        ''' <summary>建設住宅性能評価申請書新規受付用xmlファイルに保存する</summary>
        ''' <param name="filePath"></param>
        Protected Sub SaveDocumentBuild(ByVal filePath As String)

            Dim AidipleId As String = ""
            Dim xmlDoc As XmlDocument = XmlTools.CreateXmlDocument()
            ' The root name marks the new construction-evaluation application.
            Dim root As XmlElement = xmlDoc.CreateElement("seino_hyoka_kyodou_kensetsu")

            xmlDoc.AppendChild(root)

            Dim shinseiNode As XmlElement
            Dim jikohyoukaNode As XmlElement

            '申請書情報ノードの生成
            shinseiNode = XmlTools.AppendElement(root, "shinsei")

            '基本情報
            basicInformation(shinseiNode)

            '申請情報
            applicantInformation(shinseiNode)

            ' Construction modes write constructionInformation where the design modes write
            ' buildingInformation.
            constructionInformation(shinseiNode)

            'Unit情報
            unitInformation(shinseiNode)
            '自己評価表・建物の部位ボタン作成の流れを汲む
            '自己評価表・Unitボタン作成の流れを汲む（分離させる）
            '注）処理としてはほぼ同じだが、ボタン作成時に個数はカウントせず、出力件数に含める

            '地盤の液状化に関する登録チェック
            Dim ds As Boolean = _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
            ' The liquefaction section is written the same way as in the design modes.
            liquefactionInformation(shinseiNode, ds)

            '自己評価ノードの生成
            jikohyoukaNode = XmlTools.AppendElement(root, "jikohyouka")
            'Unit単位
            'ホンＸＭＬの＜jyutou＞の内部との整合
            Dim node = XmlTools.AppendElement(jikohyoukaNode, "jyutou")

            'Unit項目
            With _document.SelfEvaluationTableBuilding
                ' In the construction layouts, "jyutou" is the first child of "jikohyouka",
                ' because no "hyoukahouhou" element is written.
                .Refresh()  '自己評価表建物用データをDB上のデータに合わせる
                selfStruct(node)      '構造の劣化等対策
                selfFire(node)       '火災時の安全確保
                selfDeterioration(node)    '劣化の軽減
                selfMentenance(node)    '維持管理への配慮
            End With

            ' Unit ids start at 1 and follow the first appearance of each distinct plan type among
            ' valid units.
            Dim iCnt As Integer = 0
            Dim TypeNameList As New List(Of String)
            '申請対象住戸
            For Each room As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems()
                ' This routine has no change filter, so every valid unit is considered.
                If room.IsValidUnit() Then
                    Dim bChk As Boolean = False
                    For index As Integer = 0 To TypeNameList.Count - 1
                        If room.DerivedPlanTypeName = TypeNameList.Item(index) Then
                            bChk = True
                            Exit For
                        End If
                    Next
                    If bChk = False Then
                        ' The counter and the type list are updated together, so the id matches
                        ' the position of the type name in the list.
                        iCnt = iCnt + 1
                        TypeNameList.Add(room.DerivedPlanTypeName)
                        Dim JyutouChildNode As XmlElement = Nothing
                        'Unit項目
                        node = XmlTools.AppendElement(jikohyoukaNode, "jyuko")
                        Call XmlTools.AppendAttribute(node, "id", iCnt)               '添付先ID

                        ' When no table is found, the "jyuko" element has only its id attribute.
                        Dim svtable As SelfEvaluationTable = _document.SelfEvaluationTables.Find(room)

                        If Not svtable Is Nothing Then
                            XmlTools.AppendElement(node, "jk_type", room.DerivedPlanTypeName)
                            selfUnitFire(room, svtable, node)           '火災時の安全確保
                            selfUnitMentenance(room, svtable, node)     '維持管理への配慮
                            selfUnitThermal(room, svtable, node)        '温熱環境
                            selfUnitAir(room, svtable, node)            '空気環境
                            selfUnitLight(room, node)                   '光・視環境
                            selfUnitSound(room, node)                   '音環境
                            selfUnitOld(room, svtable, node)            '高齢者等への配慮
                            selfUnitSecurity(room, svtable, node)       'その他
                        End If
                    End If
                End If
            Next

            '外字を置換
            Dim ReplaceCount As Integer
            ' External characters are replaced just before saving, and the count feeds the
            ' completion message.
            ReplaceCount = ReplaceExternalStr(xmlDoc)

            Dim err As Exception = Nothing
            Try
                xmlDoc.Save(filePath)
                'ファイル属性を通常に設定する(すべての属性を解除する)
                Dim pAtr As FileAttributes = File.GetAttributes(filePath)
                ' Any existing attributes on the file are cleared once it has been written.
                File.SetAttributes(filePath, FileAttributes.Normal)

            Catch ex As Exception
                ' On failure, the exception text is shown and the routine ends without the
                ' completion message.
                MsgBox(ex.ToString())
                Exit Sub
            End Try
            If Not (err Is Nothing) Then Exit Sub

            Dim msg As String
            msg = "XML出力が完了しました。"
            ' The completion text gets the replacement count only when something was replaced.
            If ReplaceCount > 0 Then
                msg = msg + ReplaceCount.ToString() + "文字の外字を'$#'に置き換えました。"
            End If
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        ''' <summary>建設住宅性能評価申請書変更用xmlファイルに保存する</summary>
        ''' <param name="filePath">保存するファイルのフルパス</param>
        Protected Sub SaveDocumentBuildChange(ByVal filePath As String)

            Dim AidipleId As String = ""
            Dim xmlDoc As XmlDocument = XmlTools.CreateXmlDocument()
            ' The root name marks the construction change application.
            Dim root As XmlElement = xmlDoc.CreateElement("seino_hyoka_kyodou_henkoukensetsu")

            xmlDoc.AppendChild(root)

            Dim shinseiNode As XmlElement
            Dim jikohyoukaNode As XmlElement

            '申請書情報ノードの生成
            shinseiNode = XmlTools.AppendElement(root, "shinsei")

            '基本情報
            basicInformation(shinseiNode, _document.Properties.ModifyCount)

            '申請情報
            applicantInformation(shinseiNode, True)


            ' constructionInformation is called with True here, as the change variant of the
            ' construction data.
            constructionInformation(shinseiNode, True)

            'Unit情報
            unitInformation(shinseiNode, True)
            '自己評価表・建物の部位ボタン作成の流れを汲む
            '自己評価表・Unitボタン作成の流れを汲む（分離させる）
            '注）処理としてはほぼ同じだが、ボタン作成時に個数はカウントせず、出力件数に含める

            '地盤の液状化に関する登録チェック
            Dim ds As Boolean = _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
            liquefactionInformation(shinseiNode, ds)

            '自己評価ノードの生成
            jikohyoukaNode = XmlTools.AppendElement(root, "jikohyouka")
            'Unit単位
            'ホンＸＭＬの＜jyutou＞の内部との整合
            Dim node = XmlTools.AppendElement(jikohyoukaNode, "jyutou")

            'Unit項目
            With _document.SelfEvaluationTableBuilding
                .Refresh()  '自己評価表建物用データをDB上のデータに合わせる
                selfStruct(node)      '構造の劣化等対策
                selfFire(node)       '火災時の安全確保
                selfDeterioration(node)    '劣化の軽減
                selfMentenance(node)    '維持管理への配慮
            End With

            Dim iCnt As Integer = 0
            Dim TypeNameList As New List(Of String)
            '申請対象住戸
            For Each room As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems()
                If room.IsValidUnit() Then
                    ' bChk narrows only in the 変更建設 mode, which is the only mode outputXmlFile
                    ' uses to reach this routine.
                    Dim bChk As Boolean = True
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                        bChk = False
                        For Each ChangeRoom As ModifyRoom In _document.ModifyRooms
                            ' Rooms are matched to change entries by display text; entries with no
                            ' CurrentRoom are ignored.
                            If Not ChangeRoom.CurrentRoom Is Nothing AndAlso room.Text = ChangeRoom.CurrentRoom.Text Then
                                bChk = True
                                Exit For
                            End If
                        Next
                    End If
                    ' Only changed rooms go on to the duplicate-type check.
                    If bChk = True Then
                        Dim bFind As Boolean = False
                        For index As Integer = 0 To TypeNameList.Count - 1
                            If room.DerivedPlanTypeName = TypeNameList.Item(index) Then
                                bFind = True
                                Exit For
                            End If
                        Next
                        If bFind = False Then
                            ' Ids count only the emitted change units, starting at 1.
                            iCnt = iCnt + 1
                            TypeNameList.Add(room.DerivedPlanTypeName)
                            Dim JyutouChildNode As XmlElement = Nothing
                            'Unit項目
                            node = XmlTools.AppendElement(jikohyoukaNode, "jyuko")
                            Call XmlTools.AppendAttribute(node, "id", iCnt)               '添付先ID

                            ' As in the other modes, a missing self-evaluation table leaves a
                            ' "jyuko" element that has only its id.
                            Dim svtable As SelfEvaluationTable = _document.SelfEvaluationTables.Find(room)

                            If Not svtable Is Nothing Then
                                XmlTools.AppendElement(node, "jk_type", room.DerivedPlanTypeName)
                                selfUnitFire(room, svtable, node)           '火災時の安全確保
                                selfUnitMentenance(room, svtable, node)     '維持管理への配慮
                                selfUnitThermal(room, svtable, node)        '温熱環境
                                selfUnitAir(room, svtable, node)            '空気環境
                                selfUnitLight(room, node)                   '光・視環境
                                selfUnitSound(room, node)                   '音環境
                                selfUnitOld(room, svtable, node)            '高齢者等への配慮
                                selfUnitSecurity(room, svtable, node)       'その他
                            End If
                        End If
                    End If
                End If
            Next

            '外字を置換
            Dim ReplaceCount As Integer
            ' The same external-character replacement runs before saving in the construction
            ' change layout.
            ReplaceCount = ReplaceExternalStr(xmlDoc)

            Dim err As Exception = Nothing
            Try
                xmlDoc.Save(filePath)
                'ファイル属性を通常に設定する(すべての属性を解除する)
                Dim pAtr As FileAttributes = File.GetAttributes(filePath)
                ' File attributes are reset to Normal after a successful save.
                File.SetAttributes(filePath, FileAttributes.Normal)

            Catch ex As Exception
                ' The exception text is shown and the routine returns before the success message.
                MsgBox(ex.ToString())
                Exit Sub
            End Try
            If Not (err Is Nothing) Then Exit Sub

            Dim msg As String
            msg = "XML出力が完了しました。"
            ' The count is added to the message only when one or more characters were replaced.
            If ReplaceCount > 0 Then
                msg = msg + ReplaceCount.ToString() + "文字の外字を'$#'に置き換えました。"
            End If
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
        '----------------------------------------------------------------------------------------------


        '----------------------------------------------------------------------------------------------
        ' 基本情報のノードを追加する
        '----------------------------------------------------------------------------------------------
        Private Sub basicInformation(ByVal sinseiNode As XmlElement, Optional ByVal changeTimes As Integer = 0)

            '基本情報ノードを追加
            Dim edNode As XmlElement = XmlTools.AppendElement(sinseiNode, "basic_info")

            'application_id
            XmlTools.AppendElement(edNode, "application_id", "", True)
            'branch_id
            XmlTools.AppendElement(edNode, "branch_id", "", True)
            'application_file_id
            XmlTools.AppendElement(edNode, "application_file_id", "", True)
            'user_id
            XmlTools.AppendElement(edNode, "user_id", "", True)
            'Ver
            XmlTools.AppendElement(edNode, "Ver", Application.ProductVersion)
            '受付番号(cmbAccept2には番号のみが表示されている)
            XmlTools.AppendElement(edNode, "uketsuke_no", _document.Properties.ReceiptNumber, True)
            '建て方(戸建て＝①長屋＝②)
            Dim h As String = "1"
            ' The stored building type string is compared with the 長屋 enum name. Any other value,
            ' including an unset one, leaves ken as "1".
            If _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建て方) = ResidentialTypeKeys.長屋.ToString Then
                h = "2"
            End If
            ' ken is "1" for a detached house and "2" for a row house.
            XmlTools.AppendElement(edNode, "ken", h)
            '業務(0:無し 1:新築 2:建設 と指定されるが保留となっており来ていない)
            XmlTools.AppendElement(edNode, "gyomu", If(_kensetsuFlag, "2", "1"))
            ' uke_cnt is "0" for the new and construction saves, which rely on the default, and
            ' the document's ModifyCount for the two change saves. Beside it, gyomu is "2"
            ' whenever _kensetsuFlag is set and "1" otherwise.
            XmlTools.AppendElement(edNode, "uke_cnt", changeTimes.ToString)
            ' This check reads the file mode directly rather than _kensetsuFlag, so the date
            ' source always follows the current mode.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
                    Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                ' Construction applications take their date from the summary's
                ' construction-evaluation application date.
                XmlTools.AppendElement(edNode, "shinsei_dt", _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.建設評価申請日))
            Else
                ' Design applications use the document's ApplyDate property as the application
                ' date.
                XmlTools.AppendElement(edNode, "shinsei_dt", _document.Properties.ApplyDate)
            End If
            '建物名(マンション名)
            XmlTools.AppendElement(edNode, "t_name", _document.Properties.SubjectName, True)
        End Sub

    End Class

End Namespace
