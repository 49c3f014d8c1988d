' Backs a building structure detail work page: it fills the ground-survey and ground-improvement
' combo boxes, exposes the selected tab, the construction type and the work area panel, and checks
' entries before the page is left. On a next or back menu click it checks credential numbers
' first, then the ground survey method, then the pile type, and sets cancel on any failure.
' RefreshPage loads data with SetData, refreshes the structure and ground status and connects the
' description panel. WorkPageClosing releases that panel and saves the description group boxes
' into the document.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class BuildingStructDetail
    Inherits BuildingWorkPageFormBase

    '=========================================================================
    ' 共通コードエリア：ここから
    '=========================================================================

    Private Sub InitSurveyMethodComboBox(ByVal cb As ComboBox)
        ' The list is cleared and a blank entry goes first, so index 0 means no choice; the survey
        ' method check below treats an index of 0 or less as unselected.
        With cb.Items
            .Clear()
            .Add("")
            For Each li As DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys) In FixedDatas.BuildingStructureGroundSurveyMethodTypes
                .Add(li)
            Next
        End With
    End Sub
    Private Sub InitImproveMethodComboBox(ByVal cb As ComboBox)
        With cb.Items
            .Clear()
            .Add("")
            For Each li As DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys) In FixedDatas.BuildingStructureGroundImproveMethodTypes
                Dim seed As Boolean = False
                ' Each combo gets its own subset: the improve method combos get columnar,
                ' small-diameter steel pipe and wood pile, and the ground improve combos get
                ' surface, reinforced soil, replacement and RES_P. Both sets include その他. Any
                ' other combo gets only the blank entry.
                If cb Is _improveMethodComboBox1 Or cb Is _improveMethodComboBox2 Then
                    Select Case li.Key
                        Case BuildingStructureGroundImproveMethodTypeKeys.柱状改良, _
                             BuildingStructureGroundImproveMethodTypeKeys.小口径鋼管工法, _
                             BuildingStructureGroundImproveMethodTypeKeys.木杭, _
                             BuildingStructureGroundImproveMethodTypeKeys.その他
                            seed = True
                        Case Else
                    End Select
                ElseIf cb Is _groundImproveComboBox1 Or cb Is _groundImproveComboBox2 Then
                    Select Case li.Key
                        Case BuildingStructureGroundImproveMethodTypeKeys.表層改良, _
                             BuildingStructureGroundImproveMethodTypeKeys.補強土工法, _
                             BuildingStructureGroundImproveMethodTypeKeys.置換工法, _
                             BuildingStructureGroundImproveMethodTypeKeys.RES_P工法, _
                             BuildingStructureGroundImproveMethodTypeKeys.その他
                            seed = True
                        Case Else
                    End Select
                Else
                    seed = False
                End If
                If seed Then
                    .Add(li)
                End If
            Next
        End With
    End Sub

    Public ReadOnly Property ActiveTabPage() As TabPage
        Get
            Return _mainTabControl.SelectedTab
        End Get
    End Property

    Public Property ConstructionType() As ConstructionTypeKeys
        Get
            Return _constructionType
        End Get
        Set(ByVal value As ConstructionTypeKeys)
            ' Assigning the current value again does not refresh the structure status.
            If value <> _constructionType Then
                _constructionType = value
                RefreshStructureStatus()
            End If
        End Set
    End Property

    Public ReadOnly Property WorkAreaPanel() As Panel
        Get
            Return _workAreaPanel
        End Get
    End Property

    '=========================================================================
    ' 共通コードエリア：ここまで
    '=========================================================================

    ''' <summary>
    ''' メニューバーにおける「次へ」，もしくは「戻る」ボタンがクリックされた直後に発生します．
    ''' </summary>
    ''' <param name="cancel">Trueがセットされると，それ以降の処理が中止されます．</param>
    Protected Overrides Sub OnContainerBeforeMenuButtonClick(ByRef cancel As Boolean)
        ' Only the first empty credential number is reported. The isolation branch wins, so the
        ' other credentials are not checked while isolation is ticked. A ticked box with an empty
        ' text box fails, for example wind ticked with no text.
        Dim errControl As Control = Nothing
        If _structureIsolationCheckBox.Checked Then
            If _isolationCredentialWindCheckBox.Checked And _isolationCredentialWindTextBox.Text.Length = 0 Then
                errControl = _isolationCredentialWindTextBox
            ElseIf _isolationCredentialSnowCheckBox.Checked And _isolationCredentialSnowTextBox.Text.Length = 0 Then
                errControl = _isolationCredentialSnowTextBox
            End If
        ElseIf _structureOtherCheckBox.Checked Then
            If _otherCredentialCollapseCheckBox.Checked And _otherCredentialCollapseTextBox.Text.Length = 0 Then
                errControl = _otherCredentialCollapseTextBox
            ElseIf _otherCredentialDamageCheckBox.Checked And _otherCredentialDamageTextBox.Text.Length = 0 Then
                errControl = _otherCredentialDamageTextBox
            ElseIf _otherCredentialWindCheckBox.Checked And _otherCredentialWindTextBox.Text.Length = 0 Then
                errControl = _otherCredentialWindTextBox
            ElseIf _otherCredentialSnowCheckBox.Checked And _otherCredentialSnowTextBox.Text.Length = 0 Then
                errControl = _otherCredentialSnowTextBox
            End If
        End If

        If errControl IsNot Nothing Then
            ' The first tab is selected before the empty text box gets focus and the warning is
            ' shown.
            If _mainTabControl.SelectedIndex <> 0 Then
                _mainTabControl.SelectedIndex = 0
            End If
            cancel = True
            errControl.Focus()
            MessageBox.Show("認定番号を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Leaving here shows a single warning and skips the ground and pile checks.
            Exit Sub
        End If

        ' The check fails when any of the ground, improve or pile boxes is ticked and neither
        ' survey combo has a real choice. For example, with ground ticked, combo 1 at index 0 and
        ' combo 2 at index 2, the result is False and the check passes.
        Dim checkBoolean = (_groundCheckBox.Checked OrElse _improveCheckBox.Checked OrElse _pileCheckBox.Checked) AndAlso _
                            (_groundSurveyMethodComboBox1.SelectedIndex <= 0 AndAlso _groundSurveyMethodComboBox2.SelectedIndex <= 0)
        If checkBoolean Then
            Dim msg As String = "地盤の調査方法が選択されていません。"
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            _mainTabControl.SelectedTab = _groundTabPage
            ' The first survey combo gets focus only when the ground box is ticked and that combo
            ' is unselected; otherwise only the tab changes. With no exit here, the pile check can
            ' show a second warning.
            Dim checkBoolean2 = (_groundCheckBox.Checked AndAlso _groundSurveyMethodComboBox1.SelectedIndex < 1)
            If checkBoolean2 Then
                _groundSurveyMethodComboBox1.Focus()
            End If
            cancel = True
        End If

        If _pileCheckBox.Checked Then
            ' With pile ticked, at least one of the two pile type boxes must be ticked.
            If _pileFoundationTypeCheckBox1.Checked = False AndAlso _pileFoundationTypeCheckBox2.Checked = False Then
                cancel = True
                _mainTabControl.SelectedTab = _groundTabPage
                _pileFoundationTypeCheckBox1.Focus()
                MessageBox.Show("杭種が入力されていません。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub

    ''' <summary>
    ''' 管理クラスに格納されているデータオブジェクト群を使用して初期化し，
    ''' このコントロールにレイアウトします．
    ''' このメソッドの実行において，コントロールの値が変化したとしても，
    ''' 格納されているデータオブジェクトを更新してはいけません。
    ''' </summary>
    Public Overrides Sub ResetPage()
        ' Unlike RefreshPage, this does not call SetData; it only refreshes the status from the
        ' current controls.
        MyBase.ResetPage()

        RefreshStructureStatus()
        RefreshGroundStatus()
    End Sub

    ''' <summary>
    ''' 管理クラスに格納されているデータオブジェクト群を使用し，このコントロールにレイアウトします．
    ''' 格納されているデータオブジェクトによる初期化を行ってはいけません。
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()
        ' SetData runs before the status refreshes so they see the loaded values.
        SetData()

        RefreshStructureStatus()
        RefreshGroundStatus()

        ConnectDescription(_descriptionPanel)

        ' The flag is set only after the data load, the status refresh and the panel connection
        ' have finished.
        _initializeRefreshFlag = True
    End Sub

    ''' <summary>
    ''' ワークページのデータの更新処理を行います．
    ''' このメソッドの呼び出しにおり，ステータスは即座に反映し，
    ''' データオブジェクトは即座に更新されます．
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        ' This undoes the ConnectDescription call made in RefreshPage before the group boxes are
        ' saved.
        ReleaseDescription(_descriptionPanel)
        ' All three group boxes are saved into the same BuildingStructureReinforceConcrete object,
        ' in order from 1 to 3.
        SaveDescription(_descriptionGroupBox1, _document.BuildingStructureReinforceConcrete)
        SaveDescription(_descriptionGroupBox2, _document.BuildingStructureReinforceConcrete)
        SaveDescription(_descriptionGroupBox3, _document.BuildingStructureReinforceConcrete)

    End Sub


End Class
End Namespace
