' Builds two sections of an XML output from the class's loaded document. One is an
' application-summary element listing the parties involved. The other is a building element
' holding site, size, structure and usage data. Each method takes an existing parent element,
' appends one child section and fills it through XmlTools calls, reading values from the _document
' field's key-value collections and, for application timing, from _root.ActiveDocument. Party
' entries are filled by helper methods kept elsewhere in the class, and free-text remarks are
' split into three lines before output. Children are appended in call order, so statement order
' fixes element order in the XML.
Imports Belsara.Utilitys
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects

Namespace Belsara.DocumentObjects
    Partial Public Class OutputXmlDocument

#Region " Values "
        '***************************************
        ' Values
        '***************************************
        Protected _root As ZALLALOR.Root
        ''' <summary>
        ''' Both fields are state shared by every output method here. They must be assigned before
        ''' any of these methods runs, since each dereferences them without checks. _document
        ''' supplies almost every value, while _root.ActiveDocument is read only for the application
        ''' timing in buildingInformation.
        ''' </summary>
        Protected _document As Document
#End Region

#Region " xml output "
        '***************************************
        ' xml output
        '***************************************
        ''' <summary>申請概要/*</summary>
        Private Sub applicantInformation(ByVal sinseiNode As Xml.XmlElement, Optional ByVal changeFlag As Boolean = False)

            ' Appends a shinsei_gaiyou element and fills it with a representative plus five
            ' numbered entries for each party role, each role's remarks, the evaluation results
            ' and, when changeFlag is True, three change lines. fukuNode is reused for every party
            ' element, but each element is filled right after it is created, so reassigning the
            ' variable loses no output.
            Dim singleNode, fukuNode As Xml.XmlElement
            Dim dataFixedValues() As String

            ' Every later element in this method is a child of this node, appended in statement
            ' order. Reordering the blocks below therefore reorders the siblings in the output.
            singleNode = XmlTools.AppendElement(sinseiNode, "shinsei_gaiyou")

            ' 申請者（法人担当者）
            fukuNode = Nothing
            ' Unlike the numbered entries below, the representative applicant element gets no
            ' title attribute. The integer passed to each fill call differs per element;
            ' additional applicants step by 10 from 200.
            fukuNode = XmlTools.AppendElement(singleNode, "shinseisya")
            addInfoStandard(fukuNode, 100)

            ' 複数申請者（法人担当者）①
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_shinseisya_1")
            XmlTools.AppendAttribute(fukuNode, "title", "申請者①")
            addInfoStandard(fukuNode, 200)

            ' 複数申請者（法人担当者）②
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_shinseisya_2")
            XmlTools.AppendAttribute(fukuNode, "title", "申請者②")
            addInfoStandard(fukuNode, 210)

            ' 複数申請者（法人担当者）③
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_shinseisya_3")
            XmlTools.AppendAttribute(fukuNode, "title", "申請者③")
            addInfoStandard(fukuNode, 220)

            ' 複数申請者（法人担当者）④
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_shinseisya_4")
            XmlTools.AppendAttribute(fukuNode, "title", "申請者④")
            addInfoStandard(fukuNode, 230)

            ' 複数申請者（法人担当者）⑤
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_shinseisya_5")
            XmlTools.AppendAttribute(fukuNode, "title", "申請者⑤")
            addInfoStandard(fukuNode, 240)

            ' 申請者（法人担当者）等備考出力
            dataFixedValues = SeparateTextArray(_document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.代表者以外の申請者備考), 3, vbCrLf)
            ' SeparateTextArray is asked for three pieces split on CRLF, and indexes 0 to 2 are
            ' read directly. Its result must therefore hold at least three entries even when the
            ' remark is empty or has fewer lines. Example: a two-line remark "A", "B" still needs
            ' a third entry for etc3.
            XmlTools.AppendElement(singleNode, "fuku_shinseisya_etc1", dataFixedValues(0), True)
            XmlTools.AppendElement(singleNode, "fuku_shinseisya_etc2", dataFixedValues(1), True)
            XmlTools.AppendElement(singleNode, "fuku_shinseisya_etc3", dataFixedValues(2), True)

            ' 代理者
            fukuNode = XmlTools.AppendElement(singleNode, "dairisya")
            XmlTools.AppendAttribute(fukuNode, "title", "代理者")
            ' Agent and owner entries use the same standard filler as the applicants. Only the
            ' designer, supervisor and contractor roles use the dedicated fillers below.
            addInfoStandard(fukuNode, 120)

            ' 建築主
            fukuNode = XmlTools.AppendElement(singleNode, "kenchikunushi")
            XmlTools.AppendAttribute(fukuNode, "title", "建築主")
            addInfoStandard(fukuNode, 130)

            ' 複数建築主①
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_1")
            XmlTools.AppendAttribute(fukuNode, "title", "建築主①")
            addInfoStandard(fukuNode, 300)

            ' 複数建築主②
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_2")
            XmlTools.AppendAttribute(fukuNode, "title", "建築主②")
            addInfoStandard(fukuNode, 310)

            ' 複数建築主③
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_3")
            XmlTools.AppendAttribute(fukuNode, "title", "建築主③")
            addInfoStandard(fukuNode, 320)

            ' 複数建築主④
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_4")
            XmlTools.AppendAttribute(fukuNode, "title", "建築主④")
            addInfoStandard(fukuNode, 330)

            ' 複数建築主⑤
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_5")
            XmlTools.AppendAttribute(fukuNode, "title", "建築主⑤")
            addInfoStandard(fukuNode, 340)

            ' 建築主等備考出力
            dataFixedValues = SeparateTextArray(_document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.代表者以外の建築主備考), 3, vbCrLf)
            XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_etc1", dataFixedValues(0), True)
            XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_etc2", dataFixedValues(1), True)
            XmlTools.AppendElement(singleNode, "fuku_kenchikunushi_etc3", dataFixedValues(2), True)


            ' 設計者
            fukuNode = XmlTools.AppendElement(singleNode, "sekkeisya")
            XmlTools.AppendAttribute(fukuNode, "title", "設計者")
            ' Designer entries go through addInfoDesigner instead of addInfoStandard. Additional
            ' designers step by 20 from 400 rather than by 10.
            addInfoDesigner(fukuNode, 140)

            ' 複数設計者①
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_sekkeisya_1")
            XmlTools.AppendAttribute(fukuNode, "title", "設計者①")
            addInfoDesigner(fukuNode, 400)

            ' 複数設計者②
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_sekkeisya_2")
            XmlTools.AppendAttribute(fukuNode, "title", "設計者②")
            addInfoDesigner(fukuNode, 420)

            ' 複数設計者③
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_sekkeisya_3")
            XmlTools.AppendAttribute(fukuNode, "title", "設計者③")
            addInfoDesigner(fukuNode, 440)

            ' 複数設計者④
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_sekkeisya_4")
            XmlTools.AppendAttribute(fukuNode, "title", "設計者④")
            addInfoDesigner(fukuNode, 460)

            ' 複数設計者⑤
            fukuNode = XmlTools.AppendElement(singleNode, "fuku_sekkeisya_5")
            XmlTools.AppendAttribute(fukuNode, "title", "設計者⑤")
            addInfoDesigner(fukuNode, 480)

            ' 設計者等備考出力
            dataFixedValues = SeparateTextArray(_document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.代表者以外の設計者備考), 3, vbCrLf)
            XmlTools.AppendElement(singleNode, "fuku_sekkeisya_etc1", dataFixedValues(0), True)
            XmlTools.AppendElement(singleNode, "fuku_sekkeisya_etc2", dataFixedValues(1), True)
            XmlTools.AppendElement(singleNode, "fuku_sekkeisya_etc3", dataFixedValues(2), True)

            ' _kensetsuFlag is declared elsewhere in the class. When it is False, no supervisor,
            ' contractor or related remark elements are written at all, so these sections are
            ' absent from the XML rather than empty.
            If _kensetsuFlag Then ' 工事監理者及び工事施工者処理開始

                ' 工事監理者
                fukuNode = XmlTools.AppendElement(singleNode, "koujikanrisya")
                XmlTools.AppendAttribute(fukuNode, "title", "工事監理者")
                ' Supervisors reuse the designer filler, so a change to addInfoDesigner affects
                ' both the designer and the supervisor sections.
                addInfoDesigner(fukuNode, 1000)

                ' 複数工事監理者①
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_1")
                XmlTools.AppendAttribute(fukuNode, "title", "工事監理者①")
                addInfoDesigner(fukuNode, 1300)

                ' 複数工事監理者②
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_2")
                XmlTools.AppendAttribute(fukuNode, "title", "工事監理者②")
                addInfoDesigner(fukuNode, 1320)

                ' 複数工事監理者③
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_3")
                XmlTools.AppendAttribute(fukuNode, "title", "工事監理者③")
                addInfoDesigner(fukuNode, 1340)

                ' 複数工事監理者④
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_4")
                XmlTools.AppendAttribute(fukuNode, "title", "工事監理者④")
                addInfoDesigner(fukuNode, 1360)

                ' 複数工事監理者⑤
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_5")
                XmlTools.AppendAttribute(fukuNode, "title", "工事監理者⑤")
                addInfoDesigner(fukuNode, 1380)

                ' 工事監理者等備考出力
                dataFixedValues = SeparateTextArray(_document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.代表者以外の工事監理者備考), 3, vbCrLf)
                XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_etc1", dataFixedValues(0), True)
                XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_etc2", dataFixedValues(1), True)
                XmlTools.AppendElement(singleNode, "fuku_koujikanrisya_etc3", dataFixedValues(2), True)

                ' 工事施工者
                fukuNode = XmlTools.AppendElement(singleNode, "koujisekousya")
                XmlTools.AppendAttribute(fukuNode, "title", "工事施工者")
                ' Contractors have their own filler; additional contractors step by 20 from 1500.
                addInfoContractor(fukuNode, 1100)

                ' 複数工事施工者①
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujisekousya_1")
                XmlTools.AppendAttribute(fukuNode, "title", "工事施工者①")
                addInfoContractor(fukuNode, 1500)

                ' 複数工事施工者②
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujisekousya_2")
                XmlTools.AppendAttribute(fukuNode, "title", "工事施工者②")
                addInfoContractor(fukuNode, 1520)

                ' 複数工事施工者③
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujisekousya_3")
                XmlTools.AppendAttribute(fukuNode, "title", "工事施工者③")
                addInfoContractor(fukuNode, 1540)

                ' 複数工事施工者④
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujisekousya_4")
                XmlTools.AppendAttribute(fukuNode, "title", "工事施工者④")
                addInfoContractor(fukuNode, 1560)

                ' 複数工事施工者⑤
                fukuNode = XmlTools.AppendElement(singleNode, "fuku_koujisekousya_5")
                XmlTools.AppendAttribute(fukuNode, "title", "工事施工者⑤")
                addInfoContractor(fukuNode, 1580)

                ' 工事施工者等備考出力
                dataFixedValues = SeparateTextArray(_document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.代表者以外の工事施工者備考), 3, vbCrLf)
                XmlTools.AppendElement(singleNode, "fuku_koujisekousya_etc1", dataFixedValues(0), True)
                XmlTools.AppendElement(singleNode, "fuku_koujisekousya_etc2", dataFixedValues(1), True)
                XmlTools.AppendElement(singleNode, "fuku_koujisekousya_etc3", dataFixedValues(2), True)

                ' 　工事監理者及び工事施工者処理終了
            End If

            '  申請の対象とする建築物に係る住戸以外の部分及び共用部分の評価結果
            addInfoEvaluationItemsOfAllUnits(singleNode)

            '  申請者等備考出力
            dataFixedValues = SeparateTextArray(_document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.申請者等備考), 3, vbCrLf)
            ' These plain etc1 to etc3 names also appear under the kenchiku element in
            ' buildingInformation; consumers can tell them apart only by parent.
            XmlTools.AppendElement(singleNode, "etc1", dataFixedValues(0), True)
            XmlTools.AppendElement(singleNode, "etc2", dataFixedValues(1), True)
            XmlTools.AppendElement(singleNode, "etc3", dataFixedValues(2), True)

            ' When changeFlag is False, no henkou elements are written at all.
            If changeFlag Then
                ' 変更概要1-2
                Dim myStr As String
                Dim myStrAry(2) As String
                For i As Integer = 0 To 2
                    ' The keys are produced by casting 210 + i, so this reads the enum values 210,
                    ' 211 and 212. Example: i = 1 reads key 211 into myStrAry(1), which becomes
                    ' henkou2. Unlike the remark fields, each value is written whole, with no
                    ' split on line breaks.
                    myStr = _document.ApplicationChangeOutline.GetValue(CType(210 + i, DocumentApplicationChangeOutlineKeys))
                    myStrAry(i) = myStr
                Next

                XmlTools.AppendElement(singleNode, "henkou1", myStrAry(0), True)
                XmlTools.AppendElement(singleNode, "henkou2", myStrAry(1), True)
                XmlTools.AppendElement(singleNode, "henkou3", myStrAry(2), True)
            End If

        End Sub

        ''' <summary>
        ''' Appends a kenchiku element and fills it with the lot and display addresses,
        ''' planning-area and fire-zone codes, areas, heights, floor counts, structure names, unit
        ''' counts, usage flags, remarks, and the application-timing and long-term-use fields. Most
        ''' values are copied from _document.ApplicationBuilding, some recoded into the form the
        ''' output uses.
        ''' </summary>
        Private Sub buildingInformation(ByVal sinseiNode As Xml.XmlElement)
            Dim dataStr As String = ""
            Dim targetStr As String = ""
            Dim kubun_syoyuu As Integer = 0 '2009.04.27

            Dim dataFixedValues() As String

            Dim fukuNode As Xml.XmlElement = XmlTools.AppendElement(sinseiNode, "kenchiku")

            Dim singleNode As Xml.XmlElement = Nothing
            ' The lot address and the displayed address use the same four child names under
            ' different parents.
            singleNode = XmlTools.AppendElement(fukuNode, "chimei_chiban")
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            XmlTools.AppendElement(singleNode, "address1", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            XmlTools.AppendElement(singleNode, "address2", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            XmlTools.AppendElement(singleNode, "address3", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            XmlTools.AppendElement(singleNode, "address4", dataStr, True)

            '建築物の住居表示
            singleNode = XmlTools.AppendElement(fukuNode, "jyukyo_hyouji")
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示都道府県)
            XmlTools.AppendElement(singleNode, "address1", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示市区郡)
            XmlTools.AppendElement(singleNode, "address2", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示区町村)
            XmlTools.AppendElement(singleNode, "address3", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示番地)
            XmlTools.AppendElement(singleNode, "address4", dataStr, True)

            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.都市計画区域)
            ' The stored code is compared as a string and shifted down by one for output: "2"
            ' becomes "1" and "6" becomes "5". Values such as "1" or an empty string fall into
            ' Case Else and produce an empty kuiki.
            Select Case dataStr
                Case "2" To "6"
                    dataStr = (CInt(dataStr) - 1).ToString
                Case Else
                    dataStr = ""
            End Select
            XmlTools.AppendElement(fukuNode, "kuiki", dataStr, True)

            targetStr = ""
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.防火地域)
            ' The single stored fire-zone code expands into a three-character flag string in the
            ' order fire zone, quasi-fire zone, quasi-fireproof. Example: "1" gives "100", "4"
            ' gives "110", "6" gives "011" and "7" gives "111". Any other value, including empty,
            ' gives "000".
            If dataStr = "1" Or dataStr = "4" Or dataStr = "5" Or dataStr = "7" Then       '防火
                targetStr &= "1"
            Else
                targetStr &= "0"
            End If
            If dataStr = "2" Or dataStr = "4" Or dataStr = "6" Or dataStr = "7" Then       '準防火
                targetStr &= "1"
            Else
                targetStr &= "0"
            End If
            If dataStr = "3" Or dataStr = "5" Or dataStr = "6" Or dataStr = "7" Then       '準耐火
                targetStr &= "1"
            Else
                targetStr &= "0"
            End If
            XmlTools.AppendElement(fukuNode, "bouka", targetStr, True)

            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.敷地面積)
            ' Thousands separators are stripped so each area is written as a plain number; for
            ' example, "1,234.56" becomes "1234.56". Heights and floor counts below are written as
            ' stored, without this step.
            dataStr = Replace(dataStr, ",", "")
            XmlTools.AppendElement(fukuNode, "shikichi_m", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建築面積)
            dataStr = Replace(dataStr, ",", "")
            XmlTools.AppendElement(fukuNode, "kenchiku_m", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.延べ面積)
            dataStr = Replace(dataStr, ",", "")
            XmlTools.AppendElement(fukuNode, "nobe_m", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.最高の高さ)
            XmlTools.AppendElement(fukuNode, "max_takasa", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.最高の軒の高さ)
            XmlTools.AppendElement(fukuNode, "noki_takasa", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地上)
            XmlTools.AppendElement(fukuNode, "floor", dataStr, True)
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地下)
            XmlTools.AppendElement(fukuNode, "basement", dataStr, True)

            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.構造)

            ' A numeric code is replaced by the text of the ConstructionDetailTypes item whose
            ' key, as integer text, equals it. If no item matches, the code itself is written
            ' unchanged. Non-numeric input, including empty, gives an empty kouzou.
            If IsNumeric(dataStr) Then
                For Each item As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys) In FixedDatas.ConstructionDetailTypes
                    If CInt(item.Key).ToString = dataStr Then
                        dataStr = item.ToString
                        Exit For
                    End If
                Next
            Else
                dataStr = ""
            End If
            XmlTools.AppendElement(fukuNode, "kouzou", dataStr, True)

            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.一部)

            ' Same lookup as for the main structure, applied to the partial-structure value and
            ' written to kouzou_s.
            If IsNumeric(dataStr) Then
                For Each item As DataFixedKeyObjectItem(Of ConstructionDetailTypes, ConstructionDetailTypeKeys) In FixedDatas.ConstructionDetailTypes
                    If CInt(item.Key).ToString = dataStr Then
                        dataStr = item.ToString
                        Exit For
                    End If
                Next
            Else
                dataStr = ""
            End If
            XmlTools.AppendElement(fukuNode, "kouzou_s", dataStr, True)

            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建物全体)
            ' Written as stored, without the comma removal applied to the areas.
            XmlTools.AppendElement(fukuNode, "jyuko_all", dataStr, True)

            '---変更時---
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                ' In change mode the evaluated unit count comes from ModifyRooms.ValidUnits rather
                ' than the stored building field.
                dataStr = _document.ModifyRooms.ValidUnits.ToString
            Else
                dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.評価対象戸数)
            End If
            XmlTools.AppendElement(fukuNode, "h_jyuko", dataStr, True)

            '住戸分類
            targetStr = ""
            ' The four usage checkboxes become a four-character flag string in the order owned,
            ' rental, employer-provided, for sale. Only the exact value "1" counts as set.
            ' Example: owned and rental set gives "1100".
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_持家)
            targetStr &= If(dataStr = "1", "1", "0")
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_賃貸)
            targetStr &= If(dataStr = "1", "1", "0")
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_給与住宅)
            targetStr &= If(dataStr = "1", "1", "0")
            dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.利用関係_分譲住宅)
            targetStr &= If(dataStr = "1", "1", "0")
            XmlTools.AppendElement(fukuNode, "jyuko_type", targetStr)

            '2009.04.27区分所有住宅
            If _document.ApplicationBuilding.BaseContainsKey(DocumentApplicationBuildingKeys.区分所有住宅の該当) Then
                ' The flag is 1 only when the key exists and its value equals the text "True". A
                ' missing key, "False" or an empty value all give 0.
                dataStr = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.区分所有住宅の該当)
                If dataStr = "True" Then
                    kubun_syoyuu = 1
                Else
                    kubun_syoyuu = 0
                End If
            Else
                kubun_syoyuu = 0
            End If
            XmlTools.AppendElement(fukuNode, "kubun_syoyuu", kubun_syoyuu, True)

            'その他必要な事項出力
            dataFixedValues = SeparateTextArray(_document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.その他必要な事項), 3, vbCrLf)
            ' Same three-line split as the summary remarks. Both the other-matters text and the
            ' notes must yield at least three pieces, because indexes 0 to 2 are read.
            XmlTools.AppendElement(fukuNode, "etc1", dataFixedValues(0), True)
            XmlTools.AppendElement(fukuNode, "etc2", dataFixedValues(1), True)
            XmlTools.AppendElement(fukuNode, "etc3", dataFixedValues(2), True)

            dataFixedValues = SeparateTextArray(_document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.備考), 3, vbCrLf)
            XmlTools.AppendElement(fukuNode, "bikou1", dataFixedValues(0), True)
            XmlTools.AppendElement(fukuNode, "bikou2", dataFixedValues(1), True)
            XmlTools.AppendElement(fukuNode, "bikou3", dataFixedValues(2), True)


            '申請図書時点をxmlへ
            Select Case _root.ActiveDocument.Properties.TimingOfApplication
                ' Each listed timing key maps to a fixed applidt_style digit, with None treated
                ' like the earliest period. A timing value not listed here writes no applidt_style
                ' element.
                Case TimingOfApplicationKeys.None, TimingOfApplicationKeys.Before220219
                    XmlTools.AppendElement(fukuNode, "applidt_style", "0", True)
                Case TimingOfApplicationKeys.After220220
                    XmlTools.AppendElement(fukuNode, "applidt_style", "1", True)
                Case TimingOfApplicationKeys.After220401
                    XmlTools.AppendElement(fukuNode, "applidt_style", "2", True)
                Case TimingOfApplicationKeys.After221001
                    XmlTools.AppendElement(fukuNode, "applidt_style", "3", True)
                Case TimingOfApplicationKeys.After230401
                    XmlTools.AppendElement(fukuNode, "applidt_style", "4", True)
            End Select

            '長期に使用する構造であることの確認の有無等
            If _root.ActiveDocument.Properties.TimingOfApplication = TimingOfApplicationKeys.Before220219 OrElse _root.ActiveDocument.Properties.TimingOfApplication = TimingOfApplicationKeys.None Then
                '220219より前（デフォルトは0）
                XmlTools.AppendElement(fukuNode, "longterm_sel", 0, True)
                ' For the earliest period or no timing, longterm_sel is 0 and both date elements
                ' are written empty, so all three elements are present in this branch.
                XmlTools.AppendElement(fukuNode, "chakusyu_Dt", "", True)
                XmlTools.AppendElement(fukuNode, "nintei_Dt", "", True)
            Else
                ' The key is checked first so that GetBoolValue runs only when the entry exists. A
                ' missing key or a False value takes the Else branch and writes 2.
                If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
                    '0，1に対して，1（長期使用構造の確認対象となる建築物または一部となる）
                    Dim chakJdg As String = "0"
                    Dim nintJdg As String = "0"
                    XmlTools.AppendElement(fukuNode, "longterm_sel", 1, True)
                    ' Each date is written only when its key exists. An existing key writes its
                    ' text, or an empty element if the text is empty. A missing key writes no
                    ' element, so chakusyu_Dt or nintei_Dt can be absent in this branch. The
                    ' initial "0" values are always overwritten before use.
                    If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.工事の着手予定年月日) Then
                        chakJdg = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.工事の着手予定年月日)
                        If chakJdg.Length > 0 Then
                            XmlTools.AppendElement(fukuNode, "chakusyu_Dt", chakJdg, True)
                        Else
                            XmlTools.AppendElement(fukuNode, "chakusyu_Dt", "", True)
                        End If
                    End If
                    If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.認定申請予定日) Then
                        nintJdg = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.認定申請予定日)
                        If nintJdg.Length > 0 Then
                            XmlTools.AppendElement(fukuNode, "nintei_Dt", nintJdg, True)
                        Else
                            XmlTools.AppendElement(fukuNode, "nintei_Dt", "", True)
                        End If
                    End If
                Else
                    '2（長期使用構造の確認対象となる建築物または一部とはならないことが明らか）の場合
                    XmlTools.AppendElement(fukuNode, "longterm_sel", 2, True)
                    ' In the value-2 case both dates are written empty, giving the same element
                    ' set as the earliest-period branch.
                    XmlTools.AppendElement(fukuNode, "chakusyu_Dt", "", True)
                    XmlTools.AppendElement(fukuNode, "nintei_Dt", "", True)
                End If
            End If
        End Sub
#End Region

    End Class

End Namespace
