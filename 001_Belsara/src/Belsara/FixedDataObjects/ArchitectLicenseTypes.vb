' Builds a fixed, serializable collection of architect license kinds keyed by
' ArchitectLicenseTypeKeys, filled once in the constructor with two entries whose Note repeats the
' name text.
Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class ArchitectLicenseTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys)

        Public Sub New()
            Dim i As BaseCollections.DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys)
            ' Add returns the new item, and the next line sets its Note on it.
            i = MyBase.Add(ArchitectLicenseTypeKeys.一級建築士, "一級建築士")
            i.Note = "一級建築士"
            i = MyBase.Add(ArchitectLicenseTypeKeys.二級建築士, "二級建築士")
            i.Note = "二級建築士"
        End Sub

    End Class

End Namespace
