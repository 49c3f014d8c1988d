' Builds a fixed, serializable collection of architect office kinds keyed by
' ArchitectsOfficeTypeKeys, filled once in the constructor with two entries whose Note repeats the
' name text.
Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class ArchitectsOfficeTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys)

        Public Sub New()
            Dim i As BaseCollections.DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys)
            ' The same variable is reused, so each Note must be set before the next Add.
            i = MyBase.Add(ArchitectsOfficeTypeKeys.一級建築士事務所, "一級建築士事務所")
            i.Note = "一級建築士事務所"
            i = MyBase.Add(ArchitectsOfficeTypeKeys.二級建築士事務所, "二級建築士事務所")
            i.Note = "二級建築士事務所"
        End Sub

    End Class

End Namespace
