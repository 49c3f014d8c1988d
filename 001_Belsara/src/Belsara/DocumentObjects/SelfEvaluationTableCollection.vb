' Builds one self-evaluation table per valid unit room and fills its cells from the document's
' per-topic evaluation objects. The sections are fire, maintenance and renewal, thermal, air,
' light, elderly care, security, sound and long-term use. Refresh clears the collection and adds a
' table for each room. It then calls every Refresh section for that table, and each section first
' writes default cell text and then overwrites it from the group that FindRoom returns for the
' room. After all tables are filled, DerivationType compares tables that share a plan type name
' and gives rooms with differing results numbered derived names. Import and Find copy tables from
' another collection and look tables up by room key.
Imports System.Collections.Generic
Imports Belsara.BaseCollections
Imports Belsara.Utilitys
Imports Belsara.FixedDataObjects
Imports Belsara.FixedDataObjects.Errors
Imports ZALLALOR
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjects.DocumentUnitEntranceFire


#Region " SelfEvaluationTableCollection "

Namespace Belsara.DocumentObjects

''' <summary>
''' Holds the three display strings every section uses: the unchecked dash is the default written
''' before any data is read, the check mark marks a selected option, and the not-applicable text
''' contains a line break, which one escape cell strips.
''' </summary>
Public Class SelfEvaluationTableCollection
	Inherits DocumentDataCountKeyCollectionBase(Of SelfEvaluationTableCollection, SelfEvaluationTable)

	''' <summary>評価対象外を表す文字列</summary>
	Private Const _notApplicable As String = "該当" & vbCrLf & "なし"
	''' <summary>実施を表す文字列</summary>
	Private Const _checkedValue As String = "○"
	''' <summary>不実施を表す文字列</summary>
	Private Const _unCheckedValue As String = "－"


