' Maintenance codes: 等級 is 1, and each tens step from 100 to 140 starts one check group whose
' options count up, e.g. the drain items at 120 and 121.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitMaintenanceKeys
        None = -1
        等級 = 1
        '専用配管
        専用配管_コンクリート内への埋め込みなし = 100
        専用配管_他住戸専用部内への設置なし
        '地中埋設管
        地中埋設管_コンクリート打設なし = 110
        '排水管の性状等
        排水管の性状等_排水管内面が平滑 = 120
        排水管の性状等_たわみ抜け等が生じないよう設置
        '専用排水管 
        専用排水管_必要な清掃措置の確保 = 130
        '配管点検口
        配管点検口_主要接合部等の点検措置等の確保 = 140
    End Enum
End Namespace
