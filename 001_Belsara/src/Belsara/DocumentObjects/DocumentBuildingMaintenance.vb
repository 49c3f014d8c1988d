' Typed store for the building maintenance page; descriptions are enabled, and each accessor casts
' DocumentBuildingMaintenanceKeys to Integer before calling the base store.
Option Explicit On
Option Strict On

Imports Belsara.FixedDataObjects
Imports ZALLALOR
Imports ZALLALOR.PerformanceItems

Namespace Belsara.DocumentObjects
    Public Class DocumentBuildingMaintenance
        Inherits SimpleDocumentBase

#Region "初期化"
        ''' <summary>
        ''' Unlike the fire and renewal pages, no further description group is registered here.
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            UseDescription = True

            DisplayItemKey = WorkPageKeys.住棟_維持管理
        End Sub
#End Region

#Region "文字列"
        Public Function GetValue(ByVal key As DocumentBuildingMaintenanceKeys) As String
            Return BaseGetValue(CInt(key))
        End Function

        Public Function GetIntValue(ByVal key As DocumentBuildingMaintenanceKeys) As Integer
            Return BaseGetIntValue(CInt(key))
        End Function

        Public Function GetBoolValue(ByVal key As DocumentBuildingMaintenanceKeys) As Boolean
            Return BaseGetBoolValue(CInt(key))
        End Function

        Public Sub SetValue(ByVal key As DocumentBuildingMaintenanceKeys, ByVal value As String)
            BaseSetValue(CInt(key), value)
        End Sub
#End Region

    End Class

End Namespace
