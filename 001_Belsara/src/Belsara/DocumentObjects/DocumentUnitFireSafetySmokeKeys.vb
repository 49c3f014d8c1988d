' Smoke-control codes count up from 該当なし (1), so the 排煙形式 options take 2 to 6.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitFireSafetySmokeKeys
        None = -1
        該当なし = 1
        排煙形式_開放型廊下
        排煙形式_自然排煙
        排煙形式_機械排煙_一般
        排煙形式_機械排煙_加圧式
        排煙形式_その他
    End Enum
End Namespace
