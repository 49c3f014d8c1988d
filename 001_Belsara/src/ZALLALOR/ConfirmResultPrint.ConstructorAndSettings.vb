' Moves print settings between the document's properties and this form's controls, and prepares
' sound-floor grouping data. The constructor sets the initial control states, and hides or
' disables some controls in the 建設 and 変更建設 project modes. SetData copies the application date,
' margins, map and evaluation paper sizes, orientation and room order from _document.Properties
' into the controls, and calls Grouping on the heavy-floor and light-floor sound data that is
' selected. StorePage writes the same settings back as strings such as "A3"/"A4" and
' "Landscape"/"Portrait", so the two methods share those values.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports ZALLALOR.Utility

Namespace ZALLALOR
    Partial Public Class ConfirmResultPrint
        Inherits WorkPageFormBase
#Region " コンストラクタ "
        Public Sub New()

            InitializeComponent()

        End Sub

        Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)

            MyBase.New(root, containerKeyValue)

            InitializeComponent()
            ' Starts the date source list on its first entry.
            _dateSource.SelectedIndex = 0
            ' Both comparisons are evaluated; either construction mode relabels the buttons, hides
            ' the ID controls and locks the header panel.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _
               _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then

                _previewButton.Text = "プレビュー"
                _printButton.Text = "印刷"

                _HPrintID.Visible = False
                _printID.Visible = False

                _headerPanel.Enabled = False

            End If
            '判定チェックボックス
            _wholePagePrintCheckBox.Checked = False
            ' CheckedChanged fires only when the value actually changes, so the handler is called
            ' directly to bring dependent controls in line with the unchecked state even if the
            ' box was already unchecked.
            _wholePagePrintCheckBox_CheckedChanged(_wholePagePrintCheckBox, Nothing)
            _forCheckEvalPrintCheckBox.Checked = False

            root.SetHelpTopic(Me, HelpTopicIDs.印刷_トップ)

        End Sub

#End Region

#Region " プライベート変数 "
#End Region

#Region " コントロール "
        Private WithEvents _previewButton As System.Windows.Forms.Button
        Private WithEvents _printButton As System.Windows.Forms.Button
        Private WithEvents _allCancelButton As System.Windows.Forms.Button
        Private WithEvents _allSelectButton As System.Windows.Forms.Button
        Private WithEvents _pdfOutputButton As System.Windows.Forms.Button
#End Region

