' Holds the floors of one diagram and gives them their shared context: the diagram root, its
' drawing page, and switches that control whether floor symbols are shown. It can find a floor by
' its drawing row and redraw every floor.
Imports System.Linq.Expressions

Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.Utilitys


Namespace ZALLALOR
<Serializable()> _
Public Class DiagramFloorCollection
    Inherits DocumentDataCountKeyCollectionBase(Of DiagramFloorCollection, DiagramFloor)

    Public Sub New(ByVal document As Document, ByVal diagramRoot As DiagramRoot)
        MyBase.New(document)
        Me._diagramRoot = diagramRoot
    End Sub

#Region "プロパティー"

    <NonSerialized()> _
    Private _diagramRoot As DiagramRoot = Nothing
    ''' <summary>
    ''' Drops the root reference only once and when disposing managed state, then defers to the base
    ''' class.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me._disposed Then
            If disposing Then
                Me._diagramRoot = Nothing
            End If
            MyBase.Dispose(disposing)
        End If
    End Sub

    Public ReadOnly Property DiagramRoot() As DiagramRoot
        Get
            Return Me._diagramRoot
        End Get
    End Property

    Public ReadOnly Property DrawingPage() As DiagramDrawingPage
        Get
            Return Me.DiagramRoot.DrawingPage
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Returns the first floor attached to the given row by reference, or Nothing when no floor
    ''' matches.
    ''' </summary>
    Public Function TryItem(ByVal drawingRowItem As DiagramDrawingRowItem) As DiagramFloor
        Dim ret As DiagramFloor = Nothing
        For Each faz As DiagramFloor In Me
            If faz.DrawingRowItem Is drawingRowItem Then
                ret = faz : Exit For
            End If
        Next
        Return ret
    End Function

	Public Sub RefreshDrawingObject()
		For Each faz As DiagramFloor In Me
			faz.RefreshDrawingObject()
		Next
	End Sub

	''' <summary>
	''' 避難階 シンボルを表示するかどうか
	''' </summary>
	Protected _showExitSimbol As Boolean = True
	''' <summary>
	''' Read by each floor's RefreshDrawingObject. Changing this flag does not redraw anything, so
	''' call RefreshDrawingObject afterwards.
	''' </summary>
	Public Property ShowRefugeSimbol() As Boolean
		Get
			Return Me._showExitSimbol
		End Get
		Set(Value As Boolean)
			Me._showExitSimbol = Value
		End Set
	End Property

    Protected _showGatewaySimbol As Boolean = True
    Public Property ShowGatewaySimbol() As Boolean
        Get
            Return Me._showGatewaySimbol
        End Get
        Set(Value As Boolean)
            Me._showGatewaySimbol = Value
        End Set
    End Property

End Class
End Namespace
