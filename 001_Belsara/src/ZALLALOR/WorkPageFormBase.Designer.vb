Namespace ZALLALOR

    Partial Class WorkPageFormBase
        Inherits Form

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            'ほかのフォームオブジェクトが参照した場合のためDisposeが必要
            If Not _disposed Then
                If disposing Then
                    If _editManager IsNot Nothing Then _editManager.Dispose()
                End If
                _root = Nothing
                _document = Nothing
                _editManager = Nothing
                _disposed = True
                Call MyBase.Dispose(disposing)
            End If
        End Sub

    End Class

End Namespace
