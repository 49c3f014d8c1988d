' Base form for work-page containers. It holds a Root and a container key and exposes empty
' overridable hooks for subclasses. CloseContainer only raises CloseContainerEvent and leaves
' closing to listeners. A help index popup is created on first use, placed under the clicked help
' button, and released when it asks to close.
Imports System.Windows.Forms
Imports System.Drawing

Namespace ZALLALOR
Public Class ContainerFormBase : Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The parameterless constructor leaves _root as Nothing, so SetHelpIndexes would then pass
    ''' Nothing to HelpIndexForm.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKey As WorkPageContainerKeys)
        InitializeComponent()
        _root = root
        _workPageContainerKey = containerKey
    End Sub

    Public Overridable Sub DisposeForm()
    End Sub

#Region "Container Base Event Delgates and EventArgs Class"

    Public Event CloseContainerEvent()
    ''' <summary>
    ''' The form is created by SetHelpIndexes and set back to Nothing when it raises
    ''' CloseHelpIndexForm, so the next help click builds a new one.
    ''' </summary>
    Protected WithEvents _helpIndexForm As HelpIndexForm = Nothing
    ''' <summary>
    ''' These are protected menu sizing and color defaults for subclasses that build their own menu
    ''' strips.
    ''' </summary>
    Protected _menuToolStripItemHeight As Integer = 24
    Protected _menuToolStripItemWidth As Integer = 180
    Protected _menuToolStripItemWidth_Unit As Integer = 216
    Protected _menuToolStripItemPaddingAll As Integer = 3
    Protected _menuToolStripItemLargeMargin As Integer = 5
    Protected _menuToolStripLabelForeColor As Color = Drawing.Color.White
    Protected _menuToolStripLabelBackColor As Color = Drawing.Color.DimGray
    Protected _menuToolStripButtonBackColor As Color = Drawing.Color.LightGray
    Protected _menuToolStripActiveButtonBackColor As Color = Drawing.Color.DarkGray

#End Region

#Region "Container Base Private Members"

    Protected _root As Root = Nothing
    Protected _workPageContainerKey As WorkPageContainerKeys = WorkPageContainerKeys.None

#End Region

#Region "Container Base Initialization Functions"

    Protected Overridable Sub InitializeMainWindow()
    End Sub

    ''' <summary>
    ''' Setting the field to Nothing after Dispose is what lets SetHelpIndexes create a fresh form
    ''' next time.
    ''' </summary>
    Private Sub _helpIndexForm_CloseHelpIndexForm() Handles _helpIndexForm.CloseHelpIndexForm
        _helpIndexForm.Close()
        _helpIndexForm.Dispose()
        _helpIndexForm = Nothing
    End Sub

    Public Property HelpIndexForm() As HelpIndexForm
        Get
            Return _helpIndexForm
        End Get
        Set(ByVal value As HelpIndexForm)
        End Set
    End Property

#End Region

#Region "Container Base Properties"
    Public Sub CloseContainer()
        RaiseEvent CloseContainerEvent()
    End Sub

    Public ReadOnly Property Root() As Root
        Get
            Return _root
        End Get
    End Property

    Public Property ActiveWorkPageContainerKey() As WorkPageContainerKeys
        Get
            Return _workPageContainerKey
        End Get
        Set(ByVal value As WorkPageContainerKeys)
            _workPageContainerKey = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the form itself; subclasses can override it to hand out an inner control instead.
    ''' </summary>
    Public Overridable ReadOnly Property ContainerWindow() As Control
        Get
            Return Me
        End Get
    End Property

#End Region

#Region "Container Base Initialize"

    Public Overridable Sub InitializeContainer(ByVal newWorkPage As WorkPage)
    End Sub

    Public Overridable Sub ResetContainer()
    End Sub

#End Region

#Region "Container Base Menu Bar Controls Handlers"

    Protected Overridable Sub SetHelpIndexes()
        If _helpIndexForm Is Nothing Then _helpIndexForm = New HelpIndexForm(_root)
    End Sub

    ''' <summary>
    ''' The sender must be a ToolStripButton, or CType throws. Button bounds are relative to its
    ''' strip, so this alignment assumes the strip sits at the form's client origin. Example: client
    ''' origin at screen (100,50), button Right 400 and Bottom 24, help form width 250 gives
    ''' location (250,74), which right-aligns the popup under the button.
    ''' </summary>
    Protected Overridable Sub HelpToolStripButtonClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        SetHelpIndexes()
        _helpIndexForm.UpdateHelpIndexForm()
        Dim helpButton As ToolStripButton = CType(sender, ToolStripButton)
        Dim loc As Point
        loc = Me.PointToScreen(New Point(0, 0))
        loc.Offset(helpButton.Bounds.Right - _helpIndexForm.Size.Width, helpButton.Bounds.Bottom)
        _helpIndexForm.Location = loc
        _helpIndexForm.Show(Me)
    End Sub

#End Region

#Region "Specialized Member Functions"

    Public Overridable Sub SetMenuSplitterPaneWidth(ByVal value As Integer)
    End Sub

#End Region

End Class

End Namespace
