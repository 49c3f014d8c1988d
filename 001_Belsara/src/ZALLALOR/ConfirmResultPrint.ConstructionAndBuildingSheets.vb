' Builds the child nodes of a print tree, one per printed sheet, for two groups: the construction
' application forms and the building reference attachments. Each method creates a print document
' object and passes it, with one shared PageNumber instance, to every sheet it constructs. Each
' sheet is attached to a new child node through its Tag, and nodes are added in the order the
' sheets are created. Which optional sheets appear depends on values read from _document, such as
' checkbox flags, filled-in party fields, selected evaluation items, construction types and
' deterioration data keys.
Option Strict Off
Option Explicit On
Imports System.Math
Imports Belsara.Windows.Forms
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects

Namespace ZALLALOR
Partial Public Class ConfirmResultPrint
    Inherits WorkPageFormBase

    '印刷物コレクション（ｸﾗｽ）

#Region "version 1.01 added 2007/12/25 印刷サブルーチン分離に伴う追加"
    ''' <summary>
    ''' Adds the application sheets under limbNode. When modeNew is True the new-application first
    ''' sheet is used; when False the modify variant is used, the change-outline attachment may be
    ''' added, and attorney sheets receive True for their modify flag.
    ''' </summary>
    Private Sub GroupingConstructionApplication(ByVal modeNew As Boolean, ByRef limbNode As TreeNode)
        Dim printDocument As PrintDocumentBase
        Dim printSheet As PrintSheetBase = Nothing
        Dim limb As TreeNode = Nothing
        ' One PageNumber object is handed to every sheet built here, so all the sheets in this
        ' group share it.
        Dim pageNumber As New PrintSheetBase.PageNumber
        Dim docAppSummary As DocumentApplicationSummary = Me._document.ApplicationSummary
        Dim checkedCount As Integer
        Dim summaryKey As DocumentApplicationSummaryKeys
        Dim summaryIndex As Integer
        Dim attorneyIndex As Integer
        Dim companyName As String
        Dim personName As String
        Dim applicantIndex As Integer
        Dim applicantKey As DocumentApplicationSummaryKeys
        With Me._itemTree

            '第一面
            checkedCount = 0
            ' Counts how many of the five flags with keys 801 through 805 are set. Only whether
            ' the count is above zero reaches the first sheet; for example, if only key 803 is
            ' set, checkedCount is 1 and True is passed.
            For summaryIndex = 0 To 4
                summaryKey = CType(801 + summaryIndex, DocumentApplicationSummaryKeys)
                checkedCount += If(Me._document.ApplicationSummary.GetBoolValue(summaryKey), 1, 0)
            Next
            ' Both branches create the same document type; they differ only in the class of the
            ' first sheet.
            If modeNew = True Then
                printDocument = New PrintDocumentOfConstructionApplication(Me._printDocuments)
                printSheet = New PrintSheetOfConstructionApplication1(printDocument, (checkedCount > 0), pageNumber)
            Else
                printDocument = New PrintDocumentOfConstructionApplication(Me._printDocuments)
                printSheet = New PrintSheetOfConstructionApplication1Modify(printDocument, (checkedCount > 0), pageNumber)
            End If
            limb = limbNode.Nodes.Add("第一面")
            limb.Tag = printSheet

            '変更の概要別紙
            If modeNew = False Then
                With Me._document.ApplicationChangeOutline
                    ' The attachment is added only when the change-outline category is 2. Because
                    ' printDocument is reassigned here, the second-face and later sheets below are
                    ' constructed with this update document whenever this branch runs.
                    If .GetIntValue(DocumentApplicationChangeOutlineKeys.変更概要区分) = 2 Then
                        printDocument = New PrintDocumentOfApplicationUpdate(Me._printDocuments)
                        printSheet = New PrintSheetOfApplication1UpdateExtend(CType(printDocument, PrintDocumentOfApplicationUpdate), pageNumber)
                        limb = limbNode.Nodes.Add("変更の概要別紙")
                        limb.Tag = printSheet
                    End If
                End With
            End If

            '第二面
            printSheet = New PrintSheetOfConstructionApplication2(printDocument, pageNumber)
            limb = limbNode.Nodes.Add(printSheet.SheetName)
            limb.Tag = printSheet

            ' Each party-specific second-face sheet is added only when CheckInputForSummary
            ' returns True for the key range running from that party's first field to its remarks
            ' field for non-representative members.
            If CheckInputForSummary(DocumentApplicationSummaryKeys.申請者１会社名フリガナ, DocumentApplicationSummaryKeys.代表者以外の申請者備考) Then
                printSheet = New PrintSheetOfConstructionApplication2Applicant(printDocument, pageNumber)
                limb = limbNode.Nodes.Add(printSheet.SheetName)
                limb.Tag = printSheet
            End If

            If CheckInputForSummary(DocumentApplicationSummaryKeys.建築主１会社名フリガナ, DocumentApplicationSummaryKeys.代表者以外の建築主備考) Then
                printSheet = New PrintSheetOfConstructionApplication2Builder(printDocument, pageNumber)
                limb = limbNode.Nodes.Add(printSheet.SheetName)
                limb.Tag = printSheet
            End If

            If CheckInputForSummary(DocumentApplicationSummaryKeys.設計者１氏名, DocumentApplicationSummaryKeys.代表者以外の設計者備考) Then
                printSheet = New PrintSheetOfConstructionApplication2Client(printDocument, pageNumber)
                limb = limbNode.Nodes.Add(printSheet.SheetName)
                limb.Tag = printSheet
            End If

            If CheckInputForSummary(DocumentApplicationSummaryKeys.工事監理者１氏名, DocumentApplicationSummaryKeys.代表者以外の工事監理者備考) Then
                printSheet = New PrintSheetOfConstructionApplication2Supervisor(printDocument, pageNumber)
                limb = limbNode.Nodes.Add(printSheet.SheetName)
                limb.Tag = printSheet
            End If

            If CheckInputForSummary(DocumentApplicationSummaryKeys.工事施工者１会社名, DocumentApplicationSummaryKeys.代表者以外の工事施工者備考) Then
                printSheet = New PrintSheetOfConstructionApplication2Contractor(printDocument, pageNumber)
                limb = limbNode.Nodes.Add(printSheet.SheetName)
                limb.Tag = printSheet
            End If

            ' The evaluation-item sheet is always added; only the measured specific materials
            ' sheet after it depends on whether evaluation item 空気6_3 is selected.
            printSheet = New PrintSheetOfConstructionApplication2EvaluationItem(printDocument, pageNumber)
            limb = limbNode.Nodes.Add(printSheet.SheetName)
            limb.Tag = printSheet

            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_3) Then
                printSheet = New PrintSheetOfMeasurementSpecificMaterials(printDocument, pageNumber)
                limb = limbNode.Nodes.Add(printSheet.SheetName)
                limb.Tag = printSheet
            End If

#Region "version 1.03 changed 2008.01.18 (委任状印刷/PrintDocumentOfConstructionApplication1.vbも修正)"
            '第3面
            printSheet = New PrintSheetOfConstructionApplication3(printDocument, pageNumber, True)
            limb = limbNode.Nodes.Add(printSheet.SheetName)
            limb.Tag = printSheet
#End Region

            '委任状
            attorneyIndex = 0
            ' Walks six applicant slots. Slot 0 uses 申請者会社名フリガナ as its base key, and slots 1 to 5
            ' use 200 + (slot - 1) * 10, giving 200, 210, 220, 230 and 240. The company name is
            ' read at base + 1 and the person name at base + 3, so slot 2 reads keys 211 and 213.
            For applicantIndex = 0 To 5
                applicantKey = DocumentApplicationSummaryKeys.None
                Select Case applicantIndex
                    Case 0
                        applicantKey = DocumentApplicationSummaryKeys.申請者会社名フリガナ
                    Case Else
                        applicantKey = CType(200 + (applicantIndex - 1) * 10, DocumentApplicationSummaryKeys)
                End Select
                companyName = docAppSummary.GetValue(CType(CInt(applicantKey) + 1, DocumentApplicationSummaryKeys))
                personName = docAppSummary.GetValue(CType(CInt(applicantKey) + 3, DocumentApplicationSummaryKeys))
                ' A power of attorney sheet is produced only when both names are non-blank.
                ' attorneyIndex counts only the sheets actually produced, so if slots 0 and 2
                ' qualify they receive indices 0 and 1.
                If companyName <> "" And personName <> "" Then
                    printSheet = New PrintSheetOfConstructionApplicationNewAttorney(printDocument, pageNumber, Not modeNew, attorneyIndex, applicantKey)
                    ' The node label joins the company and person names with a full-width space so
                    ' each attorney sheet can be told apart in the tree.
                    limb = limbNode.Nodes.Add("委任状(" & companyName & "　" & personName & ")")
                    limb.Tag = printSheet
                    attorneyIndex += 1
                End If
            Next

            '地盤の液状化に関する情報提供 申出書
            If docAppSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供) AndAlso docAppSummary.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による) Then
                ' Added only when both the liquefaction information flag and the flag for
                ' supplying that information by request form are set.
                printSheet = New PrintSheetOfApplicationLiquefaction(printDocument, pageNumber)
                limb = limbNode.Nodes.Add("地盤の液状化に関する情報提供 申出書（別添）")
                limb.Tag = printSheet
            End If

        End With
    End Sub

    ''' <summary>
    ''' Adds the building attachment sheets under limbNode, all sharing one PrintDocumentOfBuilding
    ''' and one PageNumber. The cover, measurement and description sheets are always added; two
    ''' further description variants depend on the construction types.
    ''' </summary>
    Private Sub GroupingBuilding(ByRef limbNode As TreeNode)
        Dim printDocument As PrintDocumentBase
        Dim printSheet As PrintSheetBase = Nothing
        Dim limb As TreeNode = Nothing
        Dim pageNumber As New PrintSheetBase.PageNumber
        printDocument = New PrintDocumentOfBuilding(Me._printDocuments)
        With Me._itemTree

            '引照別紙Cover
            printSheet = New PrintSheetOfBuildingCover(CType(printDocument, PrintDocumentOfBuilding), pageNumber)
            limb = limbNode.Nodes.Add(printSheet.SheetName)
            limb.Tag = printSheet

            '引照別紙評価対象建築物の事項
            printSheet = New PrintSheetOfBuildingMeasurement(CType(printDocument, PrintDocumentOfBuilding), pageNumber)
            limb = limbNode.Nodes.Add(printSheet.SheetName)
            limb.Tag = printSheet

            '引照別紙評価対象建築物の内容説明
            printSheet = New PrintSheetOfBuildingDescription(CType(printDocument, PrintDocumentOfBuilding), pageNumber)
            limb = limbNode.Nodes.Add(printSheet.SheetName)
            limb.Tag = printSheet

