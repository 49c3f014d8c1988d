' Numbers three solar-radiation input kinds 1 to 3 for the matching fixed collection.
Option Strict On
Option Explicit On 
Namespace Belsara.FixedDataObjects
#If False Then
    Public Enum UnitThermalHeatThroughRatioSolarradiationTypeKeys
        夏期日射侵入率 = 1
        建具等基準 = 2
        夏期日射取得係数 = 3
    End Enum
#End If
End Namespace
