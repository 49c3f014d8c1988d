' Writes the self-evaluation results for one dwelling unit into XML, with one method for each
' evaluation group: maintenance and renewal, thermal, air, light, and elderly. Each method appends
' its own child element under the caller's groupNode. It reads the room's
' EvaluationItemSelectedStates flags and then pulls values from the SelfEvaluationTable. The light
' method instead reads the unit light environment document that it finds through _document. When
' an item is not selected, the same element names are still written, mostly with empty text, so
' the XML keeps one shape whatever the selection.
Imports ZALLALOR
Imports Belsara.EnergyCalculators
Imports Belsara.Utilitys
Imports System.Xml
Imports Belsara.FixedDataObjects
Imports Belsara.ActDiagram
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.Windows

Namespace Belsara.DocumentObjects

	Partial Public Class OutputXmlDocument

#Region " 定数宣言 "

#End Region

#Region " メンバー変数宣言 "

#End Region

#Region "Private Method"

		''' <summary>
		''' Builds "iji_koushin". The 4-1 piping value is written first, then up to five floor
		''' blocks for item 4-4, then the wall/column presence. Each floor block has FLOOR, TENDAKA,
		''' BUI and NAIDAKA children, so the number of elements written does not depend on how many
		''' floors the room has.
		''' </summary>
		Private Sub selfUnitMentenance(ByVal room As ZALLALOR.DiagramRoom, ByVal st As SelfEvaluationTable, ByVal groupNode As XmlElement)
			Dim val As String = ""

			Dim flg4_4 As Boolean = False
			Dim type2 As String = ""

			Dim node As XmlElement
			' ijikanri4-1 is written whether or not item 4-4 is selected.
			node = XmlTools.AppendElement(groupNode, "iji_koushin")
			val = st.GetValue(SelfEvaluationItemKeys.維持_専用配管)
			XmlTools.AppendElement(node, "ijikanri4-1", val, True)

			'維持管理・更新4-4
			If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected = True Then

				'該当なし
				XmlTools.AppendElement(node, "RANK4_4_NASI", "0")

				'レベル4
				Dim floorcnt As Integer = room.Floors.Count
				' floorcnt decides which floor blocks are filled from the table. For example, a
				' room with two floors fills blocks 1 and 2, and blocks 3, 4 and 5 get empty
				' children.
				If floorcnt > 0 Then
					val = st.GetValue(SelfEvaluationItemKeys.更新_1階_階)
					XmlTools.AppendElement(node, "RANK4_4_1_FLOOR", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_1階_躯体天井高)
					' Thousands separators are removed, so a height shown as "2,400" is written as
					' "2400".
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_1_TENDAKA", val, True)

					val = st.GetValue(SelfEvaluationItemKeys.更新_1階_最低部位)
					' Maps the lowest-part label to a code: beam gives 1, sloped roof gives 2,
					' other gives 3, and anything else, empty included, gives 4. Sloped roof
					' matches both the one-line label and the label with a line break between its
					' two words.
					Select Case val
						Case "梁"
							val = "1"
						Case "傾斜屋根", "傾斜" & vbCrLf & "屋根"
							val = "2"
						Case "その他"
							val = "3"
						Case Else
							val = "4"
					End Select
					XmlTools.AppendElement(node, "RANK4_4_1_BUI", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_1階_内法高さ)
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_1_NAIDAKA", val, True)
				Else
					XmlTools.AppendElement(node, "RANK4_4_1_FLOOR", "", True)
					XmlTools.AppendElement(node, "RANK4_4_1_TENDAKA", "", True)
					XmlTools.AppendElement(node, "RANK4_4_1_BUI", "", True)
					XmlTools.AppendElement(node, "RANK4_4_1_NAIDAKA", "", True)

				End If
				If floorcnt > 1 Then
					val = st.GetValue(SelfEvaluationItemKeys.更新_2階_階)
					XmlTools.AppendElement(node, "RANK4_4_2_FLOOR", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_2階_躯体天井高)
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_2_TENDAKA", val, True)

					val = st.GetValue(SelfEvaluationItemKeys.更新_2階_最低部位)
					Console.Write(val)
					Select Case val
						Case "梁"
							val = "1"
						Case "傾斜屋根", "傾斜" & vbCrLf & "屋根"
							val = "2"
						Case "その他"
							val = "3"
						Case Else
							val = "4"
					End Select
					XmlTools.AppendElement(node, "RANK4_4_2_BUI", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_2階_内法高さ)
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_2_NAIDAKA", val, True)
				Else
					XmlTools.AppendElement(node, "RANK4_4_2_FLOOR", "", True)
					XmlTools.AppendElement(node, "RANK4_4_2_TENDAKA", "", True)
					XmlTools.AppendElement(node, "RANK4_4_2_BUI", "", True)
					XmlTools.AppendElement(node, "RANK4_4_2_NAIDAKA", "", True)

				End If
				If floorcnt > 2 Then
					val = st.GetValue(SelfEvaluationItemKeys.更新_3階_階)
					XmlTools.AppendElement(node, "RANK4_4_3_FLOOR", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_3階_躯体天井高)
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_3_TENDAKA", val, True)

					val = st.GetValue(SelfEvaluationItemKeys.更新_3階_最低部位)
					Select Case val
						Case "梁"
							val = "1"
						Case "傾斜屋根", "傾斜" & vbCrLf & "屋根"
							val = "2"
						Case "その他"
							val = "3"
						Case Else
							val = "4"
					End Select
					XmlTools.AppendElement(node, "RANK4_4_3_BUI", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_3階_内法高さ)
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_3_NAIDAKA", val, True)
				Else
					XmlTools.AppendElement(node, "RANK4_4_3_FLOOR", "", True)
					XmlTools.AppendElement(node, "RANK4_4_3_TENDAKA", "", True)
					XmlTools.AppendElement(node, "RANK4_4_3_BUI", "", True)
					XmlTools.AppendElement(node, "RANK4_4_3_NAIDAKA", "", True)

				End If
				If floorcnt > 3 Then
					val = st.GetValue(SelfEvaluationItemKeys.更新_4階_階)
					XmlTools.AppendElement(node, "RANK4_4_4_FLOOR", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_4階_躯体天井高)
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_4_TENDAKA", val, True)

					val = st.GetValue(SelfEvaluationItemKeys.更新_4階_最低部位)
					Select Case val
						Case "梁"
							val = "1"
						Case "傾斜屋根", "傾斜" & vbCrLf & "屋根"
							val = "2"
						Case "その他"
							val = "3"
						Case Else
							val = "4"
					End Select
					XmlTools.AppendElement(node, "RANK4_4_4_BUI", val, True)
					val = st.GetValue(SelfEvaluationItemKeys.更新_4階_内法高さ)
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_4_NAIDAKA", val, True)
				Else
					XmlTools.AppendElement(node, "RANK4_4_4_FLOOR", "", True)
					XmlTools.AppendElement(node, "RANK4_4_4_TENDAKA", "", True)
					XmlTools.AppendElement(node, "RANK4_4_4_BUI", "", True)
					XmlTools.AppendElement(node, "RANK4_4_4_NAIDAKA", "", True)

				End If
				' Floor 5 has no table keys, so FLOOR, TENDAKA and NAIDAKA are written empty. BUI
				' falls through to the Else case and becomes "4", because its input is the empty
				' string.
				If floorcnt > 4 Then
					val = ""
					XmlTools.AppendElement(node, "RANK4_4_5_FLOOR", val, True)
					val = ""
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_5_TENDAKA", val, True)

					val = ""
					Select Case val
						Case "梁"
							val = "1"
						Case "傾斜屋根", "傾斜" & vbCrLf & "屋根"
							val = "2"
						Case "その他"
							val = "3"
						Case Else
							val = "4"
					End Select
					XmlTools.AppendElement(node, "RANK4_4_5_BUI", val, True)
					val = ""
					val = Replace(val, ",", "")
					XmlTools.AppendElement(node, "RANK4_4_5_NAIDAKA", val, True)
				Else
					XmlTools.AppendElement(node, "RANK4_4_5_FLOOR", "", True)
					XmlTools.AppendElement(node, "RANK4_4_5_TENDAKA", "", True)
					XmlTools.AppendElement(node, "RANK4_4_5_BUI", "", True)
					XmlTools.AppendElement(node, "RANK4_4_5_NAIDAKA", "", True)

				End If

				' Only the first-floor wall/column entry is read. UMU is "1" for any of the three
				' listed labels. KABEHASIRA holds wall and column as two digits: both gives "11",
				' wall only gives "10", column only gives "01", and anything else gives "00" with
				' UMU "0".
				val = st.GetValue(SelfEvaluationItemKeys.更新_1階_壁柱有無)
				Select Case val
					Case "壁・柱"
						val = "1"
						type2 = "11"
					Case "壁"
						val = "1"
						type2 = "10"
					Case "柱"
						val = "1"
						type2 = "01"
					Case Else
						val = "0"
						type2 = "00"
				End Select
				XmlTools.AppendElement(node, "RANK4_4_UMU", val)
				XmlTools.AppendElement(node, "RANK4_4_KABEHASIRA", type2)


			Else
				' When 4-4 is not selected, every child is written empty in the same order as the
				' selected branch. This includes RANK4_4_NASI, which the selected branch sets to
				' "0".
				val = ""
				XmlTools.AppendElement(node, "RANK4_4_NASI", val, True)
				XmlTools.AppendElement(node, "RANK4_4_1_FLOOR", val, True)
				XmlTools.AppendElement(node, "RANK4_4_1_TENDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_1_BUI", val, True)
				XmlTools.AppendElement(node, "RANK4_4_1_NAIDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_2_FLOOR", val, True)
				XmlTools.AppendElement(node, "RANK4_4_2_TENDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_2_BUI", val, True)
				XmlTools.AppendElement(node, "RANK4_4_2_NAIDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_3_FLOOR", val, True)
				XmlTools.AppendElement(node, "RANK4_4_3_TENDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_3_BUI", val, True)
				XmlTools.AppendElement(node, "RANK4_4_3_NAIDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_4_FLOOR", val, True)
				XmlTools.AppendElement(node, "RANK4_4_4_TENDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_4_BUI", val, True)
				XmlTools.AppendElement(node, "RANK4_4_4_NAIDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_5_FLOOR", val, True)
				XmlTools.AppendElement(node, "RANK4_4_5_TENDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_5_BUI", val, True)
				XmlTools.AppendElement(node, "RANK4_4_5_NAIDAKA", val, True)
				XmlTools.AppendElement(node, "RANK4_4_UMU", val, True)
				XmlTools.AppendElement(node, "RANK4_4_KABEHASIRA", val, True)
			End If

		End Sub

		''' <summary>
		''' Builds "onnetsu". It holds a kubun value shared by items 5-1 and 5-2, plus the child
		''' groups dannetsu5-1 and energy5-2. Each group takes values from the table only when its
		''' own item is selected, and writes empty values otherwise.
		''' </summary>
		Private Sub selfUnitThermal(ByVal room As ZALLALOR.DiagramRoom, ByVal st As SelfEvaluationTable, ByVal groupNode As XmlElement)
			Dim val As String = ""

			Dim node As XmlElement
			Dim node2 As XmlElement
			Dim flg5_1 As Boolean
			Dim flg5_2 As Boolean

			node = XmlTools.AppendElement(groupNode, "onnetsu")
			flg5_1 = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_1).Selected
			flg5_2 = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_2).Selected

			' kubun is filled when either 5-1 or 5-2 is selected.
			If flg5_1 OrElse flg5_2 Then
				val = st.GetValue(SelfEvaluationItemKeys.温熱_区分)
				' Only the first character is kept, so a class value that starts with "6" is
				' written as "6". The length check keeps Substring from throwing on an empty
				' value.
				If val.Length > 0 Then
					val = val.Substring(0, 1)
				End If
			Else
				val = ""
			End If
			XmlTools.AppendElement(node, "kubun", val, True)

			'温熱環境と省エネルギー性能の向上のための対策の程度5-1
			node2 = XmlTools.AppendElement(node, "dannetsu5-1")

			' All three dannetsu5-1 values depend on flg5_1 alone.
			val = If(flg5_1, st.GetValue(SelfEvaluationItemKeys.温熱_等級), "")
			XmlTools.AppendElement(node2, "toukyu", val, True)

			val = If(flg5_1, st.GetValue(SelfEvaluationItemKeys.温熱_UA), "")
			XmlTools.AppendElement(node2, "gaihi", val, True)

			val = If(flg5_1, st.GetValue(SelfEvaluationItemKeys.温熱_ηA), "")
			XmlTools.AppendElement(node2, "reibou", val, True)

			'温熱環境と省エネルギー性能の向上のための対策の程度5-2
			node2 = XmlTools.AppendElement(node, "energy5-2")

			' Both energy5-2 values depend on flg5_2 alone.
			val = If(flg5_2, st.GetValue(SelfEvaluationItemKeys.温熱_一次エネ_等級), "")
			XmlTools.AppendElement(node2, "toukyu", val, True)

			val = If(flg5_2, st.GetValue(SelfEvaluationItemKeys.温熱_一次エネ_消費量), "")
			XmlTools.AppendElement(node2, "energy", val, True)
		End Sub

		''' <summary>
		''' Builds "kuuki" with the formaldehyde group horumu6-1 and the ventilation group kanki6-2.
		''' Each group is filled only when its own item is selected.
		''' </summary>
		Private Sub selfUnitAir(ByVal room As ZALLALOR.DiagramRoom, ByVal st As SelfEvaluationTable, ByVal groupNode As XmlElement)
			Dim val As String = ""

			Dim flg6_1 As Boolean = False
			Dim type2 As String = ""

			Dim node As XmlElement
			Dim node2 As XmlElement
			Dim flg6_1_1 As Boolean
			Dim flg6_1_2 As Boolean


			node = XmlTools.AppendElement(groupNode, "kuuki")
			node2 = Nothing
			flg6_1_1 = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_1).Selected
			' flg6_1_2 is read from item 6-2, and it is this flag that controls the kanki6-2
			' group.
			flg6_1_2 = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_2).Selected
			'空気環境の快適性6-1
			''ホルムアルデヒド対策
			node2 = XmlTools.AppendElement(node, "horumu6-1")
			' kenzai is a three-digit string with one digit per material entry, in table order:
			' "－" gives 0, and any other value, empty included, gives 1. For example, if only the
			' second entry is "－", the result is "101".
			If flg6_1_1 Then
				type2 = ""
				val = st.GetValue(SelfEvaluationItemKeys.空気_ホルム_製材等)
				type2 += If(val = "－", "0", "1")
				val = st.GetValue(SelfEvaluationItemKeys.空気_ホルム_特定建材)
				type2 += If(val = "－", "0", "1")
				val = st.GetValue(SelfEvaluationItemKeys.空気_ホルム_その他)
				type2 += If(val = "－", "0", "1")
				XmlTools.AppendElement(node2, "kenzai", type2)
				val = st.GetValue(SelfEvaluationItemKeys.空気_ホルム_内装)
				' A non-numeric entry is written as "0" instead of being passed through.
				val = If(IsNumeric(val), val, "0")
				XmlTools.AppendElement(node2, "naisou", val, True)
				val = st.GetValue(SelfEvaluationItemKeys.空気_ホルム_天井裏等)
				val = If(IsNumeric(val), val, "0")
				' In the unselected case below, all three children are empty strings. That differs
				' from the selected case, which would write "0" for a non-numeric entry.
				XmlTools.AppendElement(node2, "tenjyouura", val, True)
			Else
				XmlTools.AppendElement(node2, "kenzai", "", True)
				XmlTools.AppendElement(node2, "naisou", "", True)
				XmlTools.AppendElement(node2, "tenjyouura", "", True)
			End If
			''換気対策
			node2 = XmlTools.AppendElement(node, "kanki6-2")
			If flg6_1_2 Then
				'居室
				val = st.GetValue(SelfEvaluationItemKeys.空気_換気_居室_その他)
				type2 = st.GetValue(SelfEvaluationItemKeys.空気_換気_居室_機械換気)
				type2 = If(type2 <> "", "1", If(val <> "", "0", ""))
				XmlTools.AppendElement(node2, "air_kanki", type2, True)
				XmlTools.AppendElement(node2, "air_kanki_other", val, True)
				' 便所
				Dim air_tl_mc As String = "0"
				Dim air_tl_wd As String = "0"
				Dim ToireMC As String
				Dim tempType As String
				' The same pattern runs for the toilet, bath and kitchen, reusing ToireMC and
				' tempType. *_not is "1" when the mechanical entry equals _notApplicable. *_mc is
				' "1" when the mechanical entry is "○". *_wd is "1" when the window entry is "○".
				' All three start at "0".
				ToireMC = st.GetValue(SelfEvaluationItemKeys.空気_換気_便所_機械換気)
				tempType = st.GetValue(SelfEvaluationItemKeys.空気_換気_便所_窓)
				type2 = "0"
				If ToireMC = _notApplicable Then
					type2 = "1"
				End If
				If ToireMC = "○" Then
					air_tl_mc = "1"
				End If
				If tempType = "○" Then
					air_tl_wd = "1"
				End If
				XmlTools.AppendElement(node2, "air_tl_not", type2, True)

				' 浴室
				Dim air_bt_mc As String = "0"
				Dim air_bt_wd As String = "0"
				ToireMC = st.GetValue(SelfEvaluationItemKeys.空気_換気_浴室_機械換気)
				tempType = st.GetValue(SelfEvaluationItemKeys.空気_換気_浴室_窓)
				type2 = "0"
				If ToireMC = _notApplicable Then
					type2 = "1"
				End If
				If ToireMC = "○" Then
					air_bt_mc = "1"
				End If
				If tempType = "○" Then
					air_bt_wd = "1"
				End If
				XmlTools.AppendElement(node2, "air_bt_not", type2, True)

				' 台所
				Dim air_kc_mc As String = "0"
				Dim air_kc_wd As String = "0"
				ToireMC = st.GetValue(SelfEvaluationItemKeys.空気_換気_台所_機械換気)
				tempType = st.GetValue(SelfEvaluationItemKeys.空気_換気_台所_窓)
				type2 = "0"
				If ToireMC = _notApplicable Then
					type2 = "1"
				End If
				If ToireMC = "○" Then
					air_kc_mc = "1"
				End If
				If tempType = "○" Then
					air_kc_wd = "1"
				End If
				XmlTools.AppendElement(node2, "air_kc_not", type2, True)
				' The mc/wd flags are held in locals and written only after all three *_not
				' elements. So the children come in this order: air_kanki, air_kanki_other, the
				' three *_not, then the mc/wd pairs for toilet, bath and kitchen. The unselected
				' branch writes the same order.
				XmlTools.AppendElement(node2, "air_tl_mc", air_tl_mc, True)
				XmlTools.AppendElement(node2, "air_tl_wd", air_tl_wd, True)
				XmlTools.AppendElement(node2, "air_bt_mc", air_bt_mc, True)
				XmlTools.AppendElement(node2, "air_bt_wd", air_bt_wd, True)
				XmlTools.AppendElement(node2, "air_kc_mc", air_kc_mc, True)
				XmlTools.AppendElement(node2, "air_kc_wd", air_kc_wd, True)
			Else
				' When 6-2 is not selected, every ventilation child is empty, not "0".
				type2 = ""
				XmlTools.AppendElement(node2, "air_kanki", type2, True)
				XmlTools.AppendElement(node2, "air_kanki_other", type2, True)
				XmlTools.AppendElement(node2, "air_tl_not", type2, True)
				XmlTools.AppendElement(node2, "air_bt_not", type2, True)
				XmlTools.AppendElement(node2, "air_kc_not", type2, True)
				XmlTools.AppendElement(node2, "air_tl_mc", type2, True)
				XmlTools.AppendElement(node2, "air_tl_wd", type2, True)
				XmlTools.AppendElement(node2, "air_bt_mc", type2, True)
				XmlTools.AppendElement(node2, "air_bt_wd", type2, True)
				XmlTools.AppendElement(node2, "air_kc_mc", type2, True)
				XmlTools.AppendElement(node2, "air_kc_wd", type2, True)
			End If
		End Sub

		''' <summary>
		''' Builds "hikari_shi" from the unit light environment, not from the self-evaluation table.
		''' It writes the simple opening ratio as tanjyun7-1, and the opening ratio for north, east,
		''' south, west and straight up in houi7-2.
		''' </summary>
		Private Sub selfUnitLight(ByVal room As ZALLALOR.DiagramRoom, ByVal groupNode As XmlElement)
			Dim val As String = ""

			Dim node As XmlElement
			Dim node2 As XmlElement = Nothing

			Dim flg7_1 As Boolean
			node = XmlTools.AppendElement(groupNode, "hikari_shi")
			node2 = Nothing
			flg7_1 = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected
			If flg7_1 = True Then
				' FindRoom can return Nothing for this room. In that case the same elements are
				' written empty, exactly as when 7-1 is not selected.
				Dim grp As Group = Me._document.UnitLightEnvironment.FindRoom(room)
				If Not grp Is Nothing Then
					' PrintingFlg is set on the found group's document before it is activated and
					' its values are read, and it is set back to False once the five ratios are
					' written. Any change here should keep that bracketing.
					grp.Document.UnitLightEnvironment.PrintingFlg = True
					grp.Activate()
					With grp.Document.UnitLightEnvironment
						' The values are read through grp.Document, which belongs to the group
						' found for the room, rather than directly through _document.
						val = .GetValue(DocumentUnitLightEnvironmentKeys.単純開口率_表示値_計算結果)
						XmlTools.AppendElement(node, "tanjyun7-1", val, True)
						node2 = XmlTools.AppendElement(node, "houi7-2")
						val = .GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_北_表示値_計算結果)
						XmlTools.AppendElement(node2, "kita", val, True)
						val = .GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_東_表示値_計算結果)
						XmlTools.AppendElement(node2, "higashi", val, True)
						val = .GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_南_表示値_計算結果)
						XmlTools.AppendElement(node2, "minami", val, True)
						val = .GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_西_表示値_計算結果)
						XmlTools.AppendElement(node2, "nishi", val, True)
						val = .GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_真上_表示値_計算結果)
						XmlTools.AppendElement(node2, "maue", val, True)
					End With
					grp.Document.UnitLightEnvironment.PrintingFlg = False
				Else
					XmlTools.AppendElement(node, "tanjyun7-1", "", True)
					node2 = XmlTools.AppendElement(node, "houi7-2")
					XmlTools.AppendElement(node2, "kita", "", True)
					XmlTools.AppendElement(node2, "higashi", "", True)
					XmlTools.AppendElement(node2, "minami", "", True)
					XmlTools.AppendElement(node2, "nishi", "", True)
					XmlTools.AppendElement(node2, "maue", "", True)
				End If
			Else
				XmlTools.AppendElement(node, "tanjyun7-1", "", True)
				node2 = XmlTools.AppendElement(node, "houi7-2")
				XmlTools.AppendElement(node2, "kita", "", True)
				XmlTools.AppendElement(node2, "higashi", "", True)
				XmlTools.AppendElement(node2, "minami", "", True)
				XmlTools.AppendElement(node2, "nishi", "", True)
				XmlTools.AppendElement(node2, "maue", "", True)
			End If
		End Sub

		''' <summary>
		''' Builds "koureisya". RANK9_1 takes the private-area value when 9-1 is selected, and
		''' RANK9_2 takes the common-area value when 9-2 is selected.
		''' </summary>
		Private Sub selfUnitOld(ByVal room As ZALLALOR.DiagramRoom, ByVal st As SelfEvaluationTable, ByVal groupNode As XmlElement)
			Dim val As String = ""

			Dim node As XmlElement

			Dim flg9_1 As Boolean
			Dim flg9_2 As Boolean

			flg9_1 = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.高齢9_1).Selected
			flg9_2 = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.高齢9_2).Selected
			node = XmlTools.AppendElement(groupNode, "koureisya")
			val = If(flg9_1, st.GetValue(SelfEvaluationItemKeys.高齢者_専用), "")
			XmlTools.AppendElement(node, "RANK9_1", val, True)
			val = If(flg9_2, st.GetValue(SelfEvaluationItemKeys.高齢者_共用), "")
			' IsNumeric returns False for an empty string. So when 9-2 is not selected, or its
			' entry is not a number, RANK9_2 is written as "0". RANK9_1 stays empty when 9-1 is
			' not selected.
			val = If(IsNumeric(val), val, "0")
			XmlTools.AppendElement(node, "RANK9_2", val, True)
		End Sub

#End Region

	End Class

End Namespace
