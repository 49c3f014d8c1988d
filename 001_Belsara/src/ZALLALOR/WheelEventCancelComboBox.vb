Namespace ZALLALOR
''' <summary>
''' マウスホイールで選択項目が変わらないコンボボックス
''' </summary>
Public Class WheelEventCancelComboBox : Inherits ComboBox

    ''' <summary>
    ''' Setting Handled to True and skipping the base call stops the wheel from changing the
    ''' selected item.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        Dim he As HandledMouseEventArgs = TryCast(e, HandledMouseEventArgs)
        If he IsNot Nothing Then he.Handled = True
    End Sub

End Class
End Namespace
