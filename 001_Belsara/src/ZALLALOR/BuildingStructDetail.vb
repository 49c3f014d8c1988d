' Declares state for a partial form class based on BuildingWorkPageFormBase. It holds a designer
' component container, a construction type key, initialization flags, a position mode, and one
' CheckGroupManager for each related group of check boxes. Each manager is declared WithEvents, so
' its events can be bound with Handles clauses anywhere in the partial class. None of the fields
' has an initializer, so each starts at its type's default value until it is assigned.
Option Strict On

Imports ZALLALOR.BuildingParentChildConst
Imports ZALLALOR.SettingCaptions
Imports GrapeCity.Win.ElTabelleSheet

Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BuildingStructDetail
    Inherits BuildingWorkPageFormBase

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' With no initializer, this starts at the enum's zero value until assigned.
    ''' </summary>
    Private _constructionType As Belsara.FixedDataObjects.ConstructionTypeKeys

    ''' <summary>
    ''' Defaults to False, so the page counts as not initializing until this flag is set.
    ''' </summary>
    Private _pageInitializing As Boolean

    '各種X(チェックボックス)-Y(同一値がセットされたチェックボックス)の関係は以下のとおり
    Private WithEvents _isolationRankSnowCheckGroupManager As CheckGroupManager   '免震等級(雪)
    ''' <summary>
    ''' Because of WithEvents, assigning a new manager to this field moves any Handles-bound
    ''' handlers from the old manager to the new one.
    ''' </summary>
    Private WithEvents _isolationH12SubCheckGroupManager As CheckGroupManager     '免震構造関連書類
    Private WithEvents _otherRankCollapseCheckGroupManager As CheckGroupManager   '崩壊等級
    Private WithEvents _otherRankDamageCheckGroupManager As CheckGroupManager     '損傷等級
    Private WithEvents _otherRankWindCheckGroupManager As CheckGroupManager     '極めて稀に発生する暴風等に対する安全性を確かめることができる構造方法とした旨の認定書等
    Private WithEvents _otherRankSnowCheckGroupManager As CheckGroupManager
    Private WithEvents _otherCalcMethodCheckGroupManager As CheckGroupManager       '他の建築確認申請で使用した構造計算書（計算方法2）
    Private WithEvents _otherHorizontalMemberCheckGroupManager As CheckGroupManager
    Private WithEvents _otherGroundCheckGroupManager As CheckGroupManager
    Private WithEvents _pileFoundationTypeCheckGroupManager As CheckGroupManager   '杭基礎の種類
    Private WithEvents _pileFoundationMethodCheckGroupManager As CheckGroupManager '工法
    Private WithEvents _otherCredential1_1CheckGroupManager As CheckGroupManager  '認定書等(損傷等級)
    Private WithEvents _otherCredential1_2CheckGroupManager As CheckGroupManager  '認定書等(崩壊等級)
    Private WithEvents _otherCredential1_4CheckGroupManager As CheckGroupManager  '認定書等(暴風)
    Private WithEvents _otherCredential1_5CheckGroupManager As CheckGroupManager
    Private WithEvents _structureMethodCheckGroupManager As CheckGroupManager       '構造小屋根基礎
    Private WithEvents _groundFormCheckGroupManager As CheckGroupManager       '形式
    Private WithEvents _improveStructureMethodCheckGroupManager As CheckGroupManager       '構造小屋根基礎
    Private WithEvents _improveFormCheckGroupManager As CheckGroupManager       '形式
    Private WithEvents _improveModeCheckGroupManager As CheckGroupManager       'モード

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Private _initializeSheetPositionMode As Integer
    ''' <summary>
    ''' Starts as False until assigned.
    ''' </summary>
    Private _initializeRefreshFlag As Boolean

End Class
End Namespace
