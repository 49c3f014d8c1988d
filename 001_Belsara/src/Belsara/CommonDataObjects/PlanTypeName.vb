' Holds one plan type name of the user master as a keyed item of PlanTypeNameCollection; the class
' adds only a constructor to its base.
Imports Belsara.BaseCollections

Namespace Belsara.CommonDataObjects
    <Serializable()> _
    Public Class PlanTypeName
        Inherits DataCountKeyObjectItemBase(Of PlanTypeNameCollection, PlanTypeName)

#Region " 初期化 "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="key"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As PlanTypeNameCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub
#End Region ' 初期化

    End Class
End Namespace
