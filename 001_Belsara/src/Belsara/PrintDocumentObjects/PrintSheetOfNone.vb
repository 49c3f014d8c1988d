' Stands for a document with no sheet: it keeps the parent book, reports an empty sheet name and
' writes nothing when asked to fill a sheet.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    '''  シートを持たない
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfNone
        Inherits PrintSheetBase

        ''' <summary>
        '''  親ブックオブジェクト
        ''' </summary>
        ''' <remarks></remarks>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        '''  シートを持つブックオブジェクトを返します
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' The parent book comes from the constructor and never changes afterwards.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        '''  コンストラクタ シートなし
        ''' </summary>
        ''' <param name="outputDocument">建築設備体および付属しているシートを持つブックオブジェクト</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal outputDocument As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(outputDocument, pageNumber)
            _parentBookObject = outputDocument
        End Sub

        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' The empty name signals that no sheet is produced.
                Return ""
            End Get
        End Property

        ''' <summary>
        '''  シートに記入する
        ''' </summary>
        ''' <param name="exSheet">対象のシート<see cref="ExcelSheet">ExcelSheet</see></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            ' Nothing is written, and True is returned so callers treat the sheet as filled.
            Return True
        End Function

    End Class

End Namespace
