' Builds a sheet that lists one record per group, holding the grade, check marks and values read
' from each group's UnitThermalPrimaryEnergy document, and writes it onto a virtual Excel sheet.
' UpdateVirtualExcelSheet collects the records while the document's PrintingFlg is raised. It then
' hands them to optimizeSort, which regroups them by 地域区分 and marks page ends with pagingFlag.
' Next it walks the sorted records, adding a page after up to five records or at each change of
' 地域区分. Finally it blanks a queued list of cells on pages where no record checks 適用する基準_仕様基準. A
' flag fixed in the constructor from TimingOfApplication chooses the sheet name and drops 地域区分 and
' the 基準2 equipment cells, while UpdateWorkSheet only applies the book's paper size.
Imports Belsara.ExcelLateBinding
Imports System
Imports Belsara.VirtualExcel
Imports System.Linq
Imports System.Collections.Generic
Imports Belsara.DocumentObjects


Namespace Belsara.PrintDocumentObjects

''' <summary>
''' One sheet of a print document; all content is read from the inherited _document when
''' UpdateVirtualExcelSheet runs, not when the object is built.
''' </summary>
<Serializable()> _
Public Class PrintSheetOfUnitThermalPrimaryEnergy
	Inherits PrintSheetBase

#Region " コンストラクター "

	''' <summary>
	''' コンストラクター
	''' </summary>
	Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
		MyBase.New(printDocumentOfUnit, pageNumber)
		' Kept so that BookBase can return it and UpdateWorkSheet can read its PaperSizeName.
		Me._parentBookObject = printDocumentOfUnit

		' Computed once per sheet object: a TimingOfApplication of 4 or more sets the flag, which
		' switches the sheet name, skips 地域区分 and leaves the 基準2 equipment cells out of both
		' writing and clearing; the other timing checks in UpdateVirtualExcelSheet read the
		' property again instead.
		Me._isOver221001 = CInt(_document.Properties.TimingOfApplication) >= 4
	End Sub

#End Region

#Region " モジュールに対する定数 "
	''' <summary>
	''' 1ページに何レコード出力するかを指定します。
	''' </summary>
	Const recordsOfPage As Integer = 5
#End Region

#Region " シートインデックス "

	''' <summary>
	''' Passed as cell keys to ExcelSheet.SetValue, GetRow and GetCol, so each member's number
	''' decides which cell receives a value; record members are written with a per-record row
	''' offset.
	''' </summary>
	Private Enum CellKeys
		'1レコード目の情報
		地域区分 = 10
		グループ番号 = 1000
		等級 = 1990
		認定書等_活用 = 1010
		認定書等_活用_住戸部分 = 1011
		適用する基準_性能基準 = 1020
		適用する基準_一次エネルギー消費量_値 = 1021
		適用する基準_仕様基準 = 1030
		基準1_面積_床面積合計_Web = 1040
		基準1_面積_主居室面積_Web = 1041
		基準1_面積_その他居室_Web = 1042

		基準1_外皮_性能基準 = 1050
		基準1_外皮_仕様基準 = 1052
		基準1_外皮_断熱性能等_Web = 1060

		基準1_暖冷房_暖房方式_Web = 1100
		基準1_暖冷房_冷房方式_Web = 1110
		基準1_換気_換気設備方式_Web = 1120
		基準1_換気_熱交換型換気設備_Web = 1130

		基準1_給湯_給湯熱源機_Web = 1140
		基準1_給湯_配管_Web = 1160
		基準1_給湯_水栓_Web = 1170
		基準1_給湯_浴槽_Web = 1180
		基準1_給湯_太陽熱給湯装置_Web = 1190

		基準1_照明_照明設備_Web = 1200
		基準1_発電_太陽光発電の採用_Web = 1210
		基準1_発電_コージェネレーション_Web = 1220

		'2レコード目の情報
		基準2_外皮_適用する基準_仕様基準 = 1052

		基準2_暖冷房_暖房方式_ダクト式セントラル空調機 = 1101
		基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油 = 1102
		基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス = 1103
		基準2_暖冷房_暖房方式_密閉式石油ストーブ = 1104
		基準2_暖冷房_暖房方式_ルームエアコン = 1105
		基準2_暖冷房_冷房方式_ダクト式セントラル空調機 = 1111
		基準2_暖冷房_冷房方式_ルームエアコン = 1112

		基準2_換気_換気設備方式 = 1121
		基準2_換気_熱交換型換気設備 = 1131

		基準2_給湯_給湯熱源機_石油 = 1141
		基準2_給湯_給湯熱源機_ガス = 1142

		基準2_照明_照明設備 = 1201

		'3レコード目の情報
		自己評価結果 = 1990

		'書類情報
		記載図書 = 100
		等級表示値説明 = 10000

	End Enum
#End Region

#Region " 変数 "
	''' <summary>
	''' Returned by BookBase; its PaperSizeName is applied in UpdateWorkSheet.
	''' </summary>
	Dim _parentBookObject As PrintDocumentBase
	Private _isOver221001 As Boolean
