' Ticking the not-applicable stairs box disables the stairs panel's other controls except header
' labels; unticking re-enables them.
Imports Belsara.Produktmerkmale
Imports Belsara.Vis.GW

Namespace ZALLALOR
Partial Public Class UnitOldPersonExclusive
  Inherits UnitWorkPageFormBase

  Private Sub _notApplicableStairsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _notApplicableStairsCheckBox.CheckedChanged

    Dim newEnabledState As Boolean = Not (Me._notApplicableStairsCheckBox.Checked)

    Me.SuspendLayout()

    Dim ctl As Control

    For Each ctl In Me._blockStairsPanel.Controls

      ' The checkbox itself is skipped so it stays usable to undo the choice.
      If Not (ctl Is Me._notApplicableStairsCheckBox) Then

        Dim doIt As Boolean = True

        If TypeOf ctl Is Label Then

          ' Labels are matched by name substring, so any label whose name contains either text
          ' keeps its state.
          If ctl.Name.IndexOf("_headerLabel") >= 0 Then
            doIt = False
          ElseIf ctl.Name.IndexOf("_headerUnderLineLabel") >= 0 Then
            doIt = False
          End If

        End If

        If doIt Then
          ctl.Enabled = newEnabledState
        End If

      End If

    Next

    ' Relayout runs once, after every control has been updated.
    Me.ResumeLayout(True)

  End Sub

End Class
End Namespace
