' Builds the fixed lookup of fire-protection zone designations. Each key is added with a label,
' and the Note of the returned item is set to the same text. The enum inside #If False is excluded
' from compilation.
Namespace Belsara.FixedDataObjects
#If False Then
<Serializable()> Public Enum DisasterAreaTypeKeys
    ''' <summary>防火地域</summary>
    防火地域
    ''' <summary>準防火地域</summary>
    準防火地域
    ''' <summary>指定なし</summary>
    指定なし
    ''' <summary>防火地域と準防火地域</summary>
    防火地域と準防火地域
    ''' <summary>防火地域と指定なし</summary>
    防火地域と指定なし
    ''' <summary>準防火地域と指定なし</summary>
    準防火地域と指定なし
    ''' <summary>防火地域と準防火地域と指定なし</summary>
    防火地域と準防火地域と指定なし
End Enum
#End If
<Serializable()> Public Class DisasterAreaTypes
    Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of DisasterAreaTypes, DisasterAreaTypeKeys)
    Public Sub New()
        With Me.Add(DisasterAreaTypeKeys.防火地域, "防火地域")
            .Note = "防火地域"
        End With
        With Me.Add(DisasterAreaTypeKeys.準防火地域, "準防火地域")
            .Note = "準防火地域"
        End With
        With Me.Add(DisasterAreaTypeKeys.指定なし, "指定なし")
            .Note = "指定なし"
        End With
        ' Combined designations are separate entries, not built from the single ones. The lookup
        ' therefore holds seven distinct keys, and any other combination would need its own key
        ' and Add call.
        With Me.Add(DisasterAreaTypeKeys.防火地域と準防火地域, "防火地域と準防火地域")
            .Note = "防火地域と準防火地域"
        End With
        With Me.Add(DisasterAreaTypeKeys.防火地域と指定なし, "防火地域と指定なし")
            .Note = "防火地域と指定なし"
        End With
        With Me.Add(DisasterAreaTypeKeys.準防火地域と指定なし, "準防火地域と指定なし")
            .Note = "準防火地域と指定なし"
        End With
        With Me.Add(DisasterAreaTypeKeys.防火地域と準防火地域と指定なし, "防火地域と準防火地域と指定なし")
            .Note = "防火地域と準防火地域と指定なし"
        End With
    End Sub
End Class
End Namespace
