' Block keys 100, 300, 500 and 700, spaced 200 apart, with None as 0.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitSoundLightFloorBlockKeys
        None = 0
        上階_最高 = 100
        上階_最低 = 300
        下階_最高 = 500
        下階_最低 = 700
    End Enum
End Namespace
