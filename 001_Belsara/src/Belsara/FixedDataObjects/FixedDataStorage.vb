' Holds two ElTabelle sheets created by the form designer, one of prefectures and one of
' energy-saving regions, and exposes them read-only. The enums name the zero-based column of each
' field in those sheets. Callers can then address cells by meaning rather than by a bare index.
#Region "Option Statements"

Option Explicit On
Option Strict On
Option Compare Binary

#End Region ' Option Statements

#Region "Imports Statements"

Imports Belsara.Utilities
Imports Belsara.ElTabelle
Imports GrapeCity.Win.ElTabelleSheet

#End Region ' Imports Statements

Namespace Belsara.FixedDataObjects

    Partial Public Class FixedDataStorage

#Region "Constructor Definitions"

#End Region ' Constructor Definitions

#Region "Sub Class Definitions"

        ''' <summary>
        ''' Column order in the energy-saving region sheet: memo, region key, prefecture name, then
        ''' the list of municipality names. The values must match the sheet's layout.
        ''' </summary>
        Public Enum EnergySavingRegionSheetCols
            地域メモ = 0
            地域キー = 1
            都道府県名 = 2
            市区町村名の列挙 = 3
        End Enum

        ''' <summary>
        ''' Column order in the prefecture sheet: key first, then prefecture name.
        ''' </summary>
        Public Enum PrefecturesSheetCols
            Key = 0
            都道府県名 = 1
        End Enum

#End Region ' Sub Class Definitions

#Region "Constant Definitions"
#End Region ' Constant Definitions

#Region "Field Definitions"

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

#End Region ' Field Definitions

        Public ReadOnly Property PrefecturesSheet() As Sheet
            Get
                Return _prefecturesSheet
            End Get
        End Property

        Public ReadOnly Property EnergySavingRegionSheet() As Sheet
            Get
                Return _energySavingRegionSheet
            End Get
        End Property


        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

        End Sub

    End Class

End Namespace