#Region " インスタンス作成 "

	''' <summary>
	''' The document passed here becomes the Document that every Refresh section reads its
	''' evaluation objects from.
	''' </summary>
	Public Sub New(ByVal document As Document)
		MyBase.New(document)
	End Sub

	''' <summary>
	''' Clears this collection first, so after the call it holds only the source's tables. Each
	''' table is recreated with the source key and text and then imports the source table's
	''' contents.
	''' </summary>
	Public Overrides Sub Import(ByVal collection As SelfEvaluationTableCollection)

		Me.Clear()

		For Each st As Belsara.DocumentObjects.SelfEvaluationTable In collection
			Dim obj As Belsara.DocumentObjects.SelfEvaluationTable = Me.Add(st.Key, st.Text)
			obj.Import(st)
		Next

	End Sub

	''' <summary>
	''' Linear search matching on Room.Key, not on object identity, so a different DiagramRoom
	''' instance with the same key still finds its table. Returns Nothing for a Nothing room, for no
	''' match, or when only tables without a Room exist; the first match wins.
	''' </summary>
	Public Function Find(ByVal room As ZALLALOR.DiagramRoom) As SelfEvaluationTable

		Dim result As SelfEvaluationTable = Nothing

		If room IsNot Nothing Then
			For Each st As SelfEvaluationTable In Me
				If st.Room IsNot Nothing Then
					If st.Room.Key = room.Key Then
						result = st
						Exit For
					End If
				End If
			Next
		End If

		Return result
	End Function

	''' <summary>
	''' Rebuilds every table from scratch. Nothing happens once Document.Properties.Evaluated is
	''' True, so evaluated documents keep their existing tables and derived names.
	''' </summary>
	Public Sub Refresh()

		If Document.Properties.Evaluated = True Then Exit Sub

		' Clearing drops all tables and their cell values; each one is recreated below from
		' current document data.
		Me.Clear()

		' Resets the derived name on every room, including rooms the valid-unit filter below
		' leaves out, so no room keeps a name from an earlier run.
		For Each r As DiagramRoom In Document.DiagramRoot.Rooms
			r.DerivedPlanTypeName = ""
		Next

		' The sections run in a fixed order, each writing its own cells on the same table. Room
		' must be assigned before them because each one looks up the room's group with st.Room.
		For Each room As DiagramRoom In Document.DiagramRoot.Rooms.ToValidUnitsEx()
			Dim st As SelfEvaluationTable = Me.Add()
			st.Room = room
			RefreshFire(st)
			RefreshMaintenanceAndRenewal(st)
			RefreshThermal(st)
			RefreshAir(st)
			RefreshLightEnvironment(st)
			RefreshOldPerson(st)
			RefreshSecurity(st)
			RefreshSound(st)
			RefreshLongTerm(st)
		Next

		' Runs last because it compares the fully filled tables; running it earlier would compare
		' tables still holding defaults.
		DerivationType()

	End Sub

	''' <summary>
	''' Groups tables by the room's PlanTypeName and compares their st(vbTab) strings. If all tables
	''' of a plan type give the same string, every room keeps the plain name. Otherwise each
	''' distinct string gets a number in order of first appearance. Example: tables A, B, C, D of
	''' plan "P" with strings x, x, y, z give A and B "P(1)", C "P(2)", D "P(3)".
	''' </summary>
	Private Sub DerivationType()

		' Tracks tables already named, either as the outer table or as a match found in an inner
		' pass, so no table is named twice.
		Dim _processedList As New List(Of SelfEvaluationTable)

		For Each st As SelfEvaluationTable In Me
			If _processedList.Contains(st) = True Then Continue For
			_processedList.Add(st)
			' Rooms without a plan type get an empty derived name and are never compared with
			' others.
			If st.Room.PlanTypeName = "" Then
				st.Room.DerivedPlanTypeName = ""
				Continue For
			End If
			Dim baseName As String = st.Room.PlanTypeName
			st.Room.DerivedPlanTypeName = st.Room.PlanTypeName

			' Maps each distinct comparison string seen for this plan type to the first table that
			' had it. The stored table is read later, so renaming st also changes what later
			' matches copy.
			Dim dic As New Dictionary(Of String, SelfEvaluationTable)
			dic.Add(st(vbTab), st)
			Dim cnt As Integer = 0
			For Each obj As SelfEvaluationTable In Me
				' Skipping processed tables restricts the inner pass to tables after st that no
				' earlier pass has already named.
				If obj Is st Then Continue For
				If _processedList.Contains(obj) = True Then Continue For

				If obj.Room.PlanTypeName = baseName Then
					Dim chkKey As String = obj(vbTab)
					' A string already seen means the same result as an earlier table, so the room
					' copies that table's current derived name, for example "P" or "P(1)".
					If dic.ContainsKey(chkKey) = True Then
						obj.Room.DerivedPlanTypeName = dic(chkKey).Room.DerivedPlanTypeName
					Else
						' On the first differing string, st itself stops being plain "P" and
						' becomes "P(1)". Tables already matched to st's string in this pass were
						' given plain "P", so the loop below renames them to "P(1)" as well.
						If cnt = 0 Then
							cnt += 1
							st.Room.DerivedPlanTypeName = CreateDerivedPlanTypeName(baseName, cnt)
							For Each obj2 As SelfEvaluationTable In _processedList
								If obj2 Is st Then Continue For
								If obj2.Room.PlanTypeName = baseName Then
									If obj2(vbTab) = st(vbTab) Then
										obj2.Room.DerivedPlanTypeName = st.Room.DerivedPlanTypeName
									End If
								End If
							Next
						End If
						' cnt counts distinct strings, so the new string gets the next number: 2
						' after st's 1, then 3, and so on.
						cnt += 1
						obj.Room.DerivedPlanTypeName = CreateDerivedPlanTypeName(baseName, cnt)
						dic.Add(chkKey, obj)
					End If
					' Marking the match here stops the outer loop from starting a new pass at it.
					_processedList.Add(obj)
				End If
			Next
		Next

		' Called once after every derived name has been set.
		Root.ActiveDocument.DiagramRoot.Rooms.RefreshDrawingObject()

	End Sub

	''' <summary>
	''' Appends the number in parentheses, e.g. ("P", 2) gives "P(2)".
	''' </summary>
	Private Function CreateDerivedPlanTypeName(ByVal basePlanTypeName As String, ByVal number As Integer) As String
		Return basePlanTypeName & "(" & number.ToString & ")"
	End Function

#End Region

#Region " 防火関連の評価反映 "

	''' <summary>
	''' Each fire item starts as the unchecked dash and changes only when the matching evaluation
	''' object has a group for this room. That gives the repeated pattern FindRoom, set PrintingFlg,
	''' Activate, read, clear PrintingFlg. A room with no group, or with a grade of 0 or less, keeps
	''' the dash.
	''' </summary>
	Private Sub RefreshFire(ByVal st As SelfEvaluationTable)

		Dim unit As Document = Me.Document

		'【火災 - 感知警報】
		'■自住戸用
		Dim PrimaryObj As DocumentUnitFireSensorAlarm = unit.UnitFireSensorAlarm
		'初期値
		st.SetValue(SelfEvaluationItemKeys.火災_感知警報_自住戸, _unCheckedValue)

		' The reads below come after Activate, so they are made with this room's group activated;
		' keep them after it.
		Dim primaryGroup As Group = PrimaryObj.FindRoom(st.Room)
		If primaryGroup IsNot Nothing Then
			PrimaryObj.PrintingFlg = True
			primaryGroup.Activate()

			' A grade of 0 or less leaves the dash. A positive grade is written using GetValue,
			' the stored text, rather than the integer.
			Dim lvNum As Integer = PrimaryObj.GetIntValue(DocumentUnitFireAlarmKeys.等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.火災_感知警報_自住戸, PrimaryObj.GetValue(DocumentUnitFireAlarmKeys.等級))
			End If
			PrimaryObj.PrintingFlg = False
		End If
		PrimaryObj = Nothing

		'■自住戸以外共用
		Dim OtherObj As DocumentUnitFireSensorAlarmOther = unit.UnitFireSensorAlarmOther
		'初期値
		st.SetValue(SelfEvaluationItemKeys.火災_感知警報_他住戸, _unCheckedValue)

		Dim otherGroup As Group = OtherObj.FindRoom(st.Room)
		If otherGroup IsNot Nothing Then
			OtherObj.PrintingFlg = True
			otherGroup.Activate()

			' The not-applicable flag takes precedence over the grade, so a grade stored together
			' with that flag is not shown.
			If OtherObj.GetBoolValue(DocumentUnitFireAlarmOtherKeys.該当なし) = True Then
				st.SetValue(SelfEvaluationItemKeys.火災_感知警報_他住戸, _notApplicable)
			Else
				Dim lvNum As Integer = OtherObj.GetIntValue(DocumentUnitFireAlarmOtherKeys.等級)
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.火災_感知警報_他住戸, OtherObj.GetValue(DocumentUnitFireAlarmOtherKeys.等級))
				End If
			End If

			OtherObj.PrintingFlg = False
		End If
		OtherObj = Nothing

		'------------------------------------------------------------------------
		'【火災 - 避難】
		'■排煙
		Dim SmokeObj As DocumentUnitFireSafetySmoke = unit.UnitFireSafetySmoke
		'初期値
		st.SetValue(SelfEvaluationItemKeys.火災_避難_排煙形式, _unCheckedValue)

		Dim smokeGroup As Group = SmokeObj.FindRoom(st.Room)
		If smokeGroup IsNot Nothing Then
			SmokeObj.PrintingFlg = True
			smokeGroup.Activate()

			' The smoke types are tested in a fixed order and the first True flag decides the
			' text. If no flag is set, lvStr stays empty and the dash remains.
			If SmokeObj.GetBoolValue(DocumentUnitFireSafetySmokeKeys.該当なし) = True Then
				st.SetValue(SelfEvaluationItemKeys.火災_避難_排煙形式, _notApplicable)
			Else
				Dim lvStr As String = ""

				'各バルコニーの区分  
				If SmokeObj.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_開放型廊下) = True Then
					lvStr = "開放" & vbCrLf & "廊下"
				ElseIf SmokeObj.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_一般) = True Then
					lvStr = "機械" & vbCrLf & "排煙"
				ElseIf SmokeObj.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_加圧式) = True Then
					lvStr = "加圧" & vbCrLf & "排煙"
				ElseIf SmokeObj.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_自然排煙) = True Then
					lvStr = "自然" & vbCrLf & "排煙"
				ElseIf SmokeObj.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_その他) = True Then
					lvStr = "その他"
				End If

				If lvStr.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.火災_避難_排煙形式, lvStr)
				End If
			End If

			SmokeObj.PrintingFlg = False
		End If

		SmokeObj = Nothing

		'■平面
		Dim ShapeObj As DocumentUnitFireSafetyShape = unit.UnitFireSafetyShape
		'初期値
		st.SetValue(SelfEvaluationItemKeys.火災_避難_平面形状, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.火災_避難_耐火等級, _unCheckedValue)

		Dim shapeGroup As Group = ShapeObj.FindRoom(st.Room)
		If shapeGroup IsNot Nothing Then
			ShapeObj.PrintingFlg = True

			shapeGroup.Activate()

			' Not applicable fills both the shape cell and the fire-resistance grade cell, because
			' both come from the same object.
			If ShapeObj.GetBoolValue(DocumentUnitFireSafetyShapeKeys.該当なし) = True Then
				st.SetValue(SelfEvaluationItemKeys.火災_避難_平面形状, _notApplicable)
				st.SetValue(SelfEvaluationItemKeys.火災_避難_耐火等級, _notApplicable)
			Else
				Dim lvStr As String = ""

				'各バルコニーの区分
				If ShapeObj.GetBoolValue(DocumentUnitFireSafetyShapeKeys.平面形状_通常の歩行経路による2方向へ避難可) = True Then
					lvStr = "2方向" & vbCrLf & "避難"
				ElseIf ShapeObj.GetBoolValue(DocumentUnitFireSafetyShapeKeys.平面形状_直通階段との間に他住戸なし) = True Then
					lvStr = "他住戸" & vbCrLf & "等なし"
				ElseIf ShapeObj.GetBoolValue(DocumentUnitFireSafetyShapeKeys.平面形状_その他) = True Then
					lvStr = "その他"
				End If

				If lvStr.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.火災_避難_平面形状, lvStr)
				End If

				'耐火等級
				Dim lvNum As Integer = ShapeObj.GetIntValue(DocumentUnitFireSafetyShapeKeys.耐火等級)
				' The grade is written as the integer's text. The else branch writes the dash
				' again, so a non-positive grade always ends as the dash.
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.火災_避難_耐火等級, lvNum.ToString)
				Else
					st.SetValue(SelfEvaluationItemKeys.火災_避難_耐火等級, _unCheckedValue)
				End If
			End If

			ShapeObj.PrintingFlg = False
		End If

		ShapeObj = Nothing

		'-----------------------------------------
		'【火災 - 脱出】
		Dim EscapeObj As DocumentUnitFireEscape = unit.UnitFireEscape
		'初期値
		st.SetValue(SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.火災_脱出_避難器具, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.火災_脱出_その他, _unCheckedValue)


		' The escape section writes four cells, all defaulting to the dash. Not applicable sets
		' all four, and the other cells are decided independently from their own flags.
		Dim escapeGroup As Group = EscapeObj.FindRoom(st.Room)
		If escapeGroup IsNot Nothing Then
			EscapeObj.PrintingFlg = True
			escapeGroup.Activate()
			If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.該当なし) = True Then
				st.SetValue(SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, _notApplicable)
				st.SetValue(SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, _notApplicable)
				st.SetValue(SelfEvaluationItemKeys.火災_脱出_避難器具, _notApplicable)
				' The "other" cell receives the not-applicable text with its line break removed,
				' so it shows on one line.
				st.SetValue(SelfEvaluationItemKeys.火災_脱出_その他, _notApplicable.Replace(vbCrLf, ""))
			Else
				'直通階段に通じるバルコニー
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_直通階段に通ずるバルコニー) = True Then
					st.SetValue(SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, _checkedValue)
				Else
					st.SetValue(SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, _unCheckedValue)
				End If

				'隣戸に通じるバルコニー
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_隣戸に通ずるバルコニー) = True Then
					st.SetValue(SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, _checkedValue)
				Else
					st.SetValue(SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, _unCheckedValue)
				End If

				'避難器具
				Dim kiguStr As String = ""
				' Equipment names are joined in this fixed order, with a line break before each
				' name except the first. For example, rope plus slide gives the rope text, a line
				' break, then the slide text. No flags leaves the dash.
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難ロープ) = True Then kiguStr = "ロープ"
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難はしご) = True Then kiguStr &= If(kiguStr.Length > 0, vbCrLf, "") & "はしご"
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_滑り台) = True Then kiguStr &= If(kiguStr.Length > 0, vbCrLf, "") & "滑り台"
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難用タラップ) = True Then kiguStr &= If(kiguStr.Length > 0, vbCrLf, "") & "タラップ"
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難橋) = True Then kiguStr &= If(kiguStr.Length > 0, vbCrLf, "") & "避難橋"
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_滑り棒) = True Then kiguStr &= If(kiguStr.Length > 0, vbCrLf, "") & "滑り棒"
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_緩降機) = True Then kiguStr &= If(kiguStr.Length > 0, vbCrLf, "") & "緩降機"
				If EscapeObj.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_救助袋) = True Then kiguStr &= If(kiguStr.Length > 0, vbCrLf, "") & "救助袋"

				If kiguStr.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.火災_脱出_避難器具, kiguStr)
				End If

				'その他
				Dim otherStr As String = EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容1)
				' Free-text entries 1 to 5 are joined with line breaks, and empty entries are
				' skipped. If entry 1 is empty and entry 3 is filled, the result starts with entry
				' 3 without a leading break.
				If EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容2).Length > 0 Then otherStr &= If(otherStr.Length > 0, vbCrLf, "") & EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容2)
				If EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容3).Length > 0 Then otherStr &= If(otherStr.Length > 0, vbCrLf, "") & EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容3)
				If EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容4).Length > 0 Then otherStr &= If(otherStr.Length > 0, vbCrLf, "") & EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容4)
				If EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容5).Length > 0 Then otherStr &= If(otherStr.Length > 0, vbCrLf, "") & EscapeObj.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容5)

				If otherStr.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.火災_脱出_その他, otherStr)
				End If
			End If
			EscapeObj.PrintingFlg = False
		End If

		EscapeObj = Nothing

		'-----------------------------------------
		'【火災 - 耐火等級】
		Dim RankObj As DocumentUnitFireRank = unit.UnitFireRank
		'初期値
		st.SetValue(SelfEvaluationItemKeys.火災_耐火等級, _unCheckedValue)

		' Combines the partition wall grade and the floor grade into one cell, with either side
		' set to 0 when flagged not applicable.
		Dim raringGroup As Group = RankObj.FindRoom(st.Room)
		If raringGroup IsNot Nothing Then
			RankObj.PrintingFlg = True
			raringGroup.Activate()

			Dim attackLevel As Integer = RankObj.GetIntValue(DocumentUnitFireRankKeys.界壁_等級)
			If RankObj.GetBoolValue(DocumentUnitFireRankKeys.界壁_該当なし) = True Then
				attackLevel = 0
			End If

			Dim ceillLevel As Integer = RankObj.GetIntValue(DocumentUnitFireRankKeys.界床_等級)

			If RankObj.GetBoolValue(DocumentUnitFireRankKeys.界床_該当なし) = True Then
				ceillLevel = 0
			End If

			' With both grades set, the lower one is shown: wall 3, floor 2 gives 2. With only one
			' set, that one is shown: wall 0, floor 3 gives 3, and wall 2, floor 0 keeps 2.
			If attackLevel = 0 And ceillLevel > 0 Then
				attackLevel = ceillLevel
			ElseIf attackLevel <> 0 And ceillLevel <> 0 Then
				attackLevel = Math.Min(attackLevel, ceillLevel)
			End If

			If attackLevel > 0 Then
				st.SetValue(SelfEvaluationItemKeys.火災_耐火等級, attackLevel.ToString)
			Else
				' Not-applicable text appears only when both sides are flagged. A zero result any
				' other way keeps the dash.
				If RankObj.GetBoolValue(DocumentUnitFireRankKeys.界壁_該当なし) = True And RankObj.GetBoolValue(DocumentUnitFireRankKeys.界床_該当なし) = True Then
					st.SetValue(SelfEvaluationItemKeys.火災_耐火等級, _notApplicable)
				End If
			End If

			RankObj.PrintingFlg = False
		End If

		RankObj = Nothing

	End Sub

#End Region

#Region " ４－１５　維持・ 管理関連 "

	''' <summary>
	''' Fills the maintenance grade cell and the renewal cells for each floor. Renewal cell keys are
	''' computed as the floor-1 key plus 更新_フロアオフセット times the floor index. Renewal data is not
	''' looked up with FindRoom; it is matched through a list of room keys stored with each design
	''' entry.
	''' </summary>
	Private Sub RefreshMaintenanceAndRenewal(ByVal st As SelfEvaluationTable)

		Dim unit As Document = Me.Document

		'【維持】
		Dim MainObj As DocumentUnitMaintenance = unit.UnitMaintenance
		'初期値
		st.SetValue(SelfEvaluationItemKeys.維持_専用配管, _unCheckedValue)

		Dim mainGroup As Group = MainObj.FindRoom(st.Room)
		If mainGroup IsNot Nothing Then
			MainObj.PrintingFlg = True

			mainGroup.Activate()

			Dim lvNum As Integer = MainObj.GetIntValue(DocumentUnitMaintenanceKeys.等級)

			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.維持_専用配管, lvNum.ToString)
			End If

			MainObj.PrintingFlg = False
		End If

		MainObj = Nothing

		'------------------------------------------------------------------------
		'【更新】
		Dim RenObj As DocumentUnitRenewal = unit.UnitRenewal

		' Resets all five renewal cells for every floor the room spans. For s = 2 the key is
		' 更新_1階_階 + 2 × 更新_フロアオフセット.
		For s As Integer = 0 To st.Room.Floors.Count - 1
			st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_階 + (SelfEvaluationItemKeys.更新_フロアオフセット * s)), SelfEvaluationItemKeys), _unCheckedValue)
			st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_躯体天井高 + (SelfEvaluationItemKeys.更新_フロアオフセット * s)), SelfEvaluationItemKeys), _unCheckedValue)
			st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_最低部位 + (SelfEvaluationItemKeys.更新_フロアオフセット * s)), SelfEvaluationItemKeys), _unCheckedValue)
			st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_内法高さ + (SelfEvaluationItemKeys.更新_フロアオフセット * s)), SelfEvaluationItemKeys), _unCheckedValue)
			st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_壁柱有無 + (SelfEvaluationItemKeys.更新_フロアオフセット * s)), SelfEvaluationItemKeys), _unCheckedValue)
		Next

		' The number of design entries stored in the renewal object. Each entry is addressed
		' through GetDataKey(idx, ...).
		Dim cnt As Integer = RenObj.GetIntValue(DocumentUnitRenewalKeys.設計内容数)

		For idx As Integer = 0 To cnt - 1

			Dim flg As Boolean = False
			'住戸の照合
			Dim unitValue As String = RenObj.GetValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.住戸Key))
			' The entry's room list is comma-separated integer keys, and parts that do not parse
			' are skipped. For example, "3,7,x" matches a room whose Key is 7.
			Dim sp() As String = unitValue.Split(","c)
			For n As Integer = 0 To sp.Count - 1
				Dim _ky As Integer = 0
				If Integer.TryParse(sp(n), _ky) = True Then
					If st.Room.Key = _ky Then
						flg = True
						Exit For
					End If
				End If
			Next

			If flg = True Then
				' Only the first matching entry is used; the Exit For below ignores later entries
				' that list the same room. floorCnt comes from the entry, not from the room's
				' floor count.
				Dim floorCnt As Integer = RenObj.GetIntValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.層数))

				'重複する階のindex取得
				Dim _maxKey As Integer = Integer.MinValue
				' Finds the highest floor IndexOf among the room's floors, starting from
				' Integer.MinValue. Floor labels are counted down from it.
				For n As Integer = 0 To st.Room.Floors.Count - 1
					Dim _chkIndex As Integer = st.Room.Floors(n).IndexOf
					If _chkIndex > _maxKey Then
						_maxKey = _chkIndex
					End If
				Next

				'------------------------------------------------
				'対象が決定
				For n As Integer = 0 To floorCnt - 1
					st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_躯体天井高 + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), _unCheckedValue)
					st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_最低部位 + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), _unCheckedValue)
					st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_内法高さ + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), _unCheckedValue)
					st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_壁柱有無 + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), _unCheckedValue)

					'階数
					Dim flStr As String = ""
					' A single-floor entry shows the dash instead of a floor name. Otherwise n = 0
					' takes the floor at _maxKey, n = 1 the floor below it, and so on. For a room
					' on floors 4 and 5 with two floors, n = 0 is labeled from floor 5 and n = 1
					' from floor 4.
					If floorCnt = 1 Then
						flStr = _unCheckedValue
					Else
						flStr = Document.DiagramRoot.Floors.ItemAt(_maxKey - n).Text
					End If
					st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_階 + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), flStr)

					'対象階の天井高（躯体高さ）
					Dim height As Integer = RenObj.GetIntValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.躯体天井高_表示値, n))

					' Positive heights are shown with thousands grouping, e.g. 2450 becomes
					' "2,450". Zero or less keeps the dash.
					If height > 0 Then
						st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_躯体天井高 + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), height.ToString("#,###"))
					End If

					Dim frameHeight As Integer = RenObj.GetIntValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.躯体天井高_表示値, n))
					Dim innerHeight As Integer = RenObj.GetIntValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.最低部室_内法高さ_表示値, n))

					' When the frame height equals the inner height, the lowest-part cell and the
					' inner-height cell are left as the dash.
					Dim nonDisp As Boolean = False
					If frameHeight = innerHeight Then nonDisp = True

					'躯体部位の天井高部位（最低部室_部位）
					If nonDisp = False Then
						Dim partStr As String = ""
						If RenObj.GetBoolValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.最低部室_部位_梁, n)) = True Then
							partStr = "梁"
						ElseIf RenObj.GetBoolValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根, n)) = True Then
							partStr = "傾斜" & vbCrLf & "屋根"
						ElseIf RenObj.GetBoolValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.最低部室_部位_その他, n)) = True Then
							partStr = "その他"
						End If

						If partStr.Length > 0 Then
							st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_最低部位 + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), partStr)
						End If

						'内法高さ（最低部室_内法高さ）
						Dim iHeight As Integer = RenObj.GetIntValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.最低部室_内法高さ_表示値, n))

						If iHeight > 0 Then
							st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_内法高さ + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), iHeight.ToString)
						End If
					End If

					'可動の有無（住戸専用部_壁の有無、柱の有無）
					Dim move As String = ""

					' Wall and column flags combine into one cell. Both set gives the wall text, a
					' middle dot, then the column text. Neither set keeps the dash.
					If RenObj.GetBoolValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.住戸専用部_壁の有無, n)) = True Then
						move &= "壁"
					End If
					If RenObj.GetBoolValue(RenObj.GetDataKey(idx, DocumentUnitRenewalKeys.住戸専用部_柱の有無, n)) = True Then
						If move.Length > 0 Then move &= "・"
						move &= "柱"
					End If

					If move.Length > 0 Then
						st.SetValue(CType((SelfEvaluationItemKeys.更新_1階_壁柱有無 + (SelfEvaluationItemKeys.更新_フロアオフセット * n)), SelfEvaluationItemKeys), move)

					End If
				Next

				' Stops at the first entry that lists this room.
				Exit For
			End If
		Next

		RenObj = Nothing

	End Sub

#End Region

#Region " ４－１６　温熱"

	''' <summary>
	''' Region, grade and UA/ηA values come from the insulation object. The primary energy object
	''' supplies its own grade and consumption, and it supplies the region only when the insulation
	''' group gave none. C地域区分 carries the region between the two blocks.
	''' </summary>
	Private Sub RefreshThermal(ByVal st As SelfEvaluationTable)

		Dim unit As Document = Me.Document

		'ＵA値等級
		Dim UaObj As DocumentUnitThermalInsulation = unit.UnitThermalInsulation

		Dim C地域区分 As String = ""

		st.SetValue(SelfEvaluationItemKeys.温熱_区分, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.温熱_等級, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.温熱_UA, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.温熱_ηA, _unCheckedValue)

		Dim UaGroup As Group = UaObj.FindRoom(st.Room)
		If UaGroup IsNot Nothing Then
			UaObj.PrintingFlg = True

			UaGroup.Activate()

			Dim lvNum As Integer = UaObj.GetIntValue(DocumentUnitThermalInsulationKeys.等級)
			' On success the region text is shown with the region suffix appended. TryGetValue
			' also writes C地域区分, which the energy block checks below.
			If UaObj.TryGetValue(DocumentUnitThermalInsulationKeys.地域区分, C地域区分) = True Then
				st.SetValue(SelfEvaluationItemKeys.温熱_区分, C地域区分 & "地域")
			End If

			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.温熱_等級, lvNum.ToString)
			End If

			' The UA and ηA selection cells are written only inside this branch, so they are set
			' only when the room has an insulation group.
			st.SetValue(SelfEvaluationItemKeys.温熱_UA_選択, _unCheckedValue)
			st.SetValue(SelfEvaluationItemKeys.温熱_ηA_選択, _unCheckedValue)

			st.SetValue(SelfEvaluationItemKeys.温熱_UA, _unCheckedValue)
			st.SetValue(SelfEvaluationItemKeys.温熱_ηA, _unCheckedValue)

			' A value is shown only when both its conformance flag and its display flag are True.
			' Either flag alone leaves the dash and an unselected cell.
			If UaObj.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_UAの基準に適合) = True AndAlso UaObj.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_UAを表示) = True Then
				st.SetValue(SelfEvaluationItemKeys.温熱_UA_選択, _checkedValue)
				st.SetValue(SelfEvaluationItemKeys.温熱_UA, UaObj.GetValue(DocumentUnitThermalInsulationKeys.新基準_UA値))
			End If

			If UaObj.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_ηAの基準に適合) = True AndAlso UaObj.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_ηAを表示) = True Then
				st.SetValue(SelfEvaluationItemKeys.温熱_ηA_選択, _checkedValue)
				st.SetValue(SelfEvaluationItemKeys.温熱_ηA, UaObj.GetValue(DocumentUnitThermalInsulationKeys.新基準_ηA値))
			End If

			UaObj.PrintingFlg = False
		End If

		UaObj = Nothing

		'------------------------------------------------------------------------
		'一時エネオブジェクト作成
		Dim EneObj As DocumentUnitThermalPrimaryEnergy = unit.UnitThermalPrimaryEnergy

		st.SetValue(SelfEvaluationItemKeys.温熱_一次エネ_等級, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.温熱_一次エネ_消費量, _unCheckedValue)

		'一時エネ等級 
		Dim eneGroup As Group = EneObj.FindRoom(st.Room)
		If eneGroup IsNot Nothing Then
			EneObj.PrintingFlg = True

			eneGroup.Activate()

			' Falls back to the energy object's region only when the insulation block left C地域区分
			' empty. A region found earlier is never replaced.
			If C地域区分 IsNot Nothing AndAlso C地域区分.Length = 0 Then
				If EneObj.TryGetValue(DocumentUnitThermalPrimaryEnergyKeys.地域区分, C地域区分) = True Then
					st.SetValue(SelfEvaluationItemKeys.温熱_区分, C地域区分 & "地域")
				End If
			End If
			Dim lvNum As Integer = EneObj.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.温熱_一次エネ_等級, lvNum.ToString)
			End If
			' The consumption value is copied as stored text when its display flag is set.
			If EneObj.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_表示) = True Then
				st.SetValue(SelfEvaluationItemKeys.温熱_一次エネ_消費量, EneObj.GetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_値))
			End If

			EneObj.PrintingFlg = False
		End If

		EneObj = Nothing

	End Sub

