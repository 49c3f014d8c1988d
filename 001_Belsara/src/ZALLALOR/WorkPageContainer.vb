' Represents one keyed container that hosts work pages, building the matching container form only
' when first needed and docking it borderless in the owner window. WorkPage.Activate creates
' containers on demand, activates them and then moves its page form into the container's
' ContainerWindow. Activate shows the form, picks a focus control, hides the other containers and
' marks itself as the collection's active item. For the dwelling-unit and long-term containers, it
' also reopens a floating group diagram. Hide and Validate act only on a built, visible form,
' sharing the same guard and _activating flag as WorkPage.
Namespace ZALLALOR
''' <summary>
''' ワークページコンテナー
''' </summary>
Public Class WorkPageContainer
    Inherits Belsara.BaseCollections.FixedKeyObjectItemBase(Of WorkPageContainerCollection, WorkPageContainerKeys, WorkPageContainer)

    '生成
    Public Event FormCreated As EventHandler

    'Form生成中？
    Protected _activating As Boolean = False

    '本体
    Protected _containerForm As ContainerFormBase = Nothing

    Public Sub New(ByVal ownerCollection As WorkPageContainerCollection, ByVal key As WorkPageContainerKeys)
        MyBase.New(ownerCollection, key)
    End Sub

    ''' <summary>
    ''' コンテナーリソース解放
    ''' </summary>
    ''' <param name="disposing">Publicから呼ばれたか？</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' On a second call nothing happens. DisposeForm is called on the container form before the
        ' form itself is disposed.
        If Not _disposed Then
            If disposing Then
                If Not _containerForm Is Nothing Then
                    _containerForm.Enabled = False
                    _containerForm.DisposeForm()
                    _containerForm.Dispose()
                End If
            End If
            _containerForm = Nothing
            ' The collection's active item is cleared when it points at this container.
            If _ownerCollection.ActiveItem Is Me Then
                _ownerCollection.ActiveItem = Nothing
            End If
            MyBase.Dispose(disposing)
        End If
    End Sub

    ''' <summary>
    ''' ContainerFormの作成
    ''' </summary>
    ''' <returns>containerForm</returns>
    Public Function NewForm() As Form
        ' The form is built only once for each key and raises FormCreated only on creation.
        If _containerForm Is Nothing Then
            Select Case _key
                Case WorkPageContainerKeys.申請書
                    _containerForm = New ApplicationContainer(_ownerCollection.Root, WorkPageContainerKeys.申請書)
                Case WorkPageContainerKeys.地盤の液状化
                    _containerForm = New ApplicationLiquefactionContainer(_ownerCollection.Root, WorkPageContainerKeys.地盤の液状化)
                Case WorkPageContainerKeys.住戸構成図
                    _containerForm = New DiagramContainer(_ownerCollection.Root, WorkPageContainerKeys.住戸構成図)
                Case WorkPageContainerKeys.住棟
                    _containerForm = New BuildingContainer(_ownerCollection.Root, WorkPageContainerKeys.住棟)
                Case WorkPageContainerKeys.住戸
                    _containerForm = New DwellingUnitContainer(_ownerCollection.Root, WorkPageContainerKeys.住戸)
                Case WorkPageContainerKeys.長期
                    _containerForm = New LongTermContainer(_ownerCollection.Root, WorkPageContainerKeys.長期)
                Case WorkPageContainerKeys.結果確認
                    _containerForm = New ConfirmResultContainer(_ownerCollection.Root, WorkPageContainerKeys.結果確認)
            End Select

            ' TopLevel must be False before Parent can be set, because WinForms refuses to parent
            ' a top-level form.
            _containerForm.TopLevel = False
            _containerForm.Parent = _ownerCollection.OwnerWindow
            _containerForm.FormBorderStyle = FormBorderStyle.None
            _containerForm.Dock = DockStyle.Fill
            RaiseEvent FormCreated(Me, New EventArgs)
        End If
        Return _containerForm
    End Function

    Public ReadOnly Property [Text]() As String
        Get
            ' Reading the title builds and embeds the container form as a side effect.
            NewForm()
            Return _containerForm.Text
        End Get
    End Property

    ''' <summary>
    ''' コンテナーを非表示にします
    ''' </summary>
    Public Sub Hide()
        ' Edits are validated before the container is hidden.
        If Not _containerForm Is Nothing AndAlso _containerForm.Visible Then
            Me.Validate()
            _containerForm.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Walks forward through the form's tab order. GetNextControl with Nothing starts at the first
    ''' control. The first control that passes CanActiveControl is returned, or Nothing once the
    ''' walk runs out.
    ''' </summary>
    Protected Function GetFirstActiveControl() As Control
        Dim control As Control = _containerForm.GetNextControl(Nothing, True)
        While Not control Is Nothing
            If CanActiveControl(control) Then
                Exit While
            End If
            control = _containerForm.GetNextControl(control, True)
        End While
        Return control
    End Function

    ''' <summary>
    ''' Looser than WorkPage's check: focusability is not tested and forms are not excluded.
    ''' </summary>
    Protected Function CanActiveControl(ByVal control As Control) As Boolean
        Dim canActive As Boolean = False
        If Not control Is Nothing AndAlso _
                control.Visible AndAlso _
                Not TypeOf (control) Is SplitContainer AndAlso _
                control.TabStop Then
            canActive = True
        End If
        Return canActive
    End Function

    ''' <summary>
    ''' ワークページをアクティブにする
    ''' </summary>
    ''' <param name="newWorkPage">アクティブになったワークページ</param>
    Public Sub Activate(Optional ByVal newWorkPage As WorkPage = Nothing)
        ' Returns at once if the container is already active or an activation is in progress.
        If Not _ownerCollection.ActiveItem Is Me AndAlso Not _activating Then
            '生成中フラグ
            _activating = True

            NewForm()

            If Not _containerForm Is Nothing Then
                _containerForm.Show()
                _containerForm.Focus()

                If _containerForm.ActiveControl Is Nothing Then
                    _containerForm.ActiveControl = Me.GetFirstActiveControl
                End If

                ' Other containers are hidden unless they share this form instance.
                For Each container As WorkPageContainer In Me.OwnerCollection
                    If Not container Is Me AndAlso Not container._containerForm Is _containerForm Then
                        container.Hide()
                    End If
                Next
            End If
            _ownerCollection.ActiveItem = Me

            '生成中フラグ
            _activating = False
        End If

        ' Runs on every call outside an activation, even when the container is already active. An
        ' undocked group diagram that is flagged to be visible but currently hidden is reshown,
        ' owned by the container form. This happens only while a document is active.
        If Not _activating Then
            If TypeOf _containerForm Is DwellingUnitContainer AndAlso Not _ownerCollection.Root.ActiveDocument Is Nothing Then
                With CType(_containerForm, DwellingUnitContainer)
                    If Not .GroupDiagramForm.Docked AndAlso Not .GroupDiagramForm.Visible AndAlso .VisibleGroupDiagram Then
                        .GroupDiagramForm.Show(_containerForm)
                    End If
                End With
            End If
            If TypeOf _containerForm Is LongTermContainer AndAlso Not _ownerCollection.Root.ActiveDocument Is Nothing Then
                With CType(_containerForm, LongTermContainer)
                    If Not .GroupDiagramForm.Docked AndAlso Not .GroupDiagramForm.Visible AndAlso .VisibleGroupDiagram Then
                        .GroupDiagramForm.Show(_containerForm)
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' コンテナーの入力チェックおよび内容反映を行います
    ''' </summary>
    Public Overloads Sub Validate()
        ' Ending edit mode on an active ElTabelle sheet commits the open cell before the form
        ' validates.
        If Not _containerForm Is Nothing AndAlso _containerForm.Visible Then
            If TypeOf (_containerForm.ActiveControl) Is GrapeCity.Win.ElTabelleSheet.Sheet Then
                Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(_containerForm.ActiveControl, GrapeCity.Win.ElTabelleSheet.Sheet)
                sheet.EditState = False
            End If

            _containerForm.Validate()
        End If
    End Sub

    Public Sub RefreshEnvironmentColors()
    End Sub

    Public Sub RefreshPage()
    End Sub

    ''' <summary>
    ''' Does nothing when the form has not been built.
    ''' </summary>
    Public Overloads Sub Refresh()
        If Not _containerForm Is Nothing Then
            _containerForm.Refresh()
        End If
    End Sub

    Public ReadOnly Property ContainerForm() As ContainerFormBase
        Get
            Return _containerForm
        End Get
    End Property

End Class
End Namespace