#End Region

#Region " シート名 "
	''' <summary>
	''' Depends only on the constructor's flag, so the name stays the same for the object's life.
	''' </summary>
	Public Overrides ReadOnly Property SheetName() As String
		Get
			If _isOver221001 Then
				Return "5-2 一次エネルギー消費量等級_仕様基準省略"
			End If
			Return "5-2 一次エネルギー消費量等級"
		End Get
	End Property
#End Region

#Region " ブック名 "
	Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
		Get
			Return _parentBookObject
		End Get
	End Property

#End Region

#Region " ExcelSheetの更新 "
	''' <summary>
	''' Steps run in this order: header and assessor stamps, collect records, sort, write pages,
	''' then clear queued cells once every page exists. The method returns True whenever it
	''' completes, and an exception while reading groups propagates after Finally lowers
	''' PrintingFlg.
	''' </summary>
	Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
		'ヘッダー，印影欄
		HeaderFooterWrite(exSheet)
		'自己評価員・確認機関の日付・印影部分
		SetAssessorsInputCheck(exSheet, False)


		' udata holds the collected records in group order; tmpudata is replaced by optimizeSort's
		' result before any read, so its ReDim below only sizes it until then.
		Dim udata(), tmpudata() As details
		Dim clearSpecification As Boolean = False
		Dim tmpClear As Boolean
		Dim checklst As List(Of CellKeys)
		' Twelve slots (0 to 11) exactly fit the nine document flags plus the three free-text
		' entries below; unused slots stay Nothing and are still written to every page.
		Dim specificationData(11) As String
		Dim description As String

		Dim index, pageCount, rowIndex As Integer
		index = 0

		' ReDim to Count gives Count + 1 elements, of which only the first index get filled; e.g.
		' 3 groups with 2 printed give 4 elements and 2 filled records, and the default ones still
		' go to optimizeSort.
		ReDim udata(_document.UnitThermalPrimaryEnergy.Groups.Count)
		ReDim tmpudata(_document.UnitThermalPrimaryEnergy.Groups.Count)

		' Raised for the whole collection loop and lowered in Finally even when a group throws, so
		' it never stays set after this method.
		_document.UnitThermalPrimaryEnergy.PrintingFlg = True
		Try
			For Each grp As Group In _document.UnitThermalPrimaryEnergy.Groups
				grp.Activate()
				Dim isExcelWrite As Boolean

				isExcelWrite = True
				' In 変更 mode a group is printed only when some unit in its UnitList has the same
				' Text as a ModifyRoom's non-null CurrentRoom; Exit For leaves only the inner
				' loop, which suffices because the flag is never set back to False.
				If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
					isExcelWrite = False
					For Each unit As ZALLALOR.DiagramRoom In grp.UnitList
						For Each m_room As ModifyRoom In _document.ModifyRooms
							If m_room.CurrentRoom Is Nothing = False AndAlso unit.Text = m_room.CurrentRoom.Text Then
								isExcelWrite = True
								Exit For
							End If
						Next
					Next
				End If
				If isExcelWrite Then
					Dim thermalDoc As DocumentUnitThermalPrimaryEnergy = grp.Document.UnitThermalPrimaryEnergy
					With thermalDoc
						' Runs only for the first group actually printed, which may not be group
						' 1; the resulting list comes from that group's グループ1 description and is
						' reused on every page.
						If index = 0 Then
							Dim myDicu As Generic.Dictionary(Of DescriptionItemKeys, String)
							Dim groupkey As DescriptionGroupKeys
							Dim inc As Integer
							'記載図書使用されているのは1/100シートのみなので
							'不都合がない限り全体でグループ1の記載図書を使用。
							groupkey = DescriptionGroupKeys.グループ1
							inc = 0
							myDicu = .Description(groupkey)
							If myDicu.ContainsKey(DescriptionItemKeys.仕上表) Then
								' A flag counts only when its value's string is exactly "True";
								' the enum member's name is stored, and inc packs entries without
								' gaps in the fixed order of these checks.
								clearSpecification = myDicu(DescriptionItemKeys.仕上表).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.仕上表.ToString
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.平面図) Then
								clearSpecification = myDicu(DescriptionItemKeys.平面図).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.平面図.ToString
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.立面図) Then
								clearSpecification = myDicu(DescriptionItemKeys.立面図).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.立面図.ToString
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.矩計図) Then
								clearSpecification = myDicu(DescriptionItemKeys.矩計図).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.矩計図.ToString
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.設備図) Then
								clearSpecification = myDicu(DescriptionItemKeys.設備図).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.設備図.ToString
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.建具表) Then
								clearSpecification = myDicu(DescriptionItemKeys.建具表).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.建具表.ToString
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.計算書) Then
								clearSpecification = myDicu(DescriptionItemKeys.計算書).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.計算書.ToString
									inc += 1
								End If
							End If
							'新規作成で廃止したデータ
							If myDicu.ContainsKey(DescriptionItemKeys.温熱係数表) Then
								clearSpecification = myDicu(DescriptionItemKeys.温熱係数表).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.温熱係数表.ToString
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.断熱範囲図) Then
								clearSpecification = myDicu(DescriptionItemKeys.断熱範囲図).ToString = "True"
								If clearSpecification Then
									specificationData(inc) = DescriptionItemKeys.断熱範囲図.ToString
									inc += 1
								End If
							End If

							' Free-text entries are trimmed and added only when non-empty, after
							' all flags; e.g. 平面図 and 計算書 set plus その他 "X" give slots 0, 1, 2 =
							' 平面図, 計算書, X.
							If myDicu.ContainsKey(DescriptionItemKeys.その他) Then
								description = myDicu(DescriptionItemKeys.その他).ToString.Trim
								If description.Length > 0 Then
									specificationData(inc) = description
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.その他2) Then
								description = myDicu(DescriptionItemKeys.その他2).ToString.Trim
								If description.Length > 0 Then
									specificationData(inc) = description
									inc += 1
								End If
							End If
							If myDicu.ContainsKey(DescriptionItemKeys.その他3) Then
								description = myDicu(DescriptionItemKeys.その他3).ToString.Trim
								If description.Length > 0 Then
									specificationData(inc) = description
									inc += 1
								End If
							End If
							myDicu = Nothing
						End If
						' index counts printed groups only, so udata stays packed from 0 even when
						' 変更 mode skips groups.
						udata(index).グループ番号 = grp.Number.ToString
						Dim tkyu As Integer = .GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級)
						If _isOver221001 = False Then
							' Filled only before the flag's timing; afterwards 地域区分 stays Nothing
							' in every record, so optimizeSort sees one 地域区分 and keeps the
							' collection order.
							Dim areaNumber As Integer = .GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.地域区分)
							udata(index).地域区分 = areaNumber.ToString
						End If
						udata(index).認定書等の活用 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用)
						udata(index).認定書等_活用_住戸部分 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用_住宅部分)
						' The energy value is copied only when its display flag is set and
						' v30_over holds; with TimingOfApplication 3 or more, a 等級 of 5 or less
						' clears v30_over, so 等級 6 prints the value and 等級 5 leaves it Nothing.
						' Below timing 3 the grade is not checked.
						Dim v30_over As Boolean = True
						If CInt(_document.Properties.TimingOfApplication) >= 3 Then
							Dim tmpVal As Integer = CInt(.GetValue(DocumentUnitThermalPrimaryEnergyKeys.等級))
							If tmpVal <= 5 Then
								v30_over = False
							End If
						End If
						udata(index).適用する基準_性能基準 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.適用する基準_性能基準)
						If .GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_表示) Then
							If v30_over Then
								udata(index).適用する基準_一次エネルギー消費量_値 = .GetValue(DocumentUnitThermalPrimaryEnergyKeys.適用する基準_一次エネルギー消費量_値)
							End If
						End If
						udata(index).基準1_面積_床面積合計_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_床面積合計_Web)
						udata(index).基準1_面積_主居室面積_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_主居室面積_Web)
						udata(index).基準1_面積_その他居室_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_面積_その他居室_Web)

						udata(index).基準1_外皮_性能基準 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_性能基準)
						udata(index).基準1_外皮_仕様基準 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_仕様基準)
						udata(index).基準1_外皮_断熱性能等_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_断熱性能等_Web)

						udata(index).基準1_暖冷房_暖房方式_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_暖冷房_暖房方式_Web)
						udata(index).基準1_暖冷房_冷房方式_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_暖冷房_冷房方式_Web)
						udata(index).基準1_換気_換気設備方式_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_換気_換気設備方式_Web)
						udata(index).基準1_換気_熱交換型換気設備_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_換気_熱交換型換気設備_Web)

						udata(index).基準1_給湯_給湯熱源機_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_給湯熱源機_Web)
						udata(index).基準1_給湯_配管_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_配管_Web)
						udata(index).基準1_給湯_水栓_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_水栓_Web)
						udata(index).基準1_給湯_浴槽_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_浴槽_Web)
						udata(index).基準1_給湯_太陽熱給湯装置_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_給湯_太陽熱給湯装置_Web)
						udata(index).基準1_照明_照明設備_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_照明_照明設備_Web)
						udata(index).基準1_発電_太陽光発電の採用_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_発電_太陽光発電の採用_Web)
						udata(index).基準1_発電_コージェネレーション_Web = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準1_発電_コージェネレーション_Web)


						udata(index).適用する基準_仕様基準 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.適用する基準_仕様基準)
						udata(index).基準2_外皮_適用する基準_性能基準 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準)
						udata(index).基準2_外皮_適用する基準_仕様基準 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_仕様基準)


						udata(index).基準2_暖冷房_暖房方式_ダクト式セントラル空調機 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_ダクト式セントラル空調機)
						udata(index).基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油)
						udata(index).基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス)
						udata(index).基準2_暖冷房_暖房方式_密閉式石油ストーブ = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_密閉式石油ストーブ)
						udata(index).基準2_暖冷房_暖房方式_ルームエアコン = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_暖房方式_ルームエアコン)
						udata(index).基準2_暖冷房_冷房方式_ダクト式セントラル空調機 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_冷房方式_ダクト式セントラル空調機)
						udata(index).基準2_暖冷房_冷房方式_ルームエアコン = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_暖冷房_冷房方式_ルームエアコン)

						udata(index).基準2_換気_換気設備方式 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_換気_換気設備方式)
						udata(index).基準2_換気_熱交換型換気設備 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_換気_熱交換型換気設備)

						udata(index).基準2_給湯_給湯熱源機_石油 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_給湯_給湯熱源機_石油)
						udata(index).基準2_給湯_給湯熱源機_ガス = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_給湯_給湯熱源機_ガス)

						udata(index).基準2_照明_照明設備 = GetReportCheckMark(thermalDoc, DocumentUnitThermalPrimaryEnergyKeys.基準2_照明_照明設備)

						' Holds the grade value itself, unlike the check-mark fields, which hold
						' "■" or an empty string.
						udata(index).自己評価結果 = .GetValue(DocumentUnitThermalPrimaryEnergyKeys.等級)
						' Cleared here; optimizeSort sets it on the record that ends a page.
						udata(index).pagingFlag = False
						index += 1
					End With
				End If
			Next
		Finally
			_document.UnitThermalPrimaryEnergy.PrintingFlg = False
		End Try
		' From here on only tmpudata is read. Its first index entries are the printed records
		' regrouped by 地域区分; the default records from the spare slots sort after them, because
		' their Nothing 地域区分 either differs from the filled ones or, when all are Nothing, keeps
		' its position at the end.
		tmpudata = optimizeSort(udata)

		rowIndex = 0
		pageCount = 0
		tmpClear = False
		' True while the current page has no record with 適用する基準_仕様基準 checked; it decides whether
		' that page's checklst cells are queued for blanking.
		Dim isDataExist As Boolean = True '2008/3/26

		' Maps an absolute sheet row (the key's row plus PageRows times the page number) to the
		' column to blank; SortedList.Add throws on a repeated row, so no two checklst cells may
		' resolve to the same row.
		Dim clearList As New SortedList(Of Integer, Integer)
		checklst = New List(Of CellKeys)
		'グループの適用する基準が仕様基準の時クリアしたい項目をList化
		checklst.Add(CellKeys.適用する基準_仕様基準)
		If _isOver221001 = False Then
			checklst.Add(CellKeys.基準2_暖冷房_暖房方式_ダクト式セントラル空調機)
			checklst.Add(CellKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油)
			checklst.Add(CellKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス)
			checklst.Add(CellKeys.基準2_暖冷房_暖房方式_密閉式石油ストーブ)
			checklst.Add(CellKeys.基準2_暖冷房_暖房方式_ルームエアコン)
			checklst.Add(CellKeys.基準2_暖冷房_冷房方式_ダクト式セントラル空調機)
			checklst.Add(CellKeys.基準2_暖冷房_冷房方式_ルームエアコン)

			checklst.Add(CellKeys.基準2_換気_換気設備方式)
			checklst.Add(CellKeys.基準2_換気_熱交換型換気設備)

			checklst.Add(CellKeys.基準2_給湯_給湯熱源機_石油)
			checklst.Add(CellKeys.基準2_給湯_給湯熱源機_ガス)

			checklst.Add(CellKeys.基準2_照明_照明設備)
		End If
		' Walks only the index printed records; a new page starts at row 0 and after any record
		' whose pagingFlag is set.
		For row As Integer = 0 To index - 1
			If row > 0 Then
				If tmpudata(row - 1).pagingFlag Then
					tmpClear = True
				End If
			End If

			If tmpClear Or row = 0 Then
				If tmpClear Then
					'グループの適用する基準が仕様基準でなかった場合
					If isDataExist Then
						'データがある場合初期化用データを作成
						Dim cIndex, cRow As Integer
						' The page being closed is still pageCount, so its rows are offset by
						' PageRows * pageCount before the new page is added and pageCount
						' advances.
						cIndex = 0
						cRow = 0
						For Each cell As CellKeys In checklst
							cIndex = exSheet.GetRow(cell) + exSheet.PageRows * pageCount
							cRow = exSheet.GetCol(cell)
							cRow = cRow - 17
							clearList.Add(cIndex, cRow)
						Next
					End If
				End If
				' Reset for the new page; records written below may clear it again.
				isDataExist = True
				' Page 0 already exists; each later page is added and gets the same stamp call
				' made at the top for the first page.
				If row <> 0 Then
					exSheet.AddPage()
					Call SetAssessorsInputCheck(exSheet, False)
					pageCount = pageCount + 1
				End If
				rowIndex = 0
				'出力条件を書き込む
				For i As Integer = LBound(specificationData) To UBound(specificationData)
					exSheet.SetValue(CellKeys.記載図書, i, 0, specificationData(i))
				Next

				' Uses the same TimingOfApplication threshold of 3 as v30_over when choosing the
				' explanation text.
				If CInt(_document.Properties.TimingOfApplication) >= 3 Then
					exSheet.SetValue(CellKeys.等級表示値説明, 0, 0, "(等級6の場合に表示する設計一次エネルギー消費量値の表示値については設計内容説明書と同様)")
				Else
					exSheet.SetValue(CellKeys.等級表示値説明, 0, 0, "(等級5の場合に表示する設計一次エネルギー消費量値の表示値については設計内容説明書と同様)")
				End If

				tmpClear = False

			End If

			' 地域区分 is written once per page, from its first record; that holds for the whole page
			' because optimizeSort ends a page whenever 地域区分 changes.
			If rowIndex = 0 Then
				If _isOver221001 = False Then
					exSheet.SetValue(CellKeys.地域区分, 0, rowIndex, tmpudata(row).地域区分)
				End If
			End If
			exSheet.SetValue(CellKeys.グループ番号, 0, rowIndex, tmpudata(row).グループ番号)
			exSheet.SetValue(CellKeys.等級, 0, rowIndex, tmpudata(row).地域区分)


			exSheet.SetValue(CellKeys.認定書等_活用, 0, rowIndex, tmpudata(row).認定書等の活用)
			exSheet.SetValue(CellKeys.認定書等_活用_住戸部分, 0, rowIndex, tmpudata(row).認定書等_活用_住戸部分)
			exSheet.SetValue(CellKeys.適用する基準_性能基準, 0, rowIndex, tmpudata(row).適用する基準_性能基準)
			exSheet.SetValue(CellKeys.適用する基準_一次エネルギー消費量_値, 0, rowIndex, tmpudata(row).適用する基準_一次エネルギー消費量_値)
			exSheet.SetValue(CellKeys.基準1_面積_床面積合計_Web, 0, rowIndex, tmpudata(row).基準1_面積_床面積合計_Web)
			exSheet.SetValue(CellKeys.基準1_面積_主居室面積_Web, 0, rowIndex, tmpudata(row).基準1_面積_主居室面積_Web)
			exSheet.SetValue(CellKeys.基準1_面積_その他居室_Web, 0, rowIndex, tmpudata(row).基準1_面積_その他居室_Web)

			' The envelope performance mark is written only when the record's 適用する基準_性能基準 equals
			' "■", the exact string GetReportCheckMark returns.
			If tmpudata(row).適用する基準_性能基準 = "■" Then
				exSheet.SetValue(CellKeys.基準1_外皮_性能基準, 0, rowIndex, tmpudata(row).基準1_外皮_性能基準)
			End If
			exSheet.SetValue(CellKeys.基準1_外皮_断熱性能等_Web, 0, rowIndex, tmpudata(row).基準1_外皮_断熱性能等_Web)
			'報告書Ｗｅｂ版7ページ目作成機能に伴い追加
			exSheet.SetValue(CellKeys.基準1_暖冷房_暖房方式_Web, 0, rowIndex, tmpudata(row).基準1_暖冷房_暖房方式_Web)
			exSheet.SetValue(CellKeys.基準1_暖冷房_冷房方式_Web, 0, rowIndex, tmpudata(row).基準1_暖冷房_冷房方式_Web)

			exSheet.SetValue(CellKeys.基準1_換気_換気設備方式_Web, 0, rowIndex, tmpudata(row).基準1_換気_換気設備方式_Web)
			exSheet.SetValue(CellKeys.基準1_換気_熱交換型換気設備_Web, 0, rowIndex, tmpudata(row).基準1_換気_熱交換型換気設備_Web)

			exSheet.SetValue(CellKeys.基準1_給湯_給湯熱源機_Web, 0, rowIndex, tmpudata(row).基準1_給湯_給湯熱源機_Web)

			exSheet.SetValue(CellKeys.基準1_給湯_配管_Web, 0, rowIndex, tmpudata(row).基準1_給湯_配管_Web)
			exSheet.SetValue(CellKeys.基準1_給湯_水栓_Web, 0, rowIndex, tmpudata(row).基準1_給湯_水栓_Web)
			exSheet.SetValue(CellKeys.基準1_給湯_浴槽_Web, 0, rowIndex, tmpudata(row).基準1_給湯_浴槽_Web)
			exSheet.SetValue(CellKeys.基準1_給湯_太陽熱給湯装置_Web, 0, rowIndex, tmpudata(row).基準1_給湯_太陽熱給湯装置_Web)

			exSheet.SetValue(CellKeys.基準1_照明_照明設備_Web, 0, rowIndex, tmpudata(row).基準1_照明_照明設備_Web)
			exSheet.SetValue(CellKeys.基準1_発電_太陽光発電の採用_Web, 0, rowIndex, tmpudata(row).基準1_発電_太陽光発電の採用_Web)
			exSheet.SetValue(CellKeys.基準1_発電_コージェネレーション_Web, 0, rowIndex, tmpudata(row).基準1_発電_コージェネレーション_Web)

			exSheet.SetValue(CellKeys.適用する基準_仕様基準, 0, rowIndex, tmpudata(row).適用する基準_仕様基準)
			' One record with 仕様基準 checked is enough to keep the whole page's checklst cells from
			' being blanked.
			If tmpudata(row).適用する基準_仕様基準 = "■" Then
				'適用する保険仕様基準が■ならば等級５の内容はクリアする（等級６になっている可能性あり）
				isDataExist = False
			End If
			'等級６の項目チェック時にこの判定がないとチェックがすり抜ける
			If tmpudata(row).適用する基準_仕様基準 = "■" Then

				' Writes into the same 基準1_外皮_性能基準 cell as above, and after it, so when both
				' standards are checked the 基準2 value is what remains.
				exSheet.SetValue(CellKeys.基準1_外皮_性能基準, 0, rowIndex, tmpudata(row).基準2_外皮_適用する基準_性能基準)
				exSheet.SetValue(CellKeys.基準2_外皮_適用する基準_仕様基準, 0, rowIndex, tmpudata(row).基準2_外皮_適用する基準_仕様基準)

			End If

			' Written only before the flag's timing; these keys are also the ones queued in
			' checklst.
			If _isOver221001 = False Then
				exSheet.SetValue(CellKeys.基準2_暖冷房_暖房方式_ダクト式セントラル空調機, 0, rowIndex, tmpudata(row).基準2_暖冷房_暖房方式_ダクト式セントラル空調機)
				exSheet.SetValue(CellKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油, 0, rowIndex, tmpudata(row).基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油)
				exSheet.SetValue(CellKeys.基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス, 0, rowIndex, tmpudata(row).基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス)
				exSheet.SetValue(CellKeys.基準2_暖冷房_暖房方式_密閉式石油ストーブ, 0, rowIndex, tmpudata(row).基準2_暖冷房_暖房方式_密閉式石油ストーブ)
				exSheet.SetValue(CellKeys.基準2_暖冷房_暖房方式_ルームエアコン, 0, rowIndex, tmpudata(row).基準2_暖冷房_暖房方式_ルームエアコン)

				exSheet.SetValue(CellKeys.基準2_暖冷房_冷房方式_ダクト式セントラル空調機, 0, rowIndex, tmpudata(row).基準2_暖冷房_冷房方式_ダクト式セントラル空調機)
				exSheet.SetValue(CellKeys.基準2_暖冷房_冷房方式_ルームエアコン, 0, rowIndex, tmpudata(row).基準2_暖冷房_冷房方式_ルームエアコン)

				exSheet.SetValue(CellKeys.基準2_換気_換気設備方式, 0, rowIndex, tmpudata(row).基準2_換気_換気設備方式)
				exSheet.SetValue(CellKeys.基準2_換気_熱交換型換気設備, 0, rowIndex, tmpudata(row).基準2_換気_熱交換型換気設備)

				exSheet.SetValue(CellKeys.基準2_給湯_給湯熱源機_石油, 0, rowIndex, tmpudata(row).基準2_給湯_給湯熱源機_石油)
				exSheet.SetValue(CellKeys.基準2_給湯_給湯熱源機_ガス, 0, rowIndex, tmpudata(row).基準2_給湯_給湯熱源機_ガス)

				exSheet.SetValue(CellKeys.基準2_照明_照明設備, 0, rowIndex, tmpudata(row).基準2_照明_照明設備)
			End If

			exSheet.SetValue(CellKeys.自己評価結果, 0, rowIndex, tmpudata(row).自己評価結果)

			' Each record advances the row offset by 4, so the five records of a full page use
			' offsets 0, 4, 8, 12 and 16.
			rowIndex = rowIndex + 4

		Next

		' Queues the last page, which the loop never closes; when no record was printed, pageCount
		' is 0 and page 0 is queued.
		If isDataExist Then
			Dim cIndex, cRow As Integer

			cIndex = 0
			cRow = 0
			For Each cell As CellKeys In checklst
				cIndex = exSheet.GetRow(cell) + exSheet.PageRows * pageCount
				cRow = exSheet.GetCol(cell)
				cRow = cRow - 17
				clearList.Add(cIndex, cRow)
			Next
		End If
		' Runs after every page has been added, so all precomputed absolute rows exist on the
		' sheet.
		clearSpecificationRow(exSheet, clearList)

		Return True

	End Function

	''' <summary>
	''' Writes an empty string at each queued address in ascending row order, addressing cells
	''' directly rather than through cell keys.
	''' </summary>
	Private Sub clearSpecificationRow(ByVal exSheet As ExcelSheet, ByVal clearList As SortedList(Of Integer, Integer))
		For Each item As KeyValuePair(Of Integer, Integer) In clearList
			Dim row As Integer = item.Key
			Dim col As Integer = item.Value
			exSheet.SetValueByAddress(row, col, "")
		Next

	End Sub

	''' <summary>
	''' Maps a boolean document item to "■" or an empty string; callers compare against "■", so both
	''' return values must stay as they are.
	''' </summary>
	Protected Overloads Function GetReportCheckMark(ByVal doc As GroupDocumentBase, ByVal key As DocumentUnitThermalPrimaryEnergyKeys) As String
		If Not doc.BaseGetBoolValue(key) Then Return ""

		Return "■"
	End Function


	''' <summary>
	''' データをグループ化し並び直す
	''' </summary>
	Private Function optimizeSort(ByVal master() As details) As details()
		' Stable regrouping by 地域区分: each pass takes the 地域区分 of the first remaining record,
		' copies every matching record in order and defers the rest to the next pass. For example,
		' A, B, A, A, B becomes A, A, A, B, B, with pagingFlag set on the third A.
		Dim baseString As String
		Dim i As Integer
		Dim rowCount As Integer

		Dim baseIndex As Integer
		Dim pageBrake As Integer
		' Same bounds as master; every element is copied exactly once across the passes, so i ends
		' at UBound + 1.
		Dim ulist(UBound(master)) As details

		rowCount = UBound(master)
		i = 0 'ssortedArrayの添字
		baseIndex = 0 '基準となるインデックス
		pageBrake = 0 'ページブレーク用カウント
		Dim sortedIndex, index As New List(Of Integer)

		' Reads master(0), so master needs at least one element; the caller's ReDim to
		' Groups.Count always provides one.
		baseString = master(0).地域区分
		For k As Integer = 0 To rowCount
			sortedIndex.Add(k)
		Next
		Do Until sortedIndex.Count = 0

			' The first record of each pass always matches because baseString is taken from it, so
			' i is at least 1 whenever ulist(i - 1) is flagged below.
			If baseString = master(sortedIndex(0)).地域区分 Then

				ulist(i) = master(sortedIndex(0))

				i += 1
				pageBrake += 1
			Else
				'地域区分が異なるデータはとりあえずindex配列の最後へ
				index.Add(sortedIndex(0))
			End If
			'１レコード目のデータはandexから外し
			sortedIndex.RemoveAt(0)

			' pageBrake counts records copied since the last break; seven records of one 地域区分 flag
			' the fifth, and the seventh is flagged only if another 地域区分 follows.
			If pageBrake = recordsOfPage Then
				ulist(i - 1).pagingFlag = True
				pageBrake = 0
			End If

			'一個目のレコードの地域区分と同一のものが終わった時残っているレコードがある場合
			'index配列をarray分（残っているレコード）のみにし、残っているデータの1個目のレコードの地域区分を基本とする
			If sortedIndex.Count = 0 And index.Count > 0 Then
				' A new 地域区分 always starts a new page, so the pass's last copied record is flagged
				' and the count restarts; the deferred list becomes the next pass in its original
				' order.
				ulist(i - 1).pagingFlag = True
				pageBrake = 0
				sortedIndex = index
				index = New List(Of Integer)
				baseString = master(sortedIndex(0)).地域区分
			End If
		Loop

		' Because details is a Structure, the pagingFlag writes above change only ulist and not
		' the caller's udata.
		optimizeSort = ulist
	End Function
