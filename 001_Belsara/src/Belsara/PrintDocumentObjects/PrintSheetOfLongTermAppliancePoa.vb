' Fills the single-person power-of-attorney sheet for the long-term application. The building name
' and site address come from the document properties and the application building. The agent's
' company, name and address come from the long-term application, and the power-of-attorney date is
' split into year, month and day. The principal's details come from the application summary's
' building owner when the long-term data dictionary is empty, and from the long-term entries
' otherwise. The sheet name is fixed, so no sheet type is kept.
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>長期使用構造等の図書 委任状一名用</summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermAppliancePoa
        Inherits PrintSheetBase

        ''' <summary>セル値への直接的なアクセスを可能とするための列挙体</summary>
        Private Enum CellKeys
            建築物名称 = 5001
            地名番地 = 5002
            委任先会社名 = 5003
            委任先氏名 = 5004
            委任先住所 = 5005
            委任年 = 5011
            委任月 = 5012
            委任日 = 5013
            委任元住所1 = 5021
            委任元住所2 = 5022
            委任元氏名1 = 5023
            委任元氏名2 = 5024
        End Enum

        ''' <summary>BookObject 親オブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>コンストラクタ</summary>
        Public Sub New(ByVal printDocumentOfLongTermAppliance As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTermAppliance, pageNumber)

            _parentBookObject = printDocumentOfLongTermAppliance
        End Sub

#Region " プロパティ "

        ''' <summary>対象BOOKへのオブジェクト参照</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>出力先Sheetの名前</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "委任状（一名用）"
            End Get
        End Property

#End Region


        ''' <summary>
        ''' オブジェクトの内容に応じて VirtualExcelシートを更新する
        ''' </summary>
        ''' <param name="exSheet">生成する対象の ExcelSheet</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            '印刷出力されたページに設定されるフッタ
            Me.HeaderFooterWrite(exSheet)

            exSheet.SetValue(CellKeys.建築物名称, Me._document.Properties.SubjectName)
            Dim documentApplicationBuilding As Belsara.DocumentObjects.DocumentApplicationBuilding = Me._document.ApplicationBuilding
            ' Joins the four address parts with no separator, in this order: prefecture, city or
            ' county, ward or town, lot number.
            exSheet.SetValue(CellKeys.地名番地, documentApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県) & documentApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名市区郡) & documentApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名区町村) & documentApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名番地))
            documentApplicationBuilding = Nothing

            Dim objDoc As Belsara.DocumentObjects.DocumentLongTermApplication = Me._document.LongTermApplication
            ' The company and the address are each stored as two lines and joined with CRLF so the
            ' cell shows two lines. If the second line is empty, the cell ends with a line break.
            exSheet.SetValue(CellKeys.委任先会社名, objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任先会社名1) & vbCrLf & objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任先会社名2))
            exSheet.SetValue(CellKeys.委任先氏名, objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任先氏名))
            exSheet.SetValue(CellKeys.委任先住所, objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任先住所1) & vbCrLf & objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任先住所2))

            ' An empty date defaults to today, so the form is dated the day it is printed. A
            ' string TryParse cannot read leaves the year, month and day cells unwritten.
            Dim strPowerAttorneyDate As String = objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任日)
            If System.String.IsNullOrEmpty(strPowerAttorneyDate) Then
                strPowerAttorneyDate = Date.Today.ToString("yyyy/MM/dd")
            End If
            Dim dt As Date
            If strPowerAttorneyDate.Length > 0 Then
                If System.DateTime.TryParse(strPowerAttorneyDate, dt) Then
                    ' Year, month and day are written as plain numbers without padding; for
                    ' example, month 4 prints as "4", not "04".
                    exSheet.SetValue(CellKeys.委任年, dt.Year.ToString)
                    exSheet.SetValue(CellKeys.委任月, dt.Month.ToString)
                    exSheet.SetValue(CellKeys.委任日, dt.Day.ToString)
                End If
            End If

            ' An empty dictionary means nothing has been entered for the long-term application.
            ' The building owner from the application summary then fills only the first address
            ' cell and the first name cell, and the second-line cells keep the template content.
            ' Otherwise all four stored entries are copied as they are, even when some are blank.
            Dim dicl As Boolean = objDoc.DataDictionary.Count <= 0
            If dicl Then
                Dim applicationSummary As Belsara.DocumentObjects.DocumentApplicationSummary = Me._document.ApplicationSummary
                exSheet.SetValue(CellKeys.委任元住所1, applicationSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.建築主都道府県) & applicationSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.建築主市区郡) & applicationSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.建築主区町村) & applicationSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.建築主番地))
                exSheet.SetValue(CellKeys.委任元氏名1, applicationSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.建築主氏名))
                applicationSummary = Nothing
            Else
                exSheet.SetValue(CellKeys.委任元住所1, objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任元住所1))
                exSheet.SetValue(CellKeys.委任元住所2, objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任元住所2))
                exSheet.SetValue(CellKeys.委任元氏名1, objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任元氏名1))
                exSheet.SetValue(CellKeys.委任元氏名2, objDoc.GetValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.委任元氏名2))
            End If

            objDoc = Nothing

            ' Always returns True; nothing in this method reports failure.
            Return True
        End Function

    End Class
End Namespace
