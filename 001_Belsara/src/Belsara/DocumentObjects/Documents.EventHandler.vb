' Declares the document event-handler signature: a sender plus DocumentEventArgs.
Imports Belsara.VirtualObjects

Namespace Belsara.DocumentObjects

    Public Delegate Sub DocumentsEventHandler(ByVal sender As Object, ByVal e As DocumentEventArgs)

End Namespace