#End Region

#Region "グラフィック更新"
	''' <summary>
	''' Only applies the book's paper size; all cell content comes from UpdateVirtualExcelSheet.
	''' </summary>
	Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
		SetPaperSize(workSheet, BookBase.PaperSizeName)
	End Sub
#End Region

#Region " シートデータ構造体 "
	''' <summary>
	''' リストに対するレコード
	''' </summary>
	Private Structure details
		''' <summary>
		''' One printed record per group; check-mark fields hold "■" or an empty string, value
		''' fields hold document values, and fields never assigned stay Nothing.
		''' </summary>
		Public 地域区分 As String
		Public グループ番号 As String
		Public 認定書等の活用 As String
		Public 認定書等_活用_住戸部分 As String
		Public 適用する基準_性能基準 As String
		Public 適用する基準_一次エネルギー消費量_値 As String
		Public 適用する基準_仕様基準 As String
		Public 基準1_面積_床面積合計_Web As String
		Public 基準1_面積_主居室面積_Web As String
		Public 基準1_面積_その他居室_Web As String
		Public 基準1_外皮_性能基準 As String
		Public 基準1_外皮_仕様基準 As String
		Public 基準1_外皮_断熱性能等_Web As String

		Public 基準1_暖冷房_暖房方式_Web As String
		Public 基準1_暖冷房_冷房方式_Web As String
		Public 基準1_換気_換気設備方式_Web As String
		Public 基準1_換気_熱交換型換気設備_Web As String
		Public 基準1_給湯_給湯熱源機_Web As String
		Public 基準1_給湯_ふろ機能種類_Web As String
		Public 基準1_給湯_配管_Web As String
		Public 基準1_給湯_水栓_Web As String
		Public 基準1_給湯_浴槽_Web As String
		Public 基準1_給湯_太陽熱給湯装置_Web As String
		Public 基準1_照明_照明設備_Web As String
		Public 基準1_発電_太陽光発電の採用_Web As String
		Public 基準1_発電_コージェネレーション_Web As String

		Public 基準2_外皮_適用する基準_性能基準 As String
		Public 基準2_外皮_適用する基準_仕様基準 As String

		Public 基準2_暖冷房_暖房方式_ダクト式セントラル空調機 As String
		Public 基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_石油 As String
		Public 基準2_暖冷房_暖房方式_温水暖房用パネルラジエター_ガス As String
		Public 基準2_暖冷房_暖房方式_密閉式石油ストーブ As String
		Public 基準2_暖冷房_暖房方式_ルームエアコン As String
		Public 基準2_暖冷房_冷房方式_ダクト式セントラル空調機 As String
		Public 基準2_暖冷房_冷房方式_ルームエアコン As String

		Public 基準2_換気_換気設備方式 As String
		Public 基準2_換気_熱交換型換気設備 As String

		Public 基準2_給湯_給湯熱源機_石油 As String
		Public 基準2_給湯_給湯熱源機_ガス As String

		Public 基準2_照明_照明設備 As String

		Public 自己評価結果 As String
		''' <summary>
		''' Set by optimizeSort on the record that ends a page; the following record reads it to
		''' start a new page.
		''' </summary>
		Public pagingFlag As Boolean
	End Structure
#End Region

End Class

End Namespace
