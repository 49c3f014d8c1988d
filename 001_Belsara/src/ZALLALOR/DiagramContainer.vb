' Hosts a work page in a container form whose pane panel is exposed as the container window. Its
' return button sends the active document's work pages back to the main menu unless a
' BeforeMenuButtonClick handler cancels.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Windows.Forms
Imports Belsara.DocumentObjects

Namespace ZALLALOR

  Public Class DiagramContainer
    Inherits ContainerFormBase

    Public Sub New(ByVal root As Root, ByVal containerKey As WorkPageContainerKeys)
      MyBase.New(root, containerKey)

      'この呼び出しは、Windows フォーム デザイナで必要です。
      InitializeComponent()

    End Sub

    Protected Overrides Sub InitializeMainWindow()
    End Sub

    Public Overrides ReadOnly Property ContainerWindow() As System.Windows.Forms.Control
      Get
        Return _workPagePanePanel
      End Get
    End Property

    Public Overrides Sub InitializeContainer(ByVal newWorkPage As WorkPage)
      MyBase.InitializeContainer(newWorkPage)
    End Sub

    Public Event BeforeMenuButtonClick(ByRef cancel As Boolean)

    ''' <summary>
    ''' cancel starts False and is passed ByRef, so any handler that sets it True stops
    ''' ReturnMainMenu from running.
    ''' </summary>
    Public Sub OnReturnButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
      Dim cancel As Boolean = False
      RaiseEvent BeforeMenuButtonClick(cancel)
      If cancel = False Then _root.ActiveDocument.WorkPages.ReturnMainMenu()
    End Sub

  End Class

End Namespace
