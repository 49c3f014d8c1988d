' Owns the open user master documents, gives default names to new unsaved ones, and tracks which
' one is active. Open asks for a path when none is given, builds a CommonData with the next key,
' and adds it only if that document's own Open succeeds; Add then raises ItemAdded. ActiveItem and
' CommonData.Activate call each other, with a flag on each side ending the loop after one pass.
' Close closes the documents one by one, saving each, and clears the collection only if all of
' them closed.
Imports System.Windows.Forms
Imports Belsara.BaseCollections
Imports Belsara.Utilitys

Namespace Belsara.CommonDataObjects
    <Serializable()> _
    Public Class CommonDatas
        Inherits CountKeyCollectionBase(Of CommonDatas, CommonData)

        Public Event ItemAdded As CommonDatasEventHandler
        Public Event ActiveItemChanged As EventHandler

        <NonSerialized()> _
        Private _root As ZALLALOR.Root = Nothing

        Private _activeItem As CommonData = Nothing
        ''' <summary>
        ''' True while the ActiveItem setter runs, so the Activate call it makes cannot enter the
        ''' setter a second time.
        ''' </summary>
        Private _activeItemChanging As Boolean = False

        ''' <summary>
        ''' Counter for the default names of unsaved documents. It only grows, so a name is not
        ''' reused after its document closes.
        ''' </summary>
        Private _nameNumber As Integer = 1

        Public Sub New(ByVal root As ZALLALOR.Root)
            MyBase.New()
            _root = root
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If Not _disposed Then
                _root = Nothing
                _activeItem = Nothing
                MyBase.Dispose(disposing)
            End If
        End Sub

        Protected Overrides Function CreateItem(ByVal key As Integer, ByVal args As ObjectCreateItemArgs) As Object
            Return New CommonData(Me, key)
        End Function

        Public Overridable ReadOnly Property Root() As ZALLALOR.Root
            Get
                Return _root
            End Get
        End Property

#Region " アクティブアイテム "

        Public Overridable Property ActiveItem() As CommonData
            Get
                Return _activeItem
            End Get
            Set(ByVal Value As CommonData)
                ' Example: setting ActiveItem to document B while A is active calls B.Activate,
                ' which tries to set ActiveItem to B again. That inner set is skipped because of
                ' _activeItemChanging, then _activeItem becomes B and one ActiveItemChanged is
                ' raised. Setting Nothing skips Activate and raises the event with no document.
                If _activeItem IsNot Value AndAlso Not _activeItemChanging Then
                    _activeItemChanging = True
                    If Value IsNot Nothing Then
                        Value.Activate()
                    End If
                    _activeItem = Value
                    RaiseEvent ActiveItemChanged(Me, New CommonDataEventArgs(_activeItem))
                    _activeItemChanging = False
                End If
            End Set
        End Property

#End Region ' アクティブアイテム

#Region " アイテム全体"

        Protected Overrides Sub Add(ByVal item As CommonData)
            ' A document without a path gets the next default name. Setting Text marks it unsaved,
            ' so Saved is restored right after. Example: two new documents in a row become
            ' ユーザーマスター1 and ユーザーマスター2, while an opened file keeps its file name.
            If item.FilePath.Length = 0 Then
                item.Text = "ユーザーマスター" & _nameNumber.ToString()
                item.Saved = True
                _nameNumber += 1
            End If
            MyBase.Add(item)
            ' Keeps _newKey above every key added so far. Example: adding key 5 while _newKey is 3
            ' moves it to 6.
            If item.Key >= _newKey Then
                _newKey = item.Key + 1
            End If
            RaiseEvent ItemAdded(Me, New CommonDataEventArgs(item))
        End Sub

#End Region ' アイテム全体

#Region " 開く "

        Public Function Open(ByVal filePath As String) As CommonData
            Dim document As CommonData = Nothing

            ' An empty path shows an open dialog, and FilterIndex 2 preselects the filter for the
            ' product's own extension. Cancelling leaves the path empty, and Nothing is returned.
            If filePath.Length = 0 Then
                Dim dlg As New OpenFileDialog()
                dlg.InitialDirectory = _root.AppConfig.CurrentFolderPath
                dlg.Filter = "すべてのファイル (*.*)|*.*|" & Application.ProductName & " ファイル (*" & CommonData.DefaultFileExtension & ")|*" & CommonData.DefaultFileExtension
                dlg.FilterIndex = 2
                If dlg.ShowDialog() = DialogResult.OK Then
                    filePath = dlg.FileName
                End If
                dlg.Dispose()
                dlg = Nothing
            End If

            If filePath.Length <> 0 Then
                ' The document is created with the next key but joins the collection only after it
                ' has loaded; a failed open returns Nothing.
                document = DirectCast(CreateItem(_newKey, New ObjectCreateItemArgs(Me.ItemType)), CommonData)
                If document.Open(filePath) Then
                    Add(document)
                Else
                    document = Nothing
                End If
            End If

            Return document
        End Function

#End Region ' 開く

#Region " 閉じる "

        Public Function Close() As Boolean
            Dim result As Boolean = True
            ' Closes from the last item back and stops at the first item that fails to close; Clear
            ' runs only when every item closed.
            For i As Integer = Me.Count - 1 To 0 Step -1
                If Not Me.ItemAt(i).Close() Then
                    result = False
                    Exit For
                End If
            Next
            If result Then
                Clear()
            End If
            Return result
        End Function

#End Region ' 閉じる

    End Class
End Namespace