#End Region

#Region " ４－１７　空気"

	''' <summary>
	''' 空気関連の資料出力
	''' </summary>
	Private Sub RefreshAir(ByVal st As SelfEvaluationTable)

		' Formaldehyde cells are checked when either the living-room flag or the ceiling-space
		' flag is set. The ventilation cells each come from a three-way choice.
		Dim unit As Document = Me.Document

		Dim Obj As DocumentObjects.DocumentUnitAirFormaldehyde = unit.UnitAirFormaldehyde
		Dim AirGroup As Group

		st.SetValue(SelfEvaluationItemKeys.空気_ホルム_製材等, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_ホルム_特定建材, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_ホルム_その他, _unCheckedValue)

		st.SetValue(SelfEvaluationItemKeys.空気_ホルム_内装, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_ホルム_天井裏等, _unCheckedValue)

		AirGroup = Obj.FindRoom(st.Room)
		If AirGroup IsNot Nothing Then
			Obj.PrintingFlg = True

			AirGroup.Activate()
			'製材等
			If Obj.GetBoolValue(DocumentUnitAirFormaldehydeKeys.居室使用建材_製材等) Or Obj.GetBoolValue(DocumentUnitAirFormaldehydeKeys.天井裏使用建材_製材等) = True Then
				st.SetValue(SelfEvaluationItemKeys.空気_ホルム_製材等, _checkedValue)
			End If
			'特定建材
			If Obj.GetBoolValue(DocumentUnitAirFormaldehydeKeys.居室使用建材_特定建材) Or Obj.GetBoolValue(DocumentUnitAirFormaldehydeKeys.天井裏使用建材_特定建材) = True Then
				st.SetValue(SelfEvaluationItemKeys.空気_ホルム_特定建材, _checkedValue)
			End If
			'その他
			If Obj.GetBoolValue(DocumentUnitAirFormaldehydeKeys.居室使用建材_その他の建材) Or Obj.GetBoolValue(DocumentUnitAirFormaldehydeKeys.天井裏使用建材_その他の建材) = True Then
				st.SetValue(SelfEvaluationItemKeys.空気_ホルム_その他, _checkedValue)
			End If

			'居室基準
			Dim lvNum As Integer
			lvNum = Obj.GetIntValue(DocumentUnitAirFormaldehydeKeys.居室_等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.空気_ホルム_内装, lvNum.ToString)
			End If

			'天井裏基準
			lvNum = Obj.GetIntValue(DocumentUnitAirFormaldehydeKeys.天井裏_等級)
			' A ceiling grade of 0 with the 措置方法 flag set shows not applicable. A positive grade
			' shows the number. Any other combination keeps the dash.
			If lvNum = 0 And Obj.GetBoolValue(DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_措置方法) = True Then
				st.SetValue(SelfEvaluationItemKeys.空気_ホルム_天井裏等, _notApplicable)
			ElseIf lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.空気_ホルム_天井裏等, lvNum.ToString)
			End If

			Obj.PrintingFlg = False
		End If

		Obj = Nothing

		'換気関連
		Dim VenObj As DocumentUnitAirVentilation = unit.UnitAirVentilation
		Dim VenGroup As Group

		st.SetValue(SelfEvaluationItemKeys.空気_換気_居室_機械換気, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_換気_居室_その他, _unCheckedValue)

		st.SetValue(SelfEvaluationItemKeys.空気_換気_便所_機械換気, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_換気_便所_窓, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_換気_浴室_機械換気, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_換気_浴室_窓, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_換気_台所_機械換気, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.空気_換気_台所_窓, _unCheckedValue)

		VenGroup = VenObj.FindRoom(st.Room)
		If VenGroup IsNot Nothing Then
			VenObj.PrintingFlg = True

			VenGroup.Activate()

			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.換気対策_機械換気設備) = True Then
				st.SetValue(SelfEvaluationItemKeys.空気_換気_居室_機械換気, _checkedValue)
			End If
			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.換気対策_その他) = True AndAlso VenObj.GetValue(DocumentUnitAirVentilationKeys.換気対策_その他の内容).Length > 0 Then
				Dim otherContent As String = VenObj.GetValue(DocumentUnitAirVentilationKeys.換気対策_その他の内容)

				' This one known value is split onto two lines for display; any other text is
				' written unchanged.
				If otherContent = "伝統的家屋等" Then otherContent = "伝統的" & vbCrLf & "家屋等"

				st.SetValue(SelfEvaluationItemKeys.空気_換気_居室_その他, otherContent)
			End If

			Dim str As String
			' Each local ventilation cell checks not applicable, then present, then absent. If
			' none is True, str stays empty and the empty string replaces the dash.
			str = ""
			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_該当なし) = True Then
				str = _notApplicable
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_有り) = True Then
				str = _checkedValue
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_無し) = True Then
				str = _unCheckedValue
			End If
			st.SetValue(SelfEvaluationItemKeys.空気_換気_便所_機械換気, str)

			str = ""
			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_該当なし) = True Then
				str = _notApplicable
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_有り) = True Then
				str = _checkedValue
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_無し) = True Then
				str = _unCheckedValue
			End If
			st.SetValue(SelfEvaluationItemKeys.空気_換気_便所_窓, str)

			str = ""
			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_該当なし) = True Then
				str = _notApplicable
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_有り) = True Then
				str = _checkedValue
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_無し) = True Then
				str = _unCheckedValue
			End If
			st.SetValue(SelfEvaluationItemKeys.空気_換気_浴室_機械換気, str)

			str = ""
			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_該当なし) = True Then
				str = _notApplicable
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_有り) = True Then
				str = _checkedValue
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_無し) = True Then
				str = _unCheckedValue
			End If
			st.SetValue(SelfEvaluationItemKeys.空気_換気_浴室_窓, str)

			str = ""
			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_該当なし) = True Then
				str = _notApplicable
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_有り) = True Then
				str = _checkedValue
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_無し) = True Then
				str = _unCheckedValue
			End If
			st.SetValue(SelfEvaluationItemKeys.空気_換気_台所_機械換気, str)

			str = ""
			If VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_該当なし) = True Then
				str = _notApplicable
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_有り) = True Then
				str = _checkedValue
			ElseIf VenObj.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_無し) = True Then
				str = _unCheckedValue
			End If
			st.SetValue(SelfEvaluationItemKeys.空気_換気_台所_窓, str)

			VenObj.PrintingFlg = False
		End If
		VenObj = Nothing


	End Sub

#End Region

#Region " ４－１８　光・視環境 "

	''' <summary>
	''' ４－１８　光・視環境出力
	''' </summary>
	''' <param name="st"></param>
	''' <remarks></remarks>
	Private Sub RefreshLightEnvironment(ByVal st As SelfEvaluationTable)

		' The aperture ratio and the five direction ratios default to the dash.
		Dim obj As DocumentUnitLightEnvironment = Me.Document.UnitLightEnvironment
		Dim unitGroup As Group

		st.SetValue(SelfEvaluationItemKeys.光視_単純開口率, _unCheckedValue)

		st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_北, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_東, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_南, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_西, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_真上, _unCheckedValue)

		unitGroup = obj.FindRoom(st.Room)
		If unitGroup IsNot Nothing Then
			obj.PrintingFlg = True

			unitGroup.Activate()

			' Values are copied as GetValue returns them, with no length check, so an empty value
			' overwrites the dash.
			st.SetValue(SelfEvaluationItemKeys.光視_単純開口率, obj.GetValue(DocumentUnitLightEnvironmentKeys.単純開口率))

			st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_北, obj.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_北))
			st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_東, obj.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_東))
			st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_南, obj.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_南))
			st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_西, obj.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_西))
			st.SetValue(SelfEvaluationItemKeys.光視_方位別開口比_真上, obj.GetValue(DocumentUnitLightEnvironmentKeys.方位別開口比_真上))

			obj.PrintingFlg = False
		End If
		obj = Nothing

	End Sub