#Region "version 1.02 添付資料(経年劣化)が存在する場合、印刷を行う"
            ' The deterioration attachment applies only when the main construction type is 鉄筋, the
            ' sub type is not 鉄骨, and deterioration data is present.
            If Me._document.ApplicationBuilding.GetConstructionType() = ConstructionTypeKeys.鉄筋 AndAlso _
                Me._document.ApplicationBuilding.GetSubConstructionType() <> ConstructionTypeKeys.鉄骨 AndAlso _
                Not Me._document.BuildingDeterioration.DataDictionary Is Nothing Then

                Dim deteriorationExists As Boolean = False
                ' Stops at the first key from 3000 to 3310 inclusive; for example, key 3150
                ' qualifies but 3311 does not.
                For Each keyValue As KeyValuePair(Of Integer, String) In Me._document.BuildingDeterioration.DataDictionary
                    If keyValue.Key >= 3000 And keyValue.Key <= 3310 Then
                        deteriorationExists = True
                        Exit For
                    End If
                Next

                If deteriorationExists = True Then

                    ' This description variant differs from the mixed-structure one below only in
                    ' its last constructor argument, True here and False there.
                    printSheet = New PrintSheetOfBuildingDescription(CType(printDocument, PrintDocumentOfBuilding), pageNumber, True, True)
                    limb = limbNode.Nodes.Add(printSheet.SheetName)
                    limb.Tag = printSheet
                End If
            End If
#End Region

#Region "version 1.07 added 2008.02.04 混構造の場合、下部構造をまとめた印刷を行う"
            ' Treated as a mixed structure when the sub type is set and differs from the main
            ' type. With main 鉄筋 and sub 鉄骨 this sheet is added but the deterioration sheet above
            ' is not, whereas a different non-None sub type can trigger both.
            If Me._document.ApplicationBuilding.GetConstructionType() <> Me._document.ApplicationBuilding.GetSubConstructionType() AndAlso _
                Me._document.ApplicationBuilding.GetSubConstructionType() <> ConstructionTypeKeys.None Then
                printSheet = New PrintSheetOfBuildingDescription(CType(printDocument, PrintDocumentOfBuilding), pageNumber, True, False)
                limb = limbNode.Nodes.Add(printSheet.SheetName)
                limb.Tag = printSheet
            End If
#End Region
        End With
    End Sub

#End Region

End Class
End Namespace
