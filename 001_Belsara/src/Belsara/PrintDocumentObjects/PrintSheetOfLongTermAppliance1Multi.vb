' Fills the first-page attachment that lists applicants 2 through 6 from the long-term application
' data. Each applicant's address and name are built by joining two stored parts with a CRLF. When
' the long-term data dictionary is empty, only the header and footer are written and no applicant
' cell is set. Unlike the first page, there is no fallback to the application summary.
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfLongTermAppliance1Multi
        Inherits PrintSheetBase

        ''' <summary>
        ''' Members without a value take the previous value plus one, so each name cell directly
        ''' follows its address cell: 1001/1002 for applicant 2, up to 1041/1042 for applicant 6.
        ''' </summary>
        Private Enum CellKeys
            申請者2住所 = 1001
            申請者2氏名
            申請者3住所 = 1011
            申請者3氏名
            申請者4住所 = 1021
            申請者4氏名
            申請者5住所 = 1031
            申請者5氏名
            申請者6住所 = 1041
            申請者6氏名
        End Enum

        ''' <summary>
        ''' Holds the book passed to the constructor, which BookBase returns.
        ''' </summary>
        Private ReadOnly _parentBookObject As PrintDocumentBase

        Public Sub New(ByVal printDocumentOfLongTermAppliance As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTermAppliance, pageNumber)
            Me._parentBookObject = printDocumentOfLongTermAppliance
        End Sub

        Public Overloads Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                Return "第一面別紙"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)

            With _document.LongTermApplication
                Dim noData As Boolean = (.DataDictionary.Count <= 0)
                ' With an empty dictionary nothing is written, so every applicant cell keeps
                ' whatever the sheet already holds.
                If noData Then
                Else
                    ' The CRLF is added even when a part is empty, so an empty second part leaves
                    ' the first part followed by a line break.
                    exSheet.SetValue(CellKeys.申請者2住所, .GetValue(DocumentLongTermApplicationKeys.申請者2住所1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者2住所2))
                    exSheet.SetValue(CellKeys.申請者2氏名, .GetValue(DocumentLongTermApplicationKeys.申請者2氏名1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者2氏名2))

                    exSheet.SetValue(CellKeys.申請者3住所, .GetValue(DocumentLongTermApplicationKeys.申請者3住所1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者3住所2))
                    exSheet.SetValue(CellKeys.申請者3氏名, .GetValue(DocumentLongTermApplicationKeys.申請者3氏名1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者3氏名2))

                    exSheet.SetValue(CellKeys.申請者4住所, .GetValue(DocumentLongTermApplicationKeys.申請者4住所1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者4住所2))
                    exSheet.SetValue(CellKeys.申請者4氏名, .GetValue(DocumentLongTermApplicationKeys.申請者4氏名1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者4氏名2))

                    exSheet.SetValue(CellKeys.申請者5住所, .GetValue(DocumentLongTermApplicationKeys.申請者5住所1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者5住所2))
                    exSheet.SetValue(CellKeys.申請者5氏名, .GetValue(DocumentLongTermApplicationKeys.申請者5氏名1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者5氏名2))

                    exSheet.SetValue(CellKeys.申請者6住所, .GetValue(DocumentLongTermApplicationKeys.申請者6住所1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者6住所2))
                    exSheet.SetValue(CellKeys.申請者6氏名, .GetValue(DocumentLongTermApplicationKeys.申請者6氏名1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者6氏名2))

                End If

            End With

            Return True
        End Function
    End Class

End Namespace
