' Groups checkboxes and keeps their checked states consistent. AddItem subscribes to each box's
' CheckedChanged and RemoveItem unsubscribes. In exclusive mode (the default), checking one box
' unchecks all others, like radio buttons but still allowing none to be checked. After every
' handled change the group raises its own CheckedChanged with the box that changed. Boxes can be
' looked up by text, by tag or as the first checked box.
Namespace ZALLALOR
''' <summary>
''' グループ化されたチェックボックスを管理するクラス
''' </summary>
''' <remarks></remarks>
Public Class CheckGroupManager

#Region "<メンバー>"

    Private _items As New List(Of CheckBox)

    Private _exclusive As Boolean = True
    ''' <summary>
    ''' Set while other boxes are being unchecked, so their own CheckedChanged events return at
    ''' once; only the box that started the change raises the group event.
    ''' </summary>
    Private _checkCancel As Boolean = False
    Private _note As String = ""

#End Region '<メンバー>

#Region "< プロパティ >"
    Public ReadOnly Property Items() As List(Of CheckBox)
        Get
            Return _items
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As CheckBox
        Get
            Return _items(index)
        End Get
    End Property

    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            _note = value
        End Set
    End Property

    ''' <summary>
    ''' チェックが排他的かどうか
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Exclusive() As Boolean
        Get
            Return _exclusive
        End Get
        Set(ByVal value As Boolean)
            _exclusive = value
        End Set
    End Property

#End Region '< プロパティ >

#Region "< メソッド >"

    Public Function ContainsValue(ByVal item As CheckBox) As Boolean
        Return _items.Contains(item)
    End Function

    Public Sub AddItem(ByVal newItem As CheckBox)
        _items.Add(newItem)
        AddHandler newItem.CheckedChanged, AddressOf CheckBox_CheckedChanged
    End Sub

    Public Sub RemoveItem(ByVal item As CheckBox)
        RemoveHandler item.CheckedChanged, AddressOf CheckBox_CheckedChanged
        _items.Remove(item)
    End Sub

    ''' <summary>
    ''' Goes through RemoveItem so each box's handler is detached, not just dropped from the list.
    ''' </summary>
    Public Sub Clear()
        Do While _items.Count > 0
            RemoveItem(_items(0))
        Loop
    End Sub

    Public Property CheckedItem() As CheckBox
        Get
            ' Returns the first checked box in list order, or Nothing when none is checked.
            Dim cb As CheckBox
            For Each cb In _items
                If cb.Checked Then
                    Return cb
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal value As CheckBox)
            ' A box not in the group is ignored. Nothing unchecks every box, raising the group
            ' event once for each box that was checked.
            If value IsNot Nothing Then
                If _items.Contains(value) Then
                    value.Checked = True
                End If
            Else
                Dim cb As CheckBox
                For Each cb In _items
                    cb.Checked = False
                Next
            End If
        End Set
    End Property

    Public Function FindText(ByVal target As String) As CheckBox
        Dim cb As CheckBox
        For Each cb In _items
            If cb.Text = target Then
                Return cb
            End If
        Next
        Return Nothing
    End Function

    Public Function FindTag(ByVal target As Object, Optional ByVal valueType As Boolean = False) As CheckBox
        Dim cb As CheckBox
        For Each cb In _items
            ' With valueType, tags are compared as numbers through Val, so a Tag of "3" matches
            ' target 3. Otherwise they are compared by reference with Is, so two separately boxed
            ' equal numbers do not match.
            If valueType Then
                If Val(cb.Tag) <> Val(target) Then
                    Continue For
                End If
                Return cb
            Else
                If cb.Tag Is target Then
                    Return cb
                End If
            End If
        Next
        Return Nothing
    End Function
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If _checkCancel Then
            Exit Sub
        End If

        Dim cbChanged As CheckBox = CType(sender, CheckBox)
        ' In non-exclusive mode the change is only forwarded as the group event.
        If _exclusive Then
            Dim cb As CheckBox
            Try
                _checkCancel = True
                ' Unchecking a box never affects the others; only a newly checked box clears them.
                If cbChanged.Checked Then
                    For Each cb In _items
                        If cb IsNot cbChanged Then
                            If cb.Checked Then
                                cb.Checked = False
                            End If
                        End If
                    Next
                End If
            Finally
                _checkCancel = False
            End Try
        End If

        RaiseEvent CheckedChanged(Me, New CheckedChangedEventArgs(cbChanged))
    End Sub

    Public Event CheckedChanged(ByVal sender As Object, ByVal e As CheckedChangedEventArgs)
    Public Class CheckedChangedEventArgs
        Inherits EventArgs
        Private _item As CheckBox = Nothing
        Public Sub New(ByVal item As CheckBox)
            _item = item

        End Sub
        Public ReadOnly Property Item() As CheckBox
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Sub SetEnabled(ByVal value As Boolean)
        Dim item As CheckBox
        For Each item In _items
            item.Enabled = value
        Next
    End Sub

#End Region
End Class
End Namespace
