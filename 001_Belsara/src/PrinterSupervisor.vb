' Waits on the local default print queue until a job whose name ends in ".tmp" appears, giving up
' after about one second. If one appears, it then waits until that job is printing, done, removed
' or stuck in a fault state, giving up after about ten seconds. The caller's Cancel flag ends
' either wait early, and the function returns True in every case.
Imports System.Printing

Public Class PrinterSupervisor

  Public Function WaitWhilePrintCue(ByVal anotherThreadProgress As AnotherThreadProgress) As Boolean
    Dim _localPrintServer As New LocalPrintServer
    Dim _printQueue As PrintQueue = _localPrintServer.DefaultPrintQueue
    ' -1 means no matching job was found, which skips the second wait.
    Dim i As Integer = -1
    Dim dt As Integer = 100
    Dim leftTime As Integer = 0
    Do
      If anotherThreadProgress.Cancel Then Exit Do
      System.Threading.Thread.Sleep(dt)
      leftTime += dt
      _printQueue.Refresh()
      If _printQueue.NumberOfJobs > 0 Then
        Dim jids As New Generic.List(Of PrintSystemJobInfo)
        For Each pjInfo As PrintSystemJobInfo In _printQueue.GetPrintJobInfoCollection
          jids.Add(pjInfo)
        Next
        ' Only the last job listed is checked, and the ".tmp" match ignores case.
        If jids.Count > 0 AndAlso jids(jids.Count - 1).Name.EndsWith(".tmp", True, Nothing) Then
          i = jids(jids.Count - 1).JobIdentifier
          Exit Do
        End If
      End If
      ' With dt at 100, the loop ends after the eleventh sleep, at 1100 ms.
      If leftTime > 1000 Then Exit Do
    Loop
    leftTime = 0
    If i >= 0 Then
      Dim job As PrintSystemJobInfo
      Do
        If anotherThreadProgress.Cancel Then Exit Do
        System.Threading.Thread.Sleep(dt)
        leftTime += dt
        job = Nothing
        Try
          job = _printQueue.GetJob(i)
        Catch ex As Exception
          ' A failed lookup, for example after the job has left the queue, ends the wait.
          Exit Do
        End Try

      Loop Until ((job.JobStatus And (PrintJobStatus.Completed _
                  Or PrintJobStatus.Deleted _
                  Or PrintJobStatus.Deleting _
                  Or PrintJobStatus.Printed _
                  Or PrintJobStatus.Printing _
                  Or PrintJobStatus.Retained _
                  Or PrintJobStatus.Error _
                  Or PrintJobStatus.Offline _
                  Or PrintJobStatus.PaperOut _
                  Or PrintJobStatus.UserIntervention)) <> PrintJobStatus.None _
                  OrElse leftTime > 10000)
    End If
  
    _printQueue.Dispose()
    _localPrintServer.Dispose()
    Return True
  End Function

End Class
