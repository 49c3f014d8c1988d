' Fire-alarm codes: the 100s cover detection (感知) and the 200s cover alarms (警報), with each tens
' step starting a new item. Unnumbered members count up, so 警報_その他 is 213.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitFireAlarmKeys
        None = -1
        等級 = 1
        '感知
        '種類
        感知_種類_自動火災報知設備等 = 100
        感知_種類_住宅用防災警報器ネットワーク
        感知_種類_住宅用防災警報器
        感知_種類_住宅用防災報知設備等
        '設置場所
        感知_設置場所_寝室居室台所等階段 = 110
        感知_設置場所_寝室台所等
        感知_設置場所_消防法に定める場所
        '種類・感度
        感知_種類感度 = 120
        '取付位置
        感知_取付位置 = 130
        '警報
        '設置場所
        警報_設置場所_居室のある各階設置 = 200
        警報_設置場所_住戸内に設置
        警報_設置場所_設置なし
        '警報音(1部）
        警報_警報音70dB = 210
        警報_警報音70dB150m2毎
        警報_警報音85dB350m2毎
        警報_その他
    End Enum
End Namespace
