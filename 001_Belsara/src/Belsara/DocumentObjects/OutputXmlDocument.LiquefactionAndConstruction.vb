' Writes the liquefaction section and the construction-outline section of an output XML document.
' Each section is built by a private method on the partial OutputXmlDocument that takes a parent
' element from the caller and appends a fixed tree of children to it. All values come from the
' shared _document: liquefaction fields from ApplicationLiquefaction, site and building figures
' from ApplicationBuilding, and certificate, schedule and note fields from
' ApplicationConstructionOutline. Each method appends in a fixed order, so the order of the calls
' sets the order of the sections under the same parent. Stored codes are converted on the way out:
' information states become "0"/"1"/"2" strings, structure codes become display text, and area and
' height figures lose their commas.
Imports System.Runtime.InteropServices.Marshal
Imports Belsara.Utilitys
Imports System.Xml
Imports Belsara.FixedDataObjects

Namespace Belsara.DocumentObjects

Partial Public Class OutputXmlDocument

    ''' <summary>
    ''' Appends an ekijyouka element and fills its broad-area, site-specific and foundation groups,
    ''' then an overall remark. When offer is False, every element is still appended but with an
    ''' empty value. The tree has the same shape either way, and only its content depends on offer.
    ''' </summary>
    Private Sub liquefactionInformation(ByVal sinseiNode As System.Xml.XmlElement, ByVal offer As Boolean)
        Dim kouikiNode, mapNode As System.Xml.XmlElement
        Dim ekijyoukaNode As System.Xml.XmlElement = Nothing

        '液状化
        ekijyoukaNode = XmlTools.AppendElement(sinseiNode, "ekijyouka")
        ' info is cleared before each group and set True only when that group's stored information
        ' state is 1. It gates the yes/no fields that follow within the same group, so a flag from
        ' one group never leaks into the next.
        Dim info As Boolean
        With _document.ApplicationLiquefaction

            kouikiNode = Nothing
            mapNode = Nothing
            Dim value As String = ""
            info = False

            ' 広域
            kouikiNode = XmlTools.AppendElement(ekijyoukaNode, "kouiki_info")
            mapNode = XmlTools.AppendElement(kouikiNode, "map")
            '液状化マップ
            value = ""
            info = False
            ' Stored state 1 becomes "0" and marks information as present, 2 becomes "1", and 3
            ' becomes "2". Any other value, including an unset 0, leaves info empty. The same
            ' mapping repeats in each group below.
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)

            value = ""
            ' Free-text fields are copied as stored, and only when offer is True. Otherwise the
            ' element gets the empty string set just above.
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_表記事項)
            XmlTools.AppendElement(mapNode, "ekijyouka", value, True)
            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_備考出典)
            XmlTools.AppendElement(mapNode, "bikou", value, True)


            ' 広域
            mapNode = XmlTools.AppendElement(kouikiNode, "rireki_info")
            '液状化履歴
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)
            value = ""
            ' The history flag is written only when offer is True and the state was 1. A set flag
            ' gives "0" and a clear one gives "1". For example, state 2 yields an empty rireki
            ' even if the flag is set.
            If offer Then
                If info Then
                    value = If(.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴あり), "0", "1")
                End If
            End If
            XmlTools.AppendElement(mapNode, "rireki", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_備考出典)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            '地形分類
            mapNode = XmlTools.AppendElement(kouikiNode, "chikei")
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.広域_地形分類_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_地形名称)
            XmlTools.AppendElement(mapNode, "name", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_備考出典)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            '土地利用
            mapNode = XmlTools.AppendElement(kouikiNode, "rireki_data")
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.広域_土地利用_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)

            value = ""
            ' data_sel joins four flags in a fixed order (paddy, pond, sea, other), with "1" for
            ' set and "0" for clear. This is the opposite polarity of the yes/no fields elsewhere
            ' in this method. For example, paddy and sea set gives "1010". The field stays empty
            ' unless the state was 1.
            If offer Then
                If info Then
                    value = If(.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_水田), "1", "0")
                    value &= If(.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_池沼), "1", "0")
                    value &= If(.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_海), "1", "0")
                    value &= If(.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_その他), "1", "0")
                End If
            End If
            XmlTools.AppendElement(mapNode, "data_sel", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧その他内容)
            XmlTools.AppendElement(mapNode, "other", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_備考出典)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            ' 個別
            kouikiNode = XmlTools.AppendElement(ekijyoukaNode, "kobetu_info")
            mapNode = XmlTools.AppendElement(kouikiNode, "sikiti_rec")

            '地盤調査
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査方法)
            XmlTools.AppendElement(mapNode, "houhou", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査仕様)
            XmlTools.AppendElement(mapNode, "siyou", value, True)

            value = ""
            ' sample_sel follows the same rule as rireki: "0" for a set flag and "1" for a clear
            ' one, and only when the state was 1.
            If offer Then
                If info Then
                    value = If(.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料あり), "0", "1")
                End If
            End If
            XmlTools.AppendElement(mapNode, "sample_sel", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_備考)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            ' The groundwater record reads three free-text fields and has no gated yes/no field.
            mapNode = XmlTools.AppendElement(kouikiNode, "suii_info")

            '地下水位
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.個別_地下水位_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_地下水位)
            XmlTools.AppendElement(mapNode, "water_level", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_測定方法)
            XmlTools.AppendElement(mapNode, "method", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_備考)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            mapNode = XmlTools.AppendElement(kouikiNode, "sihyou")

            '地盤調査指標
            value = ""
            info = False
            ' sihyou maps only states 1 and 2. A stored 3 leaves info empty here, unlike the other
            ' groups.
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_指標備考)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            mapNode = XmlTools.AppendElement(kouikiNode, "zousei_rec")

            '宅地造成
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)
            value = ""
            ' zumen_sel uses the inverted yes/no rule and is empty unless the development state
            ' was 1.
            If offer Then
                If info Then
                    value = If(.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_図面あり), "0", "1")
                End If
            End If
            XmlTools.AppendElement(mapNode, "zumen_sel", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_備考)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            mapNode = XmlTools.AppendElement(kouikiNode, "kouji_rec")

            '地盤工事
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)
            ' The ground-work record carries method class, method name, construction timing and
            ' content as free text, plus a gated report flag.
            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法分類)
            XmlTools.AppendElement(mapNode, "method", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法名称)
            XmlTools.AppendElement(mapNode, "name", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_施工時期)
            XmlTools.AppendElement(mapNode, "sekou", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工事内容)
            XmlTools.AppendElement(mapNode, "naiyou", value, True)

            value = ""
            ' report_sel is "0" when a report exists and "1" when not, written only when the
            ' ground-work state was 1.
            If offer Then
                If info Then
                    value = If(.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書あり), "0", "1")
                End If
            End If
            XmlTools.AppendElement(mapNode, "report_sel", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_備考)
            XmlTools.AppendElement(mapNode, "bikou", value, True)


            mapNode = XmlTools.AppendElement(kouikiNode, "other_rec")

            'その他工事
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.個別_その他工事_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)
            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法分類)
            XmlTools.AppendElement(mapNode, "method", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法名称)
            XmlTools.AppendElement(mapNode, "name", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_施工時期)
            XmlTools.AppendElement(mapNode, "sekou", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工事内容)
            XmlTools.AppendElement(mapNode, "naiyou", value, True)

            value = ""
            ' Same gated, inverted report flag, this time for the other-work record.
            If offer Then
                If info Then
                    value = If(.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書あり), "0", "1")
                End If
            End If
            XmlTools.AppendElement(mapNode, "report_sel", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_備考)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            '''''''' 基礎工事
            kouikiNode = XmlTools.AppendElement(ekijyoukaNode, "kiso_info")

            mapNode = XmlTools.AppendElement(kouikiNode, "kouji_rec")
            '基礎工事
            value = ""
            info = False
            If offer Then
                Select Case .GetIntValue(DocumentApplicationLiquefactionKeys.基礎工事_情報)
                    Case 1
                        value = "0"
                        info = True
                    Case 2
                        value = "1"
                    Case 3
                        value = "2"
                End Select
            End If
            XmlTools.AppendElement(mapNode, "info", value, True)
            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法分類)
            XmlTools.AppendElement(mapNode, "method", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法名称)
            XmlTools.AppendElement(mapNode, "name", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.基礎工事_施工時期)
            XmlTools.AppendElement(mapNode, "sekou", value, True)

            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工事内容)
            XmlTools.AppendElement(mapNode, "naiyou", value, True)
            value = ""
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.基礎工事_備考)
            XmlTools.AppendElement(mapNode, "bikou", value, True)

            ' The overall remark goes directly under ekijyouka, after all groups. value is not
            ' cleared first, so when offer is False this relies on the "" left by the previous
            ' step.
            If offer Then value = .GetValue(DocumentApplicationLiquefactionKeys.全体_備考)
            XmlTools.AppendElement(ekijyoukaNode, "bikou", value, True)
        End With

    End Sub


    ''' <summary>
    ''' Appends a shinsei_kouji element in a fixed order. It holds the lot and displayed addresses,
    ''' approval-certificate data, start and completion dates, areas and heights, floor counts,
    ''' structure, unit count, up to 30 inspection stages, and two three-line text blocks.
    ''' </summary>
    Private Sub constructionInformation(ByVal sinseiNode As System.Xml.XmlElement, Optional ByVal changeFlag As Boolean = False)

        Dim NodeName As String
        Dim konaibutsuNode, sinseikoujiNode As System.Xml.XmlElement
        Dim value As String = ""
        NodeName = ""

        '申請工事概要
        sinseikoujiNode = XmlTools.AppendElement(sinseiNode, "shinsei_kouji")

        '地名地番
        konaibutsuNode = Nothing
        ' Both address blocks use the same address1 to address4 layout. chimei_chiban takes the
        ' lot-location keys, and jyukyo_hyouji takes the displayed-address keys.
        konaibutsuNode = XmlTools.AppendElement(sinseikoujiNode, "chimei_chiban")
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
        XmlTools.AppendElement(konaibutsuNode, "address1", value, True)
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
        XmlTools.AppendElement(konaibutsuNode, "address2", value, True)
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
        XmlTools.AppendElement(konaibutsuNode, "address3", value, True)
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
        XmlTools.AppendElement(konaibutsuNode, "address4", value, True)

        konaibutsuNode = XmlTools.AppendElement(sinseikoujiNode, "jyukyo_hyouji")
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示都道府県)
        XmlTools.AppendElement(konaibutsuNode, "address1", value, True)
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示市区郡)
        XmlTools.AppendElement(konaibutsuNode, "address2", value, True)
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示区町村)
        XmlTools.AppendElement(konaibutsuNode, "address3", value, True)
        value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.表示番地)
        XmlTools.AppendElement(konaibutsuNode, "address4", value, True)

        Dim idx, kouteiCount As Integer
        Dim etcLineArray, bikouLineArray As String()
        Dim shoudakushaA As String
        Dim kouzou, buka As Belsara.BaseCollections.DataFixedKeyObjectItem(Of FixedDataObjects.ConstructionDetailTypes, FixedDataObjects.ConstructionDetailTypeKeys)
        Dim KoteiDate As String
        Dim kcnt As Integer
        Dim Kotei As String
        Dim KensaKouteiNode As System.Xml.XmlElement

        With _document.ApplicationConstructionOutline

            '確認済証交付年月日
            value = .GetValue(DocumentApplicationConstructionOutlineKeys.確認済証交付年月日)
            XmlTools.AppendElement(sinseikoujiNode, "ka_koufubi", value, True)
            '確認済証番号
            value = .GetValue(DocumentApplicationConstructionOutlineKeys.確認済証番号)
            XmlTools.AppendElement(sinseikoujiNode, "ka_koufuno", value, True)
            '確認済証交付者
            shoudakushaA = .GetValue(DocumentApplicationConstructionOutlineKeys.確認済証交付者)
            ' idx ends as 1 or 2 in every case, and is written as ka_koufu.
            idx = 0
            ' The issuer name selects ka_koufu 1 if it contains the half-width "FENLANIX" or the
            ' full-width "ＥＲＩ" anywhere. The check is case-sensitive, and an empty name falls to
            ' 2.
            If shoudakushaA.IndexOf("FENLANIX") >= 0 Or shoudakushaA.IndexOf("ＥＲＩ") >= 0 Then
                idx = 1
            Else
                idx = 2
            End If
            XmlTools.AppendElement(sinseikoujiNode, "ka_koufu", idx.ToString, True)
            '機関名
            value = If(idx = 1, "", .GetValue(DocumentApplicationConstructionOutlineKeys.確認済証交付者))
            XmlTools.AppendElement(sinseikoujiNode, "ka_kikan", value, True)
            '交付者代表
            value = If(idx = 1, "", .GetValue(DocumentApplicationConstructionOutlineKeys.確認済証交付者代表))
            XmlTools.AppendElement(sinseikoujiNode, "ka_name", value, True)

            '工事着手日
            value = .GetValue(DocumentApplicationConstructionOutlineKeys.工事着手年月日)
            XmlTools.AppendElement(sinseikoujiNode, "chakkou_dt", value, True)
            '工事完了日
            value = .GetValue(DocumentApplicationConstructionOutlineKeys.工事完了予定年月日)
            XmlTools.AppendElement(sinseikoujiNode, "kanryou_dt", value, True)
            '敷地面積
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.敷地面積)
            ' Commas are stripped so the figure is plain digits, for example "1,234.56" becomes
            ' "1234.56". No other reformatting is done, and an empty value stays empty.
            XmlTools.AppendElement(sinseikoujiNode, "shikichi_m", value.Replace(",", ""), True)
            '建築面積
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建築面積)
            XmlTools.AppendElement(sinseikoujiNode, "kenchiku_m", value.Replace(",", ""), True)
            '延べ面積
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.延べ面積)
            XmlTools.AppendElement(sinseikoujiNode, "nobe_m", value.Replace(",", ""), True)

            '最高の高さ
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.最高の高さ)
            XmlTools.AppendElement(sinseikoujiNode, "max_takasa", value.Replace(",", ""), True)
            '最高の軒の高さ
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.最高の軒の高さ)
            XmlTools.AppendElement(sinseikoujiNode, "noki_takasa", value.Replace(",", ""), True)

            '地上床面
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地上)
            ' Floor and basement counts are copied as stored, with no comma stripping.
            XmlTools.AppendElement(sinseikoujiNode, "floor", value, True)
            '地下床面
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地下)
            XmlTools.AppendElement(sinseikoujiNode, "basement", value, True)


            '建物構造
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.構造)
            ' The structure code is matched against each ConstructionDetailTypes entry by
            ' comparing CInt(Key).ToString exactly to the text. "3" matches key 3 and is replaced
            ' by that entry's ToString text. "03" matches nothing and is written unchanged.
            ' Non-numeric or empty text becomes "".
            If IsNumeric(value) Then
                For Each kouzou In FixedDataObjects.FixedDatas.ConstructionDetailTypes
                    If CInt(kouzou.Key).ToString = value Then
                        value = kouzou.ToString
                        Exit For
                    End If
                Next
            Else
                value = ""
            End If
            XmlTools.AppendElement(sinseikoujiNode, "kouzou", value, True)

            '建物部分構造
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.一部)

            ' Same lookup for the partial structure. A numeric code with no matching key is
            ' written as the raw code.
            If IsNumeric(value) Then
                For Each buka In FixedDataObjects.FixedDatas.ConstructionDetailTypes
                    If CInt(buka.Key).ToString = value Then
                        value = buka.ToString
                        Exit For
                    End If
                Next
            Else
                value = ""
            End If

            XmlTools.AppendElement(sinseikoujiNode, "kouzou_s", value, True)

            '住戸が入る事のある部分の構造
            value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建物全体)
            ' The whole-building structure value is copied as stored, without the code lookup used
            ' above.
            XmlTools.AppendElement(sinseikoujiNode, "jyuko_all", value, True)

            ' 変更建設の場合は変更後の住宅戸数を取得する
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                '住宅戸数
                value = _document.ModifyRooms.ValidUnits.ToString
            Else
                ' Outside the modified-construction mode, the unit count is the stored
                ' evaluation-target count from the building record. In that mode,
                ' ModifyRooms.ValidUnits is used instead.
                value = _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.評価対象戸数)
            End If
            XmlTools.AppendElement(sinseikoujiNode, "h_jyuko", value, True)


            '検査工程
            kouteiCount = 30
            For kcnt = 0 To kouteiCount - 1
                KoteiDate = .GetValue(CType(200 + 10 * kcnt, DocumentApplicationConstructionOutlineKeys))
                Kotei = .GetValue(CType(201 + 10 * kcnt, DocumentApplicationConstructionOutlineKeys))
                ' The loop stops at the first slot where the date or the name is empty, so filled
                ' slots after a gap are never written. And evaluates both sides before testing.
                If KoteiDate.Length > 0 And Kotei.Length > 0 Then
                    KensaKouteiNode = XmlTools.AppendElement(sinseikoujiNode, "kensa_koutei")
                    ' The id attribute and koutei_cnt both carry the 1-based slot number, so they
                    ' always match.
                    XmlTools.AppendAttribute(KensaKouteiNode, "id", kcnt + 1)
                    XmlTools.AppendElement(KensaKouteiNode, "koutei_cnt", (kcnt + 1).ToString, True)
                    XmlTools.AppendElement(KensaKouteiNode, "end_dt", KoteiDate, True)
                    XmlTools.AppendElement(KensaKouteiNode, "koutei", Kotei, True)
                Else
                    Exit For
                End If
            Next

            'その他必要な事項
            etcLineArray = SeparateTextArray(.GetValue(DocumentApplicationConstructionOutlineKeys.その他必要な事項), 3, vbNewLine)

            XmlTools.AppendElement(sinseikoujiNode, "kg_etc1", etcLineArray(0), True)
            XmlTools.AppendElement(sinseikoujiNode, "kg_etc2", etcLineArray(1), True)
            XmlTools.AppendElement(sinseikoujiNode, "kg_etc3", etcLineArray(2), True)


            '備考
            bikouLineArray = SeparateTextArray(.GetValue(DocumentApplicationConstructionOutlineKeys.備考), 3, vbNewLine)

            XmlTools.AppendElement(sinseikoujiNode, "kg_bikou1", bikouLineArray(0), True)
            XmlTools.AppendElement(sinseikoujiNode, "kg_bikou2", bikouLineArray(1), True)
            XmlTools.AppendElement(sinseikoujiNode, "kg_bikou3", bikouLineArray(2), True)
        End With
    End Sub

End Class

End Namespace
