' Holds the print documents of one Document and owns a single late-bound Excel instance that they
' share. Each PrintDocumentBase calls RunExcelLateBinding, which starts Excel once, and then uses
' ExcelLateBinding to reopen its output file. Dispose quits that instance with alerts off.
' OpenExcelFile hands finished files to the shell for viewing.
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects

    <Serializable()> Public Class PrintDocumentCollection
        Inherits System.Collections.Generic.List(Of PrintDocumentBase)
        Implements IDisposable

        ''' <summary>
        ''' Used by OpenExcelFile to bring the started program's main window to the front.
        ''' </summary>
        Friend Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As IntPtr) As Integer

        Protected _disposed As Boolean = False
        Private _document As Belsara.DocumentObjects.Document = Nothing
        Private _excelLateBinding As Excel = Nothing


        Public Sub New(ByVal document As Belsara.DocumentObjects.Document)
            _document = document
        End Sub

        Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
            Dispose(True)
            System.GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' Quitting with DisplayAlerts False keeps Excel from prompting when it closes during
        ''' disposal.
        ''' </summary>
        Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
            If Not _disposed Then
                If disposing Then
                    QuitExcelLateBinding(False)
                End If
            End If
        End Sub

        Public ReadOnly Property Document() As Belsara.DocumentObjects.Document
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property ExcelLateBinding() As Excel
            Get
                Return _excelLateBinding
            End Get
        End Property

        Public Sub OpenExcelFile(ByVal filePath As String)

            Dim filePathList As New System.Collections.Generic.List(Of String)
            filePathList.Add(filePath)
            OpenExcelFile(filePathList)
        End Sub

        Public Sub OpenExcelFile(ByVal itemList As System.Collections.Generic.List(Of PrintDocumentBase), ByVal folderPath As String)

            Dim filePathList As New System.Collections.Generic.List(Of String)
            For Each item As PrintDocumentBase In itemList
                filePathList.Add(item.GetFilePath(folderPath))
            Next
            OpenExcelFile(filePathList)
        End Sub

        ''' <summary>
        ''' Starts each path through its shell association. Only the first error is kept, and none
        ''' is rethrown. Focus is moved only when every start succeeded and the last Process.Start
        ''' returned a process, since it can return Nothing when an already running program takes
        ''' the file.
        ''' </summary>
        Public Sub OpenExcelFile(ByVal filePathList As System.Collections.Generic.List(Of String))

            If filePathList.Count = 0 Then Exit Sub

            Dim openError As Exception = Nothing
            Dim first As System.Diagnostics.Process = Nothing

            For Each filePath As String In filePathList
                Try
                    If Not first Is Nothing Then first.Dispose()
                    first = System.Diagnostics.Process.Start(filePath)
                Catch ex As Exception
                    If openError Is Nothing Then
                        openError = ex
                    End If
                End Try
            Next

            If openError Is Nothing AndAlso Not first Is Nothing Then
                Try
                    ' WaitForInputIdle throws InvalidOperationException when the process has no
                    ' window loop or has exited, and in that case the focus step is skipped.
                    first.WaitForInputIdle()
                    SetForegroundWindow(first.MainWindowHandle)
                Catch ex As InvalidOperationException
                End Try
            End If
            If Not first Is Nothing Then first.Dispose()
        End Sub

        ''' <summary>
        ''' Failure to start Excel is shown and leaves the field Nothing, so a later call tries
        ''' again.
        ''' </summary>
        Public Function RunExcelLateBinding() As Boolean
            If _excelLateBinding Is Nothing Then
                Try
                    _excelLateBinding = New Excel
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
            If _excelLateBinding Is Nothing Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Collecting right after disposal lets the runtime finalize wrappers that are no longer
        ''' referenced.
        ''' </summary>
        Public Sub QuitExcelLateBinding()
            If Not _excelLateBinding Is Nothing Then
                _excelLateBinding.Dispose()
                _excelLateBinding = Nothing
                System.GC.Collect()
            End If
        End Sub

        Public Sub QuitExcelLateBinding(ByVal displayAlerts As Boolean)
            If Not _excelLateBinding Is Nothing Then
                _excelLateBinding.DisplayAlerts = displayAlerts
                _excelLateBinding.Dispose()
                _excelLateBinding = Nothing
                System.GC.Collect()
            End If
        End Sub

        Public Sub Refresh()
        End Sub
    End Class

End Namespace