#End Region

#Region " ４－１９　高齢者等への配慮 "
	''' <summary>
	''' ４－１９　高齢者等への配慮出力
	''' </summary>
	''' <param name="st"></param>
	''' <remarks></remarks>
	Private Sub RefreshOldPerson(ByVal st As SelfEvaluationTable)
		Dim unit As Document = Me.Document

		Dim obj As DocumentUnitOldPersonExclusive = unit.UnitOldPersonExclusive
		Dim unitGroup As Group

		' The private-area and common-area grades come from two separate objects, each found with
		' its own FindRoom. A grade of 0 or less leaves the dash.
		st.SetValue(SelfEvaluationItemKeys.高齢者_専用, _unCheckedValue)

		unitGroup = obj.FindRoom(st.Room)
		If unitGroup IsNot Nothing Then
			obj.PrintingFlg = True

			unitGroup.Activate()

			Dim lvNum As Integer = obj.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.高齢者_専用, lvNum.ToString)
			End If

			obj.PrintingFlg = False
		End If
		obj = Nothing

		'------------------------------------------------------------------------
		Dim comObj As DocumentUnitOldPersonCommon = unit.UnitOldPersonCommon
		st.SetValue(SelfEvaluationItemKeys.高齢者_共用, _unCheckedValue)

		Dim comGroup As Group = comObj.FindRoom(st.Room)
		If comGroup IsNot Nothing Then
			comObj.PrintingFlg = True

			comGroup.Activate()

			Dim lvNum As Integer = comObj.GetIntValue(DocumentUnitOldPersonCommonKeys.等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.高齢者_共用, lvNum.ToString)
			End If

			comObj.PrintingFlg = False
		End If

		comObj = Nothing

	End Sub
#End Region

#Region " ４－２０　防犯 "

	''' <summary>
	''' ４－２０　防犯出力
	''' </summary>
	''' <param name="st"></param>
	''' <remarks></remarks>
	Private Sub RefreshSecurity(ByVal st As SelfEvaluationTable)

		' Security cells are keyed per floor through st.GetSecurityItemKey(n, floor-1 key), with n
		' starting at 1. With a group, the number of floors comes from オフセット_区分. Without one,
		' every floor of the room is reset to the dash.
		Dim unit As Document = Me.Document

		Dim obj As DocumentUnitSecurity = unit.UnitSecurity
		Dim objGroup As Group

		objGroup = obj.FindRoom(st.Room)
		If objGroup IsNot Nothing Then
			obj.PrintingFlg = True

			objGroup.Activate()

			Dim offset As Integer = obj.GetIntValue(DocumentUnitSecurityKeys.オフセット_区分)

			'重複する階のindex取得
			Dim _maxKey As Integer = Integer.MinValue
			' Same highest-floor IndexOf search as in the renewal section. Floor titles count down
			' from this index.
			For n As Integer = 0 To st.Room.Floors.Count - 1
				Dim _chkIndex As Integer = st.Room.Floors(n).IndexOf
				If _chkIndex > _maxKey Then
					_maxKey = _chkIndex
				End If
			Next

			'対象が決定
			For n As Integer = 1 To offset
				' Resets the floor's cells before writing, so a previous value cannot remain when
				' GetSecurityMethodString returns the dash.
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_階), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_b), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_bi), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_bii), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_a), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_c), _unCheckedValue)

				'階とタイトル表示
				Dim titleStr As String = ""
				' One floor shows the dash. Otherwise floor n is labeled from index _maxKey − (n −
				' 1), so n = 1 is the highest floor.
				If offset = 1 Then
					titleStr = _unCheckedValue
				Else
					titleStr = Document.DiagramRoot.Floors.ItemAt(_maxKey - (n - 1)).Text
				End If

				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_階), titleStr)

				'出入口階
				If obj.GetBoolValue(obj.GetDataKey(n, 0, 0)) = True Then
					' When GetDataKey(n, 0, 0) is True, division 2 goes to the b cell. Otherwise
					' division 2 goes to bi and division 3 to bii. Divisions 1 and 4 fill a and c
					' in both cases.
					st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_住戸階), "出入口" & vbCrLf & "階")
					st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_b), GetSecurityMethodString(n, 2))
				Else
					st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_住戸階), "出入口" & vbCrLf & "階以外")
					st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_bi), GetSecurityMethodString(n, 2))
					st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_bii), GetSecurityMethodString(n, 3))
				End If
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_a), GetSecurityMethodString(n, 1))
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_c), GetSecurityMethodString(n, 4))

			Next

			obj.PrintingFlg = False
		Else
			' Without a security group, the room's own floor count decides how many floors are
			' reset, and the floor-cell (住戸階) text is also set to the dash.
			For n As Integer = 1 To st.Room.Floors.Count
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_階), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_住戸階), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_b), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_bi), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_bii), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_a), _unCheckedValue)
				st.SetValue(st.GetSecurityItemKey(n, SelfEvaluationItemKeys.防犯_1階_開口部区分_c), _unCheckedValue)
			Next
		End If

		obj = Nothing

	End Sub

	''' <summary>
	''' Reads the shared UnitSecurity object without activating anything. It is called only from
	''' RefreshSecurity while the room's group is active. Options are checked in the order 3, 0, 1,
	''' 2, the first True one decides the text, and no True option returns the dash.
	''' </summary>
	Private Function GetSecurityMethodString(ByVal floorIndex As Integer, ByVal divisionIndex As Integer) As String
		Dim result As String = _unCheckedValue

		Dim ObJ As Belsara.DocumentObjects.DocumentUnitSecurity = Me.Document.UnitSecurity

		If ObJ.GetBoolValue(ObJ.GetDataKey(floorIndex, divisionIndex, 3)) = True Then
			result = "雨戸等"
		ElseIf ObJ.GetBoolValue(ObJ.GetDataKey(floorIndex, divisionIndex, 0)) = True Then
			result = "有効"
		ElseIf ObJ.GetBoolValue(ObJ.GetDataKey(floorIndex, divisionIndex, 1)) = True Then
			result = "その他"
		ElseIf ObJ.GetBoolValue(ObJ.GetDataKey(floorIndex, divisionIndex, 2)) = True Then
			result = "開口" & vbCrLf & "なし"
		End If

		ObJ = Nothing

		Return result
	End Function

#End Region

#Region " ４－２１　音環境関連 "

	''' <summary>
	''' ４－２１　音環境関連出力
	''' </summary>
	''' <param name="st"></param>
	''' <remarks></remarks>
	Private Sub RefreshSound(ByVal st As SelfEvaluationTable)
		' Heavy-floor impact and slab cells, upper and lower floor, highest and lowest, all
		' default to the dash.
		st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低, _unCheckedValue)

		st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最高, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最低, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最高, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最低, _unCheckedValue)

		'音・重量床関連
		Dim objSoundHeavy As DocumentUnitSoundHeavyFloor = Document.UnitSoundHeavyFloor
		Dim objSoundHeavyGroup As Group
		objSoundHeavyGroup = objSoundHeavy.FindRoom(st.Room)
		If objSoundHeavyGroup IsNot Nothing Then
			objSoundHeavy.PrintingFlg = True
			objSoundHeavyGroup.Activate()

			'基準
			Dim isGradeCriterion As Boolean
			isGradeCriterion = objSoundHeavy.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級)

			' Only one criterion is used, tested in this order: impact grade, converted slab
			' thickness, equivalent slab thickness. The impact-grade and converted-thickness
			' criteria fill the impact cells; the equivalent-thickness criterion fills the slab
			' cells.
			If objSoundHeavy.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級) = True Then
				Dim lvNum As Integer

				'「上階」について
				'　等級が大きい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高, lvNum.ToString)
				End If
				'　等級が小さい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低, lvNum.ToString)
				End If

				'「下階」について
				'　等級が大きい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高, lvNum.ToString)
				End If
				'　等級が小さい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低, lvNum.ToString)
				End If

			ElseIf objSoundHeavy.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚) = True Then
				'等級換算スラブ厚

				Dim lvValue As String = ""
				'「上階」について
				'　等級換算スラブ厚が大きい場所 
				lvValue = ""
				' Under the converted-thickness criterion, values are copied as stored text and
				' not parsed, and any non-empty text replaces the dash.
				lvValue = objSoundHeavy.GetValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvValue.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高, lvValue)
				End If
				'　等級換算スラブ厚が小さい場所 
				lvValue = ""
				lvValue = objSoundHeavy.GetValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvValue.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低, lvValue)
				End If

				'「下階」について
				'　等級換算スラブ厚が大きい場所 
				lvValue = ""
				lvValue = objSoundHeavy.GetValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_スラブ厚))
				lvValue = objSoundHeavy.GetValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))

				If lvValue.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高, lvValue)
				End If

				'　等級換算スラブ厚が小さい場所 
				lvValue = ""
				lvValue = objSoundHeavy.GetValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvValue.Length > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低, lvValue)
				End If

			ElseIf objSoundHeavy.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚) = True Then
				'相当スラブ厚

				Dim lvStr As String = "その他"
				Dim lvNum As Integer

				'「上階」について
				'　相当スラブ厚が大きい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				' A positive number is shown as is. A stored −1 shows the "other" text in lvStr.
				' Zero or other values keep the dash.
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最高, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最高, lvStr)
				End If
				'　相当スラブ厚が小さい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最低, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最低, lvStr)
				End If

				'「下階」について
				'　相当スラブ厚が大きい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最高, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最高, lvStr)
				End If
				'　相当スラブ厚が小さい場所 
				lvNum = objSoundHeavy.GetIntValue(objSoundHeavy.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最低, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最低, lvStr)
				End If
			End If

			objSoundHeavy.PrintingFlg = False
		End If
		objSoundHeavy = Nothing

		'------------------------------------------------------------------------
		'ここから軽量床

		st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最高, _unCheckedValue)
		' Light-floor cells mirror the heavy-floor ones: impact cells for the grade criterion and
		' level cells for the reduction criterion. All default to the dash.
		st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最低, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最高, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最低, _unCheckedValue)

		st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最高, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最低, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最高, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最低, _unCheckedValue)

		Dim objSoundLight As DocumentUnitSoundLightFloor = Document.UnitSoundLightFloor
		Dim objSoundLightGroup As Group
		objSoundLightGroup = objSoundLight.FindRoom(st.Room)
		If objSoundLightGroup IsNot Nothing Then
			objSoundLight.PrintingFlg = True
			objSoundLightGroup.Activate()

			'基準
			Dim isGradeCriterion As Boolean
			isGradeCriterion = objSoundLight.GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級)

			' The grade criterion is tested before the reduction criterion; the first True one
			' decides which cells are filled.
			If objSoundLight.GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級) = True Then
				Dim lvNum As Integer

				'「上階」について
				'　等級が大きい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最高, lvNum.ToString)
				End If
				'　等級が小さい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最低, lvNum.ToString)
				End If

				'「下階」について
				'　等級が大きい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最高, lvNum.ToString)
				End If
				'　等級が小さい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最低, lvNum.ToString)
				End If

			ElseIf objSoundLight.GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量) = True Then
				'衝撃音レベル低減量

				Dim lvStr As String = "その他"
				Dim lvNum As Integer

				'「上階」について
				'　衝撃音レベル低減量が大きい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
				' Same rule as the heavy-floor slab cells: positive shows the number, −1 shows the
				' "other" text, and anything else keeps the dash.
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最高, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最高, lvStr)
				End If
				'　衝撃音レベル低減量が小さい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最低, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最低, lvStr)
				End If

				'「下階」について
				'　衝撃音レベル低減量が大きい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最高, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最高, lvStr)
				End If
				'　衝撃音レベル低減量が小さい場所 
				lvNum = objSoundLight.GetIntValue(objSoundLight.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
				If lvNum > 0 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最低, lvNum.ToString)
				ElseIf lvNum = -1 Then
					st.SetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最低, lvStr)
				End If
			End If

			objSoundLight.PrintingFlg = False
		End If
		objSoundLight = Nothing

		'------------------------------------------------------------------------
		st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_界壁, _unCheckedValue)
		' The partition-wall transmission grade is shown only when positive.
		Dim objSoundWall As DocumentUnitSoundWall = Document.UnitSoundWall
		Dim objSoundWallGroup As Group
		objSoundWallGroup = objSoundWall.FindRoom(st.Room)
		If objSoundWallGroup IsNot Nothing Then

			objSoundWall.PrintingFlg = True
			Dim lvNum As Integer
			objSoundWallGroup.Activate()

			lvNum = objSoundWall.GetIntValue(DocumentUnitSoundWallKeys.界壁_等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_界壁, lvNum.ToString)
			End If

			objSoundWall.PrintingFlg = False

		End If
		objSoundWall = Nothing

		'------------------------------------------------------------------------

		st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_北, _unCheckedValue)
		' The four opening directions each default to the dash and are replaced only by a positive
		' grade.
		st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_東, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_南, _unCheckedValue)
		st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_西, _unCheckedValue)

		Dim objSoundOpening As DocumentUnitSoundOpening = Document.UnitSoundOpening
		Dim objSoundOpeningGroup As Group
		objSoundOpeningGroup = objSoundOpening.FindRoom(st.Room)
		If objSoundOpeningGroup IsNot Nothing Then
			objSoundOpening.PrintingFlg = True

			Dim lvNum As Integer

			objSoundOpeningGroup.Activate()

			' Each direction is read separately, so a missing grade on one side does not affect
			' the others.
			lvNum = objSoundOpening.GetIntValue(DocumentUnitSoundOpeningKeys.開口部_北_等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_北, lvNum.ToString)
			End If

			lvNum = objSoundOpening.GetIntValue(DocumentUnitSoundOpeningKeys.開口部_東_等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_東, lvNum.ToString)
			End If

			lvNum = objSoundOpening.GetIntValue(DocumentUnitSoundOpeningKeys.開口部_南_等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_南, lvNum.ToString)
			End If

			lvNum = objSoundOpening.GetIntValue(DocumentUnitSoundOpeningKeys.開口部_西_等級)
			If lvNum > 0 Then
				st.SetValue(SelfEvaluationItemKeys.音_透過損失等級_西, lvNum.ToString)
			End If

			objSoundOpening.PrintingFlg = False
		End If
		objSoundOpening = Nothing

	End Sub

#End Region

#Region " ４－２２　長期使用構造等 "

	''' <summary>
	''' ４－２２　長期使用構造等
	''' </summary>
	''' <param name="st"></param>
	''' <remarks></remarks>
	Private Sub RefreshLongTerm(ByVal st As SelfEvaluationTable)

		' The result comes only from the room's own EvaluationItemSelectedStates, not from
		' FindRoom or the document-level object.
		Dim unit As Document = Me.Document

		Dim RenObj As EvaluationItemSelectedStates = unit.EvaluationItemSelectedStates

		' Stays the dash unless 長期要否 is selected. When it is, 長期不適 chooses between the unsuitable
		' and suitable text.
		Dim longStr As String = _unCheckedValue

		'実施判定
		If st.Room.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.長期要否).Selected = True Then
			'再評価上で長期実施の場合
			If st.Room.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.長期不適).Selected = True Then
				'不適格
				longStr = "不適"
			Else
				'適格
				longStr = "適"
			End If
		End If
		RenObj = Nothing

		' Exactly one cell is written, whichever branch was taken.
		st.SetValue(SelfEvaluationItemKeys.長期_適否, longStr)

	End Sub

#End Region

End Class

End Namespace

#End Region
