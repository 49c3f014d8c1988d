' Keeps the WorkPageContainer items of a document, keyed by WorkPageContainerKeys and bound to an
' owner control. CreateItem builds each item from this collection and its key. The ActiveItem
' setter calls Activate on the new item, then stores it and raises ActiveItemChanged.
' RefreshEnvironmentColors passes the color refresh on to every contained item.
Imports Belsara.BaseCollections

Namespace ZALLALOR
    Public Class WorkPageContainerCollection
        Inherits Belsara.DocumentObjects.DocumentFixedKeyCollectionBase(Of WorkPageContainerCollection, WorkPageContainerKeys, WorkPageContainer)

#Region "Variables"

        Protected _ownerWindow As Control = Nothing
        Protected _activeItem As WorkPageContainer = Nothing

        ''' <summary>
        ''' Blocks re-entry into the ActiveItem setter. If Activate or an ActiveItemChanged handler
        ''' assigns ActiveItem again, that nested assignment is ignored.
        ''' </summary>
        Protected _activeItemChanging As Boolean = False

#End Region

#Region "Events"

        Public Event ActiveItemChanged As EventHandler

#End Region

#Region "Constructors / Destructors"

        ''' <param name="document">Das übergeordnte Document</param>
        Public Sub New(ByVal document As Belsara.DocumentObjects.Document, ByVal ownerWindow As Control)
            MyBase.New(document)

            _ownerWindow = ownerWindow
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The _disposed check means a repeated Dispose call skips clearing the references and
            ' does not call the base again.
            If Not Me._disposed Then

                _ownerWindow = Nothing
                _activeItem = Nothing

                MyBase.Dispose(disposing)
            End If
        End Sub

        Protected Overrides Function CreateItem(ByVal key As ZALLALOR.WorkPageContainerKeys, ByVal args As Belsara.BaseCollections.ObjectCreateItemArgs) As Object
            Return New WorkPageContainer(Me, key)
        End Function

#End Region


        Public ReadOnly Property OwnerWindow() As Control
            Get
                Return _ownerWindow
            End Get
        End Property

        Public Property ActiveItem() As WorkPageContainer
            Get
                Return _activeItem
            End Get
            Set(ByVal value As WorkPageContainer)
                If Not _activeItem Is value Then
                    If Not _activeItemChanging Then
                        _activeItemChanging = True
                        ' Activate runs before _activeItem changes, so ActiveItem still returns
                        ' the previous item while Activate runs. Assigning Nothing clears the
                        ' active item without activating anything.
                        If Not value Is Nothing Then value.Activate(Nothing)
                        _activeItem = value
                        RaiseEvent ActiveItemChanged(Me, New EventArgs)
                        _activeItemChanging = False
                    End If
                End If
            End Set
        End Property


        Public Sub RefreshEnvironmentColors()
            For Each item As WorkPageContainer In Me
                item.RefreshEnvironmentColors()
            Next
        End Sub

    End Class
End Namespace
