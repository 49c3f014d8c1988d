' Holds one user master name for a room outside the dwelling units, as a keyed item of
' NonUnitRoomNameCollection; everything beyond the constructor comes from the base class.
Imports Belsara.BaseCollections

Namespace Belsara.CommonDataObjects
    <Serializable()> _
    Public Class NonUnitRoomName
        Inherits DataCountKeyObjectItemBase(Of NonUnitRoomNameCollection, NonUnitRoomName)
#Region " 目的 "
        'COMMONファイルに保持する属性。
        'ユーザーマスターに格納する住戸以外の「室名」。
#End Region ' 目的

#Region " 初期化 "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="key"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As NonUnitRoomNameCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub
#End Region ' 初期化

    End Class
End Namespace
