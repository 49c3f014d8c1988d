#Region "Option Statements"

Option Explicit On
Option Strict On
Option Compare Binary

#End Region ' Option Statements

#Region "Imports Statements"

Imports Belsara.BaseCollections

#End Region ' Imports Statements

Namespace Belsara.FixedDataObjects

    ''' <summary>
    ''' 評価対象項目のタイプデータクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class EvaluationItemType
        Inherits DataFixedKeyObjectItemBase(Of EvaluationItemTypes, EvaluationItemTypeKeys, EvaluationItemType)

#Region "Constructor Definitions"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="key"></param>
        ''' <remarks></remarks>
        Public Sub New(ownerCollection As EvaluationItemTypes, key As EvaluationItemTypeKeys)
            ' Key and owner collection pass to the base class unchanged. MustSelect starts False
            ' and AssessItemType starts None. EvaluationItemTypes sets both in its constructor. An
            ' item built anywhere else keeps these defaults until they are set by hand, and so
            ' does any key without a matching Case there.
            MyBase.New(ownerCollection, key)
        End Sub

#End Region ' Constructor Definitions

#Region "Sub Class Definitions"

#End Region ' Sub Class Definitions

#Region "Constant Definitions"

#End Region ' Constant Definitions

#Region "Property Definitions"

        ''' <summary>
        ''' 入力必須フラグ
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property MustSelect As Boolean = False

        ''' <summary>
        ''' 当てはまる評価項目を取得する
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property AssessItemType As AssessItemKeys = AssessItemKeys.None

#End Region ' Property Definitions

#Region "Method Definitions"

#End Region ' Method Definitions

#Region "Operator Definitions"

#End Region ' Operator Definitions

#Region "Function Definitions"

#End Region ' Function Definitions

#Region "Shared Function Definitions"

#End Region ' Shared Function Definitions

#Region "Event Handler Definitions"

#End Region ' Event Handler Definitions

    End Class

End Namespace
