' Builds the three-entry lookup of structural types. Each key is registered with its label, and
' the Note of the returned item is set to match; the #If False enum is not compiled.
Namespace Belsara.FixedDataObjects
#If False Then
<Serializable()> Public Enum ConstructionTypeKeys
    ''' <summary>鉄筋コンクリート造等</summary>
    鉄筋
    ''' <summary>鉄骨造</summary>
    鉄骨
    ''' <summary>木造軸組・枠組壁工法</summary>
    木造
End Enum
#End If
<Serializable()> Public Class ConstructionTypes
    Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of ConstructionTypes, ConstructionTypeKeys)
    Public Sub New()
        ' Keys are short forms of their labels; for example, 鉄筋 stands for 鉄筋コンクリート造等.
        With Me.Add(ConstructionTypeKeys.鉄筋, "鉄筋コンクリート造等")
            .Note = "鉄筋コンクリート造等"
        End With
        With Me.Add(ConstructionTypeKeys.鉄骨, "鉄骨造")
            .Note = "鉄骨造"
        End With
        With Me.Add(ConstructionTypeKeys.木造, "木造軸組・枠組壁工法")
            .Note = "木造軸組・枠組壁工法"
        End With
    End Sub
End Class
End Namespace
