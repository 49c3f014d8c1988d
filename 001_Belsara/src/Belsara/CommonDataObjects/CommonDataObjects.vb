' Declares a value type holding one applicant's company, person, postal address, phone and
' qualification text, with two Integer fields, DataType and IndexKey. It also declares a delegate
' type for handlers that take a sender and a CommonDataEventArgs.
Imports System
Imports Belsara
Namespace Belsara.CommonDataObjects
#Region "申請者情報"
    Public Structure ApplicantStruct

        Dim 会社名カナ As String
        Dim 会社名 As String
        Dim 氏名カナ As String
        Dim 氏名 As String
        Dim 郵便番号 As String
        Dim 都道府県 As String
        Dim 市区郡 As String
        Dim 区町村 As String
        Dim 番地 As String
        Dim 電話番号 As String
        Dim 資格 As String
        Dim 資格入力 As String
        Dim 登録 As String
        Dim 事務所資格 As String
        Dim 事務所入力 As String
        Dim 知事登録 As String
        Dim DataType As Integer
        Dim IndexKey As Integer
    End Structure


#End Region

    Public Delegate Sub CommonDatasEventHandler(ByVal sender As Object, ByVal e As CommonDataEventArgs)

End Namespace