#Region " private プロパティメソッド領域 "
        Private Sub SetData()
            Dim proper As DocumentProperties = _document.Properties

            ' A missing or unparsable date shows the current time in the picker and sets the date
            ' source text to "空欄".
            If proper.ApplyDate = Nothing Or Not IsDate(proper.ApplyDate) Then

                If _applicationDate.Visible Then
                    _applicationDate.Value = Now
                End If
                _dateSource.Text = "空欄"

            Else
                If _applicationDate.Visible Then
                    Dim aagDate As Date = CDate(proper.ApplyDate)

                    ' A year before 1901 counts as not set; for example, a stored value that
                    ' parses to year 1 shows the current time instead.
                    If aagDate.Year < 1901 Then
                        _applicationDate.Value = Now
                    Else
                        _applicationDate.Value = CDate(proper.ApplyDate)

                    End If
                End If

            End If

            _marginTop.Value = proper.MarginTop
            _marginBottom.Value = proper.MarginBottom
            _marginLeft.Value = proper.MarginLeft
            _marginRight.Value = proper.MarginRight

            ' A value other than "A3" or "A4" leaves both radio buttons as they are.
            Select Case proper.MapPaperSize
                Case "A3"
                    _byA3.Checked = True
                Case "A4"
                    _byA4.Checked = True
            End Select

            ' Portrait always forces whole-page printing on, whatever flag is stored; only
            ' landscape uses the stored flag.
            If proper.MapOrientation = "Portrait" Then
                _wholePagePrintCheckBox.Checked = True
            Else
                _wholePagePrintCheckBox.Checked = proper.MapWholePagePrint
            End If

            ' An unknown orientation falls back to landscape and also rewrites the property, so
            ' loading can change the document.
            Select Case proper.MapOrientation
                Case "Landscape"
                    _byLandscape.Checked = True
                Case "Portrait"
                    _byPortrait.Checked = True
                Case Else
                    _byLandscape.Checked = True
                    proper.MapOrientation = "Landscape"
            End Select

            Select Case proper.EvalPaperSize
                Case "A3"
                    _evalA3.Checked = True
                Case "A4"
                    _evalA4.Checked = True
            End Select


            ' Any room order other than 住戸番号 selects ordering by type name.
            If proper.RoomOrderType = RoomOrderTypeKeys.住戸番号 Then
                _evalOrderNubmerOptionButton.Checked = True
            Else
                _evalOrderTypeOptionButton.Checked = True
            End If

            proper = Nothing

            ' Sound grouping runs only when the application summary has sound checked.
            If _document.ApplicationSummary.IsSoundChecked Then

                Dim heavyFloorSelected As Boolean = False
                Dim lightFloorSelected As Boolean = False

                Dim room As DiagramRoom
                ' Valid rooms are checked first; the loop stops once both heavy-floor and
                ' light-floor items have been found selected.
                If _document.DiagramRoot IsNot Nothing AndAlso _document.DiagramRoot.Rooms.ToValidUnits().Count > 0 Then
                    For Each room In _document.DiagramRoot.Rooms.ToValidUnits()
                        If room.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.音8_1).Selected Then
                            heavyFloorSelected = True
                        End If
                        If room.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.音8_2).Selected Then
                            lightFloorSelected = True
                        End If
                        If (heavyFloorSelected = True) AndAlso (lightFloorSelected = True) Then
                            Exit For
                        End If
                    Next
                Else
                    ' With no valid rooms, the document-level selection states are used; if those
                    ' are also Nothing, both flags stay False and no grouping runs.
                    If _document.EvaluationItemSelectedStates IsNot Nothing Then
                        heavyFloorSelected = _document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.音8_1).Selected
                        lightFloorSelected = _document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.音8_2).Selected
                    End If
                End If

                If heavyFloorSelected = True Then
                    _document.UnitSoundHeavyFloor.Grouping()
                End If
                If lightFloorSelected = True Then
                    _document.UnitSoundLightFloor.Grouping()
                End If
            End If

        End Sub

        Public Overrides Sub StorePage()
            MyBase.StorePage()

            Dim proper As DocumentProperties = _document.Properties

            ' A hidden date picker stores Nothing, which SetData later shows as "空欄"; a visible
            ' one stores yyyy/MM/dd text that CDate can read back.
            If _applicationDate.Visible = True Then
                proper.ApplyDate = Format(_applicationDate.Value, "yyyy/MM/dd")
            Else
                proper.ApplyDate = Nothing
            End If

            proper.MarginTop = _marginTop.Value
            proper.MarginBottom = _marginBottom.Value
            proper.MarginLeft = _marginLeft.Value
            proper.MarginRight = _marginRight.Value

            ' Anything but A3 is saved as "A4", so an unmatched value left by SetData becomes A4
            ' on save.
            If _byA3.Checked Then
                proper.MapPaperSize = "A3"
            Else
                proper.MapPaperSize = "A4"
            End If
            proper.MapWholePagePrint = _wholePagePrintCheckBox.Checked

            ' Only the landscape button is checked here, so any other state is saved as
            ' "Portrait".
            If _byLandscape.Checked Then
                proper.MapOrientation = "Landscape"
            Else
                proper.MapOrientation = "Portrait"
            End If

            If _evalA3.Checked Then
                proper.EvalPaperSize = "A3"
            Else
                proper.EvalPaperSize = "A4"
            End If

            ' The room order is saved from a single option button; when it is unchecked, the order
            ' is saved as タイプ名.
            If _evalOrderNubmerOptionButton.Checked Then
                proper.RoomOrderType = RoomOrderTypeKeys.住戸番号
            Else
                proper.RoomOrderType = RoomOrderTypeKeys.タイプ名
            End If

            proper = Nothing
        End Sub

#End Region


    End Class
End Namespace
