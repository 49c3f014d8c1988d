' Turns parts of the loaded document into elements of an output XML tree: the applicant, designer
' and contractor blocks, and one per-unit element recording which evaluation items are selected.
' The three person-block methods each read a run of consecutive application-summary keys, starting
' at an offset the caller passes, and append fixed child elements under the element the caller
' supplies. The per-unit method mixes selection flags held for the whole document with flags held
' on each room, and adds long-term-use flags in some project modes. The other helpers sum
' living-room floor area from check-sheet groups, replace Private Use Area characters in a
' finished XmlDocument, toggle the main window's wait cursor, and split, filter or join short
' strings.
Imports System.Text
Imports System.Xml
Imports ZALLALOR
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects
   Partial Public Class OutputXmlDocument

#Region "定数"

#End Region

#Region "メンバ"
#End Region

#Region "   設計住宅性能評価書所定様式の右下の枠に入る情報を取得"
      ''' <summary>
      ''' 共通事項の「申請者，設計者，及び工事監理者の概要」の左側に必ず表れる「申請者」の概要の記入。
      ''' </summary>
      Private Sub addInfoStandard(ByVal target As Xml.XmlElement, ByVal begin As Integer)

         ' begin is the key of the first of ten consecutive DocumentApplicationSummaryKeys values,
         ' so the enum values must stay contiguous. Offsets 0 to 9 map in order to kana company,
         ' company, kana name, name, zip, four address lines and tel. For example, begin = 100
         ' reads keys 100 through 109. Appending "" turns a Nothing from GetValue into an empty
         ' string before it is written.
         Dim output As String
         output = _document.ApplicationSummary.GetValue(CType(begin + 0, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "kaisya_kana", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 1, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "kaisya", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 2, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "name_kana", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 3, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "name", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 4, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "zip", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 5, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address1", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 6, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address2", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 7, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address3", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 8, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address4", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 9, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "tel", output, True)

      End Sub

      ''' <summary>
      ''' Uses fourteen consecutive keys from begin. Offset 0 is the name, 1 the licence class code,
      ''' 2 and 3 the licence registration and number, 4 the company, 5 the office class code, 6 and
      ''' 7 the office registration and number, 8 the zip, 9 to 12 the address lines and 13 the tel.
      ''' The elements are written in a different order from the keys.
      ''' </summary>
      Private Sub addInfoDesigner(ByVal target As Xml.XmlElement, ByVal begin As Integer)

         Dim value As String

         ' Offset 1 holds the licence class as an integer code stored as text. The loop swaps it
         ' for the display text of the ArchitectLicenseTypes entry whose key has that code. If no
         ' entry matches, the stored string is written as it is.
         value = _document.ApplicationSummary.GetValue(CType(begin + 1, DocumentApplicationSummaryKeys))

         Dim ally As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys)
         Dim obj As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys)
         For Each obj In FixedDatas.ArchitectLicenseTypes
            ally = obj
            ' The comparison is between strings. A stored "3" matches key 3, but "03" or " 3"
            ' matches nothing and falls through unchanged.
            If CInt(ally.Key).ToString = value Then
               value = obj.ToString
               Exit For
            End If
         Next obj

         ' Unlike addInfoStandard and addInfoContractor, no "" is appended to the values in this
         ' method, so whatever GetValue returns is passed straight to AppendElement.
         XmlTools.AppendElement(target, "lc_class", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 2, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "lc_reg", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 3, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "lc_no", value, True)

         ' Offset 5 is the office class code. It is resolved to display text against
         ' ArchitectsOfficeTypes the same way as the licence class, keeping the raw value when
         ' nothing matches.
         value = _document.ApplicationSummary.GetValue(CType(begin + 5, DocumentApplicationSummaryKeys))

         Dim ally1 As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys)
         Dim obj1 As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys)
         For Each obj1 In FixedDatas.ArchitectsOfficeTypes
            ally1 = obj1
            If CInt(ally1.Key).ToString = value Then
               value = obj1.ToString
               Exit For
            End If
         Next obj1

         XmlTools.AppendElement(target, "kj_class", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 6, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "kj_reg", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 7, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "kj_no", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 4, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "kaisya", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 0, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "name", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 8, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "zip", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 9, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "address1", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 10, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "address2", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 11, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "address3", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 12, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "address4", value, True)
         value = _document.ApplicationSummary.GetValue(CType(begin + 13, DocumentApplicationSummaryKeys))
         XmlTools.AppendElement(target, "tel", value, True)

      End Sub

      ''' <summary>
      ''' Uses ten consecutive keys from begin: 0 company, 1 name, 2 permit, 3 permit number, 4 zip,
      ''' 5 to 8 address lines, 9 tel. The permit elements are written first, so the XML order
      ''' differs from the key order.
      ''' </summary>
      Private Sub addInfoContractor(ByVal target As Xml.XmlElement, ByVal begin As Integer)

         Dim output As String
         output = _document.ApplicationSummary.GetValue(CType(begin + 2, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "perm", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 3, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "perm_no", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 0, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "kaisya", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 1, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "name", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 4, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "zip", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 5, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address1", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 6, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address2", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 7, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address3", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 8, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "address4", output, True)
         output = _document.ApplicationSummary.GetValue(CType(begin + 9, DocumentApplicationSummaryKeys)) & ""
         XmlTools.AppendElement(target, "tel", output, True)

      End Sub

#End Region

#Region "   評価対象住宅の所在地を記載するページ用"
      '''<summary>選択されている項目</summary>
      Private Sub addInfoEvaluationSelectItems(ByVal target As Xml.XmlElement, ByVal kensetuFlg As Boolean)

      End Sub

      ''' <summary>
      ''' Walks DiagramRoot.Rooms in ToOrderItems order and writes one hyouka_sel element for each
      ''' room that passes IsValidUnit and the change-mode filter. num rises only when an element is
      ''' written, so ids stay consecutive. For example, with three rooms where the second is
      ''' filtered out, the ids are 1 and 2.
      ''' </summary>
      Private Sub addInfoEvaluationItemsOfAllUnits(ByVal target As Xml.XmlElement)

         'All
         Dim num As Integer = 1
         Dim data1 As String
         ' The liquefaction flag applies to the whole document. It is computed once before the
         ' loop and copied into every unit's SEL_ekijyouka.
         data1 = IIf(_document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供), "1", "0")
         For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems
            Dim addnode As XmlElement = Nothing
            If room.IsValidUnit() Then
               Dim isValid As Boolean = True
               ' In the two change modes a unit is written only when some ModifyRoom has a
               ' non-Nothing CurrentRoom with the same Text. Matching is by text alone, so two
               ' rooms with the same name both match the same entry.
               If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 OrElse _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                  isValid = False
                  For Each modRoom As ModifyRoom In _document.ModifyRooms
                     If Not modRoom.CurrentRoom Is Nothing Then
                        If room.Text = modRoom.CurrentRoom.Text Then
                           isValid = True
                           Exit For
                        End If
                     End If
                  Next
               End If

               If isValid Then
                  addnode = XmlTools.AppendElement(target, "hyouka_sel")
                  XmlTools.AppendAttribute(addnode, "id", num)
                  Dim data As String
                  XmlTools.AppendElement(addnode, "jk_type", room.DerivedPlanTypeName, True)
                  XmlTools.AppendElement(addnode, "jk_no", room.Text, True)

                  data = ""
                  ' Items 1_2, 1_4, 1_5, 2_5 and 2_6 are read from the document-level selection
                  ' states, so every unit gets the same value for them. All other items come from
                  ' the room's own states.
                  data = IIf(_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_1_2", data, True)
                  data = IIf(_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_1_4", data, True)
                  data = IIf(_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_1_5", data, True)

                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_1).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_2_1", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_2).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_2_2", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_3).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_2_3", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_4).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_2_4", data, True)
                  data = IIf(_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_2_5", data, True)
                  data = IIf(_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_2_6", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_7).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_2_7", data, True)

                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_4_4", data, True)

                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_1).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_5_1", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_2).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_5_2", data, True)

                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_1).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_6_1", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_2).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_6_2", data, True)
                  ' Driven by the class field _kensetsuFlag. When it is False, SEL_6_3 and air_chk
                  ' are left out of the element entirely rather than written as "0".
                  If _kensetsuFlag Then
                     data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_3).Selected, "1", "0")
                     XmlTools.AppendElement(addnode, "SEL_6_3", data, True)

                     Dim textChk As String = ""
                     ' When 6_3 is not selected, bits_n is written. Otherwise the code builds four
                     ' 0/1 characters for toluene, xylene, ethylbenzene and styrene, in that
                     ' order. For example, only toluene and styrene give "1001".
                     If data = "0" Then
                        textChk = bits_n
                     Else
                        textChk = IIf(room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.トルエン), "1", "0")
                        textChk = textChk & IIf(room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.キシレン), "1", "0")
                        textChk = textChk & IIf(room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.エチルベンゼン), "1", "0")
                        textChk = textChk & IIf(room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.スチレン), "1", "0")
                     End If
                     XmlTools.AppendElement(addnode, "air_chk", textChk, True)

                  End If
                  ' No separate state for item 7_2 is read. The 7_1 value is reused for both
                  ' elements.
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_7_1", data, True)
                  XmlTools.AppendElement(addnode, "SEL_7_2", data, True)   'SEL_7_1とSEL_7_2はかならず同じ
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_1).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_8_1", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_2).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_8_2", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_3).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_8_3", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_4).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_8_4", data, True)

                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.高齢9_1).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_9_1", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.高齢9_2).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_9_2", data, True)
                  data = IIf(room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.防犯10_1).Selected, "1", "0")
                  XmlTools.AppendElement(addnode, "SEL_10_1", data, True)

                  'SEL_ekijyouka
                  XmlTools.AppendElement(addnode, "SEL_ekijyouka", data1, True)

                  'longtern_sel
                  'longtern_agree
                  Dim ip As EvaluationItemSelectedStates = room.EvaluationItemSelectedStates
                  ' When the room has no selection states, neither longterm_sel nor longterm_agree
                  ' is written for that unit.
                  If Not ip Is Nothing Then

                     '長期使用構造等の要否及び不適合の有無
                     '対応UI:選択項目
                     '長期使用構造等であること確認要を選択できるか?
                     Dim naiyou As Boolean
                     naiyou = False
                     ' The ContainsKey check guards the GetBoolValue call, so a summary without
                     ' that stored entry leaves naiyou False.
                     If _document.ApplicationSummary.DataDictionary.ContainsKey(1620) Then
                        If _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
                           naiyou = True
                        End If
                     End If

                     'longtern_sel
                     '            ・審査者入力事項
                     '長期使用構造等であること確認の要否（確認対象住戸を選択している住棟すべてにおいて，「確認要」を1つ選択している場合に選択可能)
                     '1(○をする)： いずれかの確認対象住戸における評価項目に「確認要」がある
                     '2(×をする)：    「確認要」がない
                     Dim yohi As Boolean
                     yohi = False
                     ' Contains is checked before Item so that a missing key counts as not
                     ' selected. The same pattern is used for huteki below.
                     If ip.Contains(EvaluationItemTypeKeys.長期要否) Then
                        If ip.Item(EvaluationItemTypeKeys.長期要否).Selected Then
                           yohi = True
                        End If
                     End If

                     'longtern_agree
                     '長期使用構造等であること確認の要否をxmlで出力すれば、請書は消えるということで
                     'しかし、UI上はどのみち長期使用構造否適合が出る。
                     '長期使用構造否で、チェックされているセルに対応する評価項目に「不適合」がある
                     Dim huteki As Boolean
                     huteki = False
                     If ip.Contains(EvaluationItemTypeKeys.長期不適) Then
                        If ip.Item(EvaluationItemTypeKeys.長期不適).Selected Then
                           huteki = True
                        End If
                     End If

                     ' Long-term elements are written only outside the 建設 and 変更建設 modes. With
                     ' naiyou and yohi both True, sel is 1 and agree is 1, or 2 when huteki is
                     ' True. If either naiyou or yohi is False, sel is 2 and agree is 0, whatever
                     ' huteki is.
                     If Not _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 AndAlso Not _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                        If naiyou AndAlso yohi Then
                           XmlTools.AppendElement(addnode, "longterm_sel", 1, True)
                        Else
                           XmlTools.AppendElement(addnode, "longterm_sel", 2, True)
                        End If

                        If naiyou = False OrElse yohi = False Then
                           XmlTools.AppendElement(addnode, "longterm_agree", 0, True)
                        ElseIf huteki = False Then
                           XmlTools.AppendElement(addnode, "longterm_agree", 1, True)
                        Else
                           XmlTools.AppendElement(addnode, "longterm_agree", 2, True)
                        End If
                     End If

                  End If

                  ' Incremented only for written units, which gives the id numbering described
                  ' above.
                  num += 1
               End If
            End If

         Next

      End Sub

      '''<summary>居住空間関連規定　項目に対して引用される図面に記載される居室の</summary>
      Private Function computeLivingRoomSquare(ByVal targetRoom As DiagramRoom) As Double


         '住宅性能評価書
         '対応UI:チェックシート
         '光・視環境に関する避難階段の自治体独自基準について
         '基準対象となる住居の居室の床面積の計 　m2
         '対応UI:単位床面積の計算表

         '居室の適否判断平積の計が単位空間しかないので,複数部屋を選択する際は、
         'チェックシートの情報を見て、選択部屋の中の居室の面積を合計する。

         Dim livingRoomSquareStr As String = ""
         ' When item 7_1 is selected at document level, or CheckEvaluationItemSelected reports it,
         ' the area comes from the check-sheet group that contains targetRoom. Otherwise it comes
         ' from the room's own LivingRoomArea. The sum is kept in Decimal and converted to Double
         ' only on return.
         Dim livingRoomSquare As Decimal = 0
         If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected OrElse _
          _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) Then

            'チェックシートに登録されている
            'グループに入っている各戸をチェックし、選択されている戸の中の居室の面積を取得し、合計する。
            Dim grp As Group
            Dim diff As DiagramRoom
            Dim isTargetGroup As Boolean
            Dim data As DocumentUnitLightEnvironment

            ' PrintingFlg stays True while the groups are activated and read. The Finally block
            ' resets it even when an activation or read throws.
            _document.UnitLightEnvironment.PrintingFlg = True
            Try
               For Each grp In _document.UnitLightEnvironment.Groups
                  grp.Activate()      'ドキュメントを変える(重いけど)
                  isTargetGroup = False
                  For Each diff In grp.UnitList
                     ' Group membership is decided by matching room Text, not by object identity.
                     If diff.Text = targetRoom.Text Then
                        isTargetGroup = True
                        Exit For
                     End If
                  Next
                  If isTargetGroup Then
                     data = grp.Document.UnitLightEnvironment
                     Dim key As DocumentUnitLightEnvironmentKeys
                     ' Scans rows 0 to 12. A row counts only when its room name exists and is
                     ' non-empty. A non-numeric area counts as 0, so rows with "12.5" and "abc"
                     ' add up to 12.5.
                     For pos As Integer = 0 To 12
                        Dim roomnm As String = ""

                        key = data.GetDataKey(pos, DocumentUnitLightEnvironmentKeys.室名)
                        If data.TryGetValue(key, roomnm) Then
                           If roomnm.Length > 0 Then
                              '集計
                              '居室床面積
                              key = data.GetDataKey(pos, DocumentUnitLightEnvironmentKeys.居室面積)
                              livingRoomSquareStr = data.GetValue(key)
                              livingRoomSquareStr = IIf(IsNumeric(livingRoomSquareStr), livingRoomSquareStr, "0")
                              Dim cm As Decimal
                              cm = CDec(livingRoomSquareStr)
                              livingRoomSquare = livingRoomSquare + cm
                           End If
                        End If
                     Next


                     ' Only the first group that contains the room is summed. Later groups that
                     ' also list it are ignored.
                     Exit For
                  End If
               Next

            Finally
               _document.UnitLightEnvironment.PrintingFlg = False
            End Try

         Else

            '単位床面積の計算表でもっている
            If (Not targetRoom.LivingRoomArea Is Nothing) AndAlso IsNumeric(targetRoom.LivingRoomArea) Then
               livingRoomSquare = CDec(targetRoom.LivingRoomArea)
            End If
         End If

         Return CDbl(livingRoomSquare)

      End Function

#End Region

      ''' <summary>
      ''' 記載欄に入力される文字列の中に、Excelで使用できない
      ''' 文字が含まれている場合の対応(置換処理)
      ''' </summary>
      Private Function ReplaceExternalStr(ByVal xmlDocument As System.Xml.XmlDocument) As Integer

         ' Serializes the whole document to one string. The per-character rebuild runs only when
         ' InstrExternalStr returns a non-negative position; otherwise the method returns 0 and
         ' leaves the document as it was. Each character in U+E000 to U+F8FF, the Unicode Private
         ' Use Area, becomes the two characters "$#", and the return value counts these
         ' replacements. For example, "A", U+E001, "B" becomes "A$#B" and returns 1. Assigning
         ' InnerXml reparses the rebuilt text into the document.
         Dim innerXMLStr As String = xmlDocument.InnerXml
         Dim resultNum As Integer = 0
         If ZALLALORConstants.InstrExternalStr(innerXMLStr) >= 0 Then

            Dim resultStr As New StringBuilder

            Dim cd As Integer
            For cnt As Integer = 0 To innerXMLStr.Length - 1
               ' Convert.ToInt32 on a Char gives its UTF-16 code unit, so each code unit is tested
               ' on its own against the range.
               cd = Convert.ToInt32(innerXMLStr(cnt))
               '"$"とか"#"にしてもいいの?
               If cd >= &HE000 AndAlso cd <= &HF8FF Then
                  resultStr.Append("$#")
                  resultNum = resultNum + 1
               Else
                  resultStr.Append(innerXMLStr.Chars(cnt))
               End If
            Next

            xmlDocument.InnerXml = resultStr.ToString
         End If

         Return resultNum

      End Function

#Region "カーソルを砂時計にする関数"
      ''' <summary>
      ''' Sets the cursor on _root.MainWindow. Pair each call with EndWaitCursor, which sets Default
      ''' rather than restoring whatever cursor was there before.
      ''' </summary>
      Protected Sub BeginWaitCursor()
         _root.MainWindow.Cursor = System.Windows.Forms.Cursors.WaitCursor
      End Sub

      Protected Sub EndWaitCursor()
         _root.MainWindow.Cursor = System.Windows.Forms.Cursors.Default
      End Sub
#End Region

      ''' <summary>
      ''' Returns exactly maxSeparation strings, or Nothing when maxSeparation is zero or less.
      ''' Missing pieces are padded with "", and pieces beyond the limit are joined onto the last
      ''' entry with the separator dropped. For example, "a", "b", "c", "d" joined by CrLf with
      ''' maxSeparation 2 gives {"a", "bcd"}.
      ''' </summary>
      Private Function SeparateTextArray(ByVal baseText As String, ByVal maxSeparation As Integer, Optional ByVal separateString As String = ControlChars.CrLf) As String()

         If maxSeparation <= 0 Then
            Return Nothing
         End If

         Dim splitedStr() As String = Split(baseText, separateString)
         Dim resultStr(maxSeparation - 1) As String
         For i As Integer = 0 To maxSeparation - 1
            If UBound(splitedStr) < i Then
               resultStr(i) = ""
            Else
               resultStr(i) = splitedStr(i)
            End If
         Next

         If UBound(splitedStr) > maxSeparation - 1 Then
            Dim mergeText As String = resultStr(maxSeparation - 1)
            For i As Integer = maxSeparation To UBound(splitedStr)
               mergeText = mergeText + splitedStr(i)
            Next
            resultStr(maxSeparation - 1) = mergeText
         End If

         Return resultStr
      End Function

      ''' <summary>
      ''' 先頭の数字以外の文字と、すべての数字をつなげた文字列を返す
      ''' </summary>
      Private Function getFloorValue(ByVal arg As String) As String
         Dim isSetValue As Boolean
         Dim r As String
         r = ""

         isSetValue = False
         For i As Integer = 1 To arg.Length
            Dim c As String

            c = Mid(arg, i, 1)
            If IsNumeric(c) Then
               isSetValue = True
               r = r + c
            Else
               If Not isSetValue Then
                  r = r + c
               End If
            End If
         Next

         Return r
      End Function

      ''' <summary>
      ''' &のようなことがやりたい
      ''' </summary>
      Private Function bitsAnd(ByVal base As String, ByVal add As String) As String

         If base.Length <> add.Length Then
            If base.Length = 0 Then
               Return add
            Else
               Return base
            End If
         End If

         For i As Integer = 1 To base.Length
            If Mid(base, i, 1) = "0" Then
               Mid(base, i, 1) = Mid(add, i, 1)
            End If
         Next

         Return base
      End Function


      ''' <summary>
      ''' Adds a comma only when both parts are non-empty, and returns base unchanged when cnn is
      ''' empty. For example, "" with "A" gives "A", and "A" with "B" gives "A,B".
      ''' </summary>
      Private Function textCnn(ByVal base As String, ByVal cnn As String) As String

         Return base + If(cnn.Length > 0, If(base.Length > 0, ",", "") + cnn, "")

      End Function

      Private Function textCnn2(ByVal base As String, ByVal cnn As String) As String

         ' Skips the append when cnn already occurs anywhere in base as a substring, not only as a
         ' whole comma-separated item. So "AB" with "A" returns "AB".
         If base.IndexOf(cnn) >= 0 Then
            Return base
         End If

         Return base + If(cnn.Length > 0, If(base.Length > 0, ",", "") + cnn, "")

      End Function

   End Class

End Namespace
