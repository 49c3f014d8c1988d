' Keeps the set of open documents, tracks which one is active, and maintains a recent-file list
' stored in the application configuration. Open creates a Document with the next free key and lets
' it load a file. Only after a successful load does it call Add, which names new documents,
' advances the key counter and raises ItemAdded. Close works from the last document back and
' removes each one that agrees to close. The recent-file list is loaded from the configuration in
' the constructor and written back after every change, and each write is followed by
' FileAccessHistryChanged.
Option Strict On

Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects
    <Serializable()> _
    Public Class Documents : Inherits CountKeyCollectionBase(Of Documents, Document)

#Region "Documentsコンストラクタ"
        ''' <summary>
        ''' _root has to be set, and the history list created, before LoadFileAccessHistrys runs.
        ''' The load reads from _root.AppConfig into _fileAccessHistrys.
        ''' </summary>
        Public Sub New(ByVal root As ZALLALOR.Root)
            MyBase.New()
            _root = root

            _fileAccessHistrys = New List(Of String)
            Call Me.LoadFileAccessHistrys()

        End Sub

        ''' <summary>
        ''' Does its cleanup only while _disposed is False. It drops the root and active-document
        ''' references before handing over to the base disposal.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If Not (_disposed) Then

                _root = Nothing
                _activeItem = Nothing

                MyBase.Dispose(disposing)

            End If
        End Sub
#End Region

#Region "オーバーライドメソッド"
        ''' <summary>
        ''' Ignores args and builds a Document owned by this collection under the given key. Open
        ''' calls this with _newKey.
        ''' </summary>
        Protected Overrides Function CreateItem(ByVal key As Integer, _
                                ByVal args As ObjectCreateItemArgs) As Object
            Return New Document(Me, key)
        End Function
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' Marked NonSerialized, so this reference is not part of the serialized form and a
        ''' deserialized instance starts with no root.
        ''' </summary>
        <NonSerialized()> _
        Protected _root As ZALLALOR.Root = Nothing
        Public Overridable ReadOnly Property Root() As ZALLALOR.Root
            Get
                Return _root
            End Get
        End Property

        Public Event ItemAdded As DocumentsEventHandler

        Protected _activeItem As Document = Nothing
        Protected _activeItemChanging As Boolean = False
        Public Event ActiveItemChanged As EventHandler

        Public Overridable Property ActiveItem() As Document
            Get
                Return _activeItem
            End Get
            Set(ByVal value As Document)
                ' Assigning the document that is already active does nothing. _activeItemChanging
                ' blocks re-entry: if Activate or an ActiveItemChanged handler sets ActiveItem
                ' again, that nested assignment is ignored. Activate runs before _activeItem
                ' changes, so during it ActiveItem still returns the previous document. Assigning
                ' Nothing skips Activate but still raises the event.
                If _activeItem IsNot value Then
                    If Not _activeItemChanging Then
                        _activeItemChanging = True
                        If value IsNot Nothing Then
                            Call value.Activate()
                        End If
                        _activeItem = value
                        RaiseEvent ActiveItemChanged(Me, New DocumentEventArgs(_activeItem))
                        _activeItemChanging = False
                    End If
                End If
            End Set
        End Property
#End Region

#Region "メソッド"
        Protected Overrides Sub Add(ByVal item As Document)
            ' True for a document with no file path, or one opened with a temporary path. Such a
            ' document is named from _nameNumber, so successive documents become 物件1, then 物件2. Or
            ' evaluates both sides, so FilePath and TempFilePath are both read every time.
            If item.FilePath.Length = 0 Or item.TempFilePath.Length > 0 Then
                '新規の場合は仮ファイル名を設定
                item.Text = "物件" & _nameNumber.ToString
                item.Saved = True   '保存を不要とする
                _nameNumber += 1
            End If

            MyBase.Add(item)

            ' Keeps _newKey above every key added so far. For example, adding a document with key
            ' 5 while _newKey is 3 sets _newKey to 6, so the next CreateItem call in Open uses an
            ' unused key.
            If item.Key >= _newKey Then
                _newKey = item.Key + 1

            End If

            RaiseEvent ItemAdded(Me, New DocumentEventArgs(item))
        End Sub
#End Region

#Region "ドキュメント操作メソッド"
        ''' <summary>
        ''' With an empty filePath, the user picks a file. Cancelling leaves the path empty, and the
        ''' function returns Nothing. A document whose own Open returns False is discarded before
        ''' Add. It never enters the collection, and _newKey is not advanced.
        ''' </summary>
        Public Function Open(ByVal filePath As String, Optional ByVal temporaryFilePath As String = "") As Document
            Dim document As Document = Nothing
            If filePath.Length = 0 Then
                '初期物件が設定されていない場合
                Using openFileDialog As New OpenFileDialog
                    openFileDialog.InitialDirectory = _root.AppConfig.CurrentFolderPath
                    openFileDialog.Filter = "すべてのファイル (*.*)|*.*|" & _
                                            Application.ProductName & " ファイル (*" & Document.DefaultFileExtension & ")|*" & Document.DefaultFileExtension
                    ' FilterIndex counts from 1, so 2 preselects the product-file filter instead
                    ' of all files.
                    openFileDialog.FilterIndex = 2
                    '「OK」（開く）が選択された場合
                    If openFileDialog.ShowDialog() = DialogResult.OK Then
                        filePath = openFileDialog.FileName
                    End If
                End Using

            End If

            If filePath.Length <> 0 Then
                document = CType(Me.CreateItem(_newKey, New ObjectCreateItemArgs(Me.ItemType)), Document)
                ' This must be set before document.Open and Add, because Add checks TempFilePath
                ' to decide whether the document gets a generated name.
                document.TempFilePath = temporaryFilePath
                If document.Open(filePath) Then
                    Call Me.Add(document)
                Else
                    document = Nothing
                End If
            End If

            Return document
        End Function

        ''' <summary>
        ''' Closes documents from last to first and stops at the first one whose Close returns
        ''' False; the result reports whether that happened. Closed documents are removed, and the
        ''' one that refused stays with those before it.
        ''' </summary>
        Public Function Close() As Boolean
            Dim ret As Boolean = True
            For i As Integer = Me.Count - 1 To 0 Step -1
                If Not Me.ItemAt(i).Close Then
                    ret = False
                    Exit For
                End If
                Me.RemoveAt(i)
            Next
            ' Reached only when every document agreed to close.
            If ret Then
                Me.Clear()
            End If
            Return ret
        End Function

#End Region

#Region "プロパティ"

        ''' <summary>
        ''' NameNumberは次回新規物件作成時の番号です
        ''' </summary>
        Protected _nameNumber As Integer = 1
        ''' <summary>
        ''' Changing this changes the number Add uses for the next generated document name.
        ''' </summary>
        Public Property NameNumber As Integer
            Get
                Return _nameNumber
            End Get
            Set(value As Integer)
                _nameNumber = value
            End Set
        End Property

        Public Event FileAccessHistryChanged As EventHandler

        ''' <summary>
        ''' Upper bound on the recent-file list. It limits loading to slots 1 to 10 and is also used
        ''' when trimming and saving.
        ''' </summary>
        Protected ReadOnly fileAccessHistryMaxCount As Integer = 10
        Protected _fileAccessHistrys As List(Of String) = Nothing

        Protected Sub LoadFileAccessHistrys()
            _fileAccessHistrys.Clear()
            Dim wStr As String
            ' Configuration slots are numbered from 1. The first empty slot ends the load, so
            ' entries stored after a gap are not read.
            For i As Integer = 1 To fileAccessHistryMaxCount
                wStr = _root.AppConfig.GetFileAccessHistry(i)
                If wStr.Length = 0 Then
                    Exit For
                Else
                    _fileAccessHistrys.Add(wStr)
                End If
            Next
        End Sub

        Protected Sub SaveFileAccessHistrys()
            ' The configuration is cleared first so that slots beyond the current list length do
            ' not keep old paths. Entries are then written to slot 1 onward, at most ten of them.
            _root.AppConfig.ClearFileAccessHistrys()
            Dim cnt As Integer = 1
            For Each item As String In _fileAccessHistrys
                Call _root.AppConfig.SetFileAccessHistry(cnt, item)
                cnt += 1
                If cnt > fileAccessHistryMaxCount Then
                    Exit For
                End If
            Next
        End Sub

        Public ReadOnly Property FileAccessHistrys() As String()
            Get
                ' ToArray returns a new array, so callers cannot change the internal list through
                ' the returned array.
                Return _fileAccessHistrys.ToArray
            End Get
        End Property

        ''' <summary>
        ''' 履歴ファイルの追加を行う
        ''' </summary>
        Public Sub AddFileAccessHistry(ByVal addfilePath As String)
            Dim wStr As String
            '既にファイル名が存在している場合は一旦削除
            For i As Integer = _fileAccessHistrys.Count - 1 To 0 Step -1
                wStr = _fileAccessHistrys(i)
                If System.IO.Path.GetFullPath(wStr) = System.IO.Path.GetFullPath(addfilePath) Then
                    _fileAccessHistrys.RemoveAt(i)
                End If
            Next

            '一番上に追加
            _fileAccessHistrys.Insert(0, addfilePath)
            '最大数を越える場合、下のを削除
            If _fileAccessHistrys.Count > fileAccessHistryMaxCount Then
                _fileAccessHistrys.RemoveAt(_fileAccessHistrys.Count - 1)
            End If

            ' Saves before raising the event, so handlers see the configuration already updated.
            Call SaveFileAccessHistrys()
            Call OnFileAccessHistryChanged(New EventArgs())
        End Sub

        ''' <summary>
        ''' 履歴ファイルの初期化を行う
        ''' </summary>
        Public Sub ClearFileAccessHistrys()
            ' Saving an empty list leaves all history slots in the configuration cleared.
            Call _fileAccessHistrys.Clear()
            Call SaveFileAccessHistrys()
            Call OnFileAccessHistryChanged(New EventArgs())
        End Sub

        ''' <summary>
        ''' AddFileAccessHistry and ClearFileAccessHistrys both call this after saving. Being
        ''' Public, it also lets other code raise FileAccessHistryChanged.
        ''' </summary>
        Public Sub OnFileAccessHistryChanged(ByVal e As EventArgs)
            RaiseEvent FileAccessHistryChanged(Me, e)
        End Sub


#End Region


    End Class

End Namespace
