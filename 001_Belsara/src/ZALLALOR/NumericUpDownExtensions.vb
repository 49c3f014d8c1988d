Imports System.Runtime.CompilerServices
''' <summary>
''' 数値の欄（NumericUpDown）の拡張
''' </summary>
Public Module NumericUpDownExtensions

    ''' <summary>
    ''' 打たれた文字を Value に取り込ませる。Mono の NumericUpDown は同じ文字で値を表示し直した後に最初に打たれた文字を
    ''' Value に取り込まないので、表示の文字を入れ直す
    ''' </summary>
    <Extension()>
    Public Sub TakeTypedText(ByVal box As NumericUpDown)
        Dim shownText As String = box.Text
        box.Text = ""
        box.Text = shownText
    End Sub

End Module
