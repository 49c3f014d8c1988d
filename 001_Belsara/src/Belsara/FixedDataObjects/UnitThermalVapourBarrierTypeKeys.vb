' Numbers three vapour barrier input kinds 1 to 3 for the fixed collection.
Option Strict On
Option Explicit On 
Namespace Belsara.FixedDataObjects
#If False Then
    Public Enum UnitThermalVapourBarrierTypeKeys
        防湿層の設置 = 1
        除外規定適用 = 2
        認定書等の活用 = 3
    End Enum
#End If
End Namespace
