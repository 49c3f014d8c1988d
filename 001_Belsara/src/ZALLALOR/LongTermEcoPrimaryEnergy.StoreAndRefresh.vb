' Copies the primary energy page's checkboxes and credential number into the document's
' LongTermEco keys, and rebuilds the page's visible layout from those same checkboxes. StorePage
' writes a "True" string only for boxes that are checked, following the same credential and
' standard branches that RefreshStatus uses to pick which "_block" panels to show. Those panels
' are stacked top to bottom under a header label inside a scrolling panel. ResetPage and
' RefreshPage both scroll back to the top and then call RefreshEnableState, which runs
' RefreshStatus before setting the credential group's enabled state.
Option Strict Off
Option Explicit On

Imports Belsara.Utilitys
Imports Belsara.ElTabelle
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class LongTermEcoPrimaryEnergy
    Inherits LongTermWorkPageFormBase

    '------------------------------------------------------------
    '   保存
    '------------------------------------------------------------
    Public Overrides Sub StorePage()
        Dim longTermEco As DocumentLongTermEco
        ' The base class stores its part first; the rest of this method only adds keys and never
        ' clears one, so an unchecked box leaves its key unwritten.
        MyBase.StorePage()

        longTermEco = _document.LongTermEco

        ' 認定書等活用、認定方法
        If _credentialCheckBox.Checked OrElse _credentialPartCheckBox.Checked Then
            ' If both credential boxes are checked, only the full-use key is written, because the
            ' full-use box is tested first.
            If _credentialCheckBox.Checked Then
                longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用, "True")
            Else
                longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用_住宅部分, "True")
            End If
            If _credentialMethodCheckBox1.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_製造者認証, "True")
            If _credentialMethodCheckBox2.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_型式認定, "True")
            If _credentialMethodCheckBox3.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_特認, "True")
            ' An empty number box is not written at all, rather than being stored as an empty
            ' value.
            If _credentialNumberTextBox.Text.Length > 0 Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_認定番号, _credentialNumberTextBox.Text)
        End If

        ' 認定書等を使用しない場合
        If Not _credentialCheckBox.Checked Then
            '適用する基準
            If _newStandardCheckBox1.Checked Then

                '性能基準
                longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_性能基準, "True")
                If _buildingEvalutionCheckBox1.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住戸評価, "True")
                If _buildingEvalutionCheckBox2.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住棟評価_単位住戸の合計, "True")
                If _buildingEvalutionCheckBox3.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住棟評価_単位住戸の合計共用部, "True")

                ' 基準1
                ' 面積
                If _dimensionCheckBox1.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_床面積合計_Web, "True")
                If _dimensionCheckBox2.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_主居室面積_Web, "True")
                If _dimensionCheckBox3.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_その他居室_Web, "True")
                ' 外皮
                If _std1OuterWallCheckBox1.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_外皮_性能基準, "True")
                If _std1RoomAreaCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_外皮_断熱性能等_Web, "True")
                ' 暖冷房
                If _std1HeatMethodCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_暖冷房_暖房方式_Web, "True")
                If _std1CoolMethodCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_暖冷房_冷房方式_Web, "True")
                ' 換気
                If _std1VentMethodCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_換気_換気設備方式_Web, "True")
                If _std1VentHeatExchangeCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_換気_熱交換型換気設備_Web, "True")
                ' 給湯
                If _std1HotWaterSourceCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_給湯熱源機_Web, "True")
                If _std1HotWaterPipeCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_配管_Web, "True")
                If _std1HotWaterTapCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_水栓_Web, "True")
                If _std1HotWaterBathtubCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_浴槽_Web, "True")
                If _std1HotWaterSolarCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_太陽熱給湯装置_Web, "True")
                ' 照明
                If _std1LightingCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_照明_照明設備_Web, "True")
                ' 発電
                If _std1SolarPowerCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_発電_太陽光発電の採用_Web, "True")
                If _std1CoGenerationCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_発電_コージェネレーション_Web, "True")
                ' 共用部
                If _buildingEvalutionCheckBox3.Checked Then
                    If _std1AirconCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_空調設備_Web, "True")
                    If _std1VentilationCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_換気設備_Web, "True")
                    If _std1IlluminationCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_照明設備_Web, "True")
                    If _std1HotWaterSupplyCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_給湯設備_Web, "True")
                    If _std1ElevatorCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_昇降機_Web, "True")
                    If _std1EfficientEnergyCheckBox.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_エネルギー利用効率化設備_Web, "True")
                End If

            ElseIf _newStandardCheckBox2.Checked Then

                '仕様基準
                longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_仕様基準, "True")

                '基準2
                '外皮
                If _std2OuterWallCheckBox1.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準2_外皮_性能基準, "True")
                If _std2OuterWallCheckBox2.Checked Then longTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準2_外皮_仕様基準, "True")

            End If
        End If

        longTermEco = Nothing
        '特記事項保存
        SaveDescription(_descriptionGroupBox1, _document.LongTermEco)
        SaveDescription(_descriptionGroupBox2, _document.LongTermEco)
        SaveDescription(_descriptionGroupBox3, _document.LongTermEco)
    End Sub

    ' 表示項目リセット
    Public Overrides Sub ResetPage()
        ' The scroll is reset after the base reset, and the layout is rebuilt from whatever state
        ' the controls are left in.
        MyBase.ResetPage()
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
        RefreshEnableState()
    End Sub

    ' ページ更新
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' SetData runs before the layout refresh, so the panels shown match the control values
        ' just loaded rather than the previous ones.
        SetData()
        _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum
        RefreshEnableState()
    End Sub

    '-------------------------------------------------------------------------------
    ' ＧＵＩチェック用メソッド
    '-------------------------------------------------------------------------------
    ''' <summary>
    ''' 状態更新
    ''' </summary>
    Private Sub RefreshStatus()
        ' Panels are not rebuilt while the page is resetting or initializing, so every
        ' intermediate checkbox change during those phases is ignored.
        If PageResetting Or _pageInitializing Then Exit Sub

        Dim displayItems As List(Of Control)
        Dim displayItemHeight As Integer
        ' The credential panel is always listed first; the other panels are appended in display
        ' order, and the list order becomes their top-to-bottom order.
        displayItems = New List(Of Control)
        displayItems.Add(_blockCredentialPanel)
        ' 認定書を使わない場合
        If Not _credentialCheckBox.Checked AndAlso Not _credentialPartCheckBox.Checked Then
            ' With neither credential box checked, the method boxes and the number are cleared, so
            ' StorePage cannot save stale credential details.
            _credentialMethodCheckBox1.Checked = False
            _credentialMethodCheckBox2.Checked = False
            _credentialMethodCheckBox3.Checked = False
            _credentialNumberTextBox.Text = ""
        End If
        ' 認定書を使う場合
        If (_credentialMethodCheckBox1.Checked Or _credentialMethodCheckBox2.Checked And _credentialCheckBox.Checked) AndAlso Not _credentialPartCheckBox.Checked Then
            ' GUIを追加する必要がない
        ElseIf _credentialCheckBox.Checked Then
            ' その他の場合
        Else
            ' 認定書を使わない場合
            displayItems.Add(_blockStandardPanel)
            If _newStandardCheckBox1.Checked Then
                ' 性能基準
                displayItems.Add(_blockStd1Panel1)
                displayItems.Add(_blockStd1Panel2)
                If _buildingEvalutionCheckBox3.Checked Then displayItems.Add(_blockStd1Panel3)
                _buildingEvalutionCheckBox1.Enabled = True
                _buildingEvalutionCheckBox2.Enabled = True
                _buildingEvalutionCheckBox3.Enabled = True

            ElseIf _newStandardCheckBox2.Checked Then
                ' 仕様基準
                displayItems.Add(_blockStd2Panel1)
                ' Under the specification standard, the evaluation boxes are both unchecked and
                ' disabled, so switching back to the performance standard starts with none
                ' selected.
                _buildingEvalutionCheckBox1.Enabled = False
                _buildingEvalutionCheckBox1.Checked = False
                _buildingEvalutionCheckBox2.Enabled = False
                _buildingEvalutionCheckBox2.Checked = False
                _buildingEvalutionCheckBox3.Enabled = False
                _buildingEvalutionCheckBox3.Checked = False

            Else
                _buildingEvalutionCheckBox1.Enabled = False
                _buildingEvalutionCheckBox1.Checked = False
                _buildingEvalutionCheckBox2.Enabled = False
                _buildingEvalutionCheckBox2.Checked = False
                _buildingEvalutionCheckBox3.Enabled = False
                _buildingEvalutionCheckBox3.Checked = False

            End If
        End If
        ' Layout is suspended and AutoScroll is turned off while panels are moved, then restored
        ' afterwards together with the saved scroll position, so the view does not jump.
        _workAreaPanel.SuspendLayout()
        Dim currPosition As Integer = _workAreaPanel.VerticalScroll.Value
        _workAreaPanel.AutoScroll = False
        _workAreaPanel.Refresh()

        ' Stacking starts just below the header label. For example, with a header bottom of 30 and
        ' panels 100 and 200 high, the panels land at 30 and 130 and the work area becomes 340
        ' high.
        displayItemHeight = _displayItemHeaderLabel1.Bottom
        For Each displayItem In displayItems
            displayItem.Visible = True
            displayItem.Location = New Point(0, displayItemHeight)
            ' Bottom is read after Location has been set, so it is the new top plus the panel
            ' height.
            displayItemHeight = displayItem.Bottom
        Next
        ' The extra 10 leaves a margin under the last panel.
        _workAreaPanel.Size = New Size(_workAreaPanel.Width, displayItemHeight + 10)
        For Each displayItem As Control In _workAreaPanel.Controls
            If TypeOf displayItem Is Panel Then
                ' Only panels whose name contains "_block" are hidden when unlisted; other
                ' controls keep their visibility.
                If displayItem.Name.IndexOf("_block") >= 0 Then
                    If displayItems.Contains(displayItem) = False Then
                        displayItem.Visible = False
                    End If
                End If
            End If
        Next
        _workAreaPanel.AutoScroll = True
        _workAreaPanel.VerticalScroll.Value = currPosition
        _workAreaPanel.ResumeLayout(True)

        ' Tab order is rebuilt after visibility changes so that tabbing follows the panels now
        ' shown.
        InitializeTabIndex(Me)
    End Sub
    ''' <summary>
    ''' 状態更新（画面状態合わせ）
    ''' </summary>
    Private Sub RefreshEnableState()
        '共通
        RefreshStatus()
        ' RefreshStatus runs first, so the group is enabled from the credential boxes after any
        ' method boxes have already been cleared.
        _credentialCheckGroupManager.SetEnabled(_credentialCheckBox.Checked Or _credentialPartCheckBox.Checked)
        ' The number box is editable only while the group manager reports a checked item.
        _credentialNumberTextBox.Enabled = (_credentialCheckGroupManager.CheckedItem IsNot Nothing)

    End Sub

    Private Sub _workAreaPanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _workAreaPanel.SizeChanged
        Dim w As Integer = _workAreaPanel.Width

    End Sub
End Class
End Namespace
