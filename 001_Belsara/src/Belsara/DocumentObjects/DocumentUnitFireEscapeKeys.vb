' Escape-equipment codes count up from 該当なし (1). The 避難器具 choices run from 2 to 12 (その他), and the
' five 内容 slots take 13 to 17.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitFireEscapeKeys
        None = -1
        該当なし = 1
        避難器具_直通階段に通ずるバルコニー
        避難器具_隣戸に通ずるバルコニー
        避難器具_避難ロープ
        避難器具_避難はしご
        避難器具_滑り台
        避難器具_避難用タラップ
        避難器具_避難橋
        避難器具_滑り棒
        避難器具_緩降機
        避難器具_救助袋
        避難器具_その他
        避難器具_その他_内容1
        避難器具_その他_内容2
        避難器具_その他_内容3
        避難器具_その他_内容4
        避難器具_その他_内容5
    End Enum
End Namespace
