' Builds the fixed lookup of detailed construction methods. Each key is added with a display
' label, and the Note of the item that Add returns is set to the same label. The enum under #If
' False is excluded from compilation.
Namespace Belsara.FixedDataObjects
#If False Then
<Serializable()> Public Enum ConstructionDetailTypeKeys
    None
    ''' <summary>木造（在来工法）</summary>
    木造_在来工法
    ''' <summary>木造（２×４）</summary>
    木造_２Ｘ４
    ''' <summary>木造（プレハブ）</summary>
    木造_プレハブ
    ''' <summary>ＲＣ造（一般）</summary>
    ＲＣ造_一般
    ''' <summary>ＲＣ造（プレハブ）</summary>
    ＲＣ造_プレハブ
    ''' <summary>Ｓ造（一般）</summary>
    Ｓ造_一般
    ''' <summary>Ｓ造（プレハブ）</summary>
    Ｓ造_プレハブ
    ''' <summary>ＳＲＣ造</summary>
    ＳＲＣ造
End Enum
#End If
<Serializable()> Public Class ConstructionDetailTypes
    Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of ConstructionDetailTypes, ConstructionDetailTypeKeys)
    Public Sub New()
        ' None is added first with empty label and Note, so the unspecified case has its own entry
        ' next to the real methods.
        With Me.Add(ConstructionDetailTypeKeys.None, "")
            .Note = ""
        End With
        ' Key names turn the bracketed part of a label into an underscore suffix. For example, the
        ' key 木造_２Ｘ４ is shown as 木造（２×４）, so key and label are spelled differently.
        With Me.Add(ConstructionDetailTypeKeys.木造_在来工法, "木造（在来工法）")
            .Note = "木造（在来工法）"
        End With
        With Me.Add(ConstructionDetailTypeKeys.木造_２Ｘ４, "木造（２×４）")
            .Note = "木造（２×４）"
        End With
        With Me.Add(ConstructionDetailTypeKeys.木造_プレハブ, "木造（プレハブ）")
            .Note = "木造（プレハブ）"
        End With
        With Me.Add(ConstructionDetailTypeKeys.ＲＣ造_一般, "ＲＣ造（一般）")
            .Note = "ＲＣ造（一般）"
        End With
        With Me.Add(ConstructionDetailTypeKeys.ＲＣ造_プレハブ, "ＲＣ造（プレハブ）")
            .Note = "ＲＣ造（プレハブ）"
        End With
        With Me.Add(ConstructionDetailTypeKeys.Ｓ造_一般, "Ｓ造（一般）")
            .Note = "Ｓ造（一般）"
        End With
        With Me.Add(ConstructionDetailTypeKeys.Ｓ造_プレハブ, "Ｓ造（プレハブ）")
            .Note = "Ｓ造（プレハブ）"
        End With
        With Me.Add(ConstructionDetailTypeKeys.ＳＲＣ造, "ＳＲＣ造")
            .Note = "ＳＲＣ造"
        End With
    End Sub
End Class
End Namespace
