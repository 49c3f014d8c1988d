' Builds the primary energy work page for a dwelling unit. The parameterized constructor binds the
' page to the primary energy section of the active document and applies the base form and design
' setup. It then groups the page's check boxes into CheckGroupManager instances and tags controls
' with numbers or document item keys. Most managers, the grade selector and the primary energy
' display check box send CheckedChanged to the single method OnCheckBox_CheckedChanged. The order
' of setup matters: controls must exist before they are tagged or grouped, and handlers are
' attached last.
Option Explicit On 

Imports Belsara
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
''' <summary>一次エネルギー</summary>
Partial Public Class UnitThermalPrimaryEnergy
    Inherits UnitWorkPageFormBase

    ''' <summary>
    ''' Declared WithEvents so that the class can handle these panels' events through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents _blockStd1Panel1 As System.Windows.Forms.Panel
    Private WithEvents _blockStd2Panel As System.Windows.Forms.Panel
    Private WithEvents _blockStd2Panel2 As System.Windows.Forms.Panel

#Region "作成"

    ''' <summary>認定要件のチェックグループマネージャー</summary>
    Private WithEvents _credentialCheckManager As CheckGroupManager = Nothing
    ''' <summary>面積のチェックグループマネージャー</summary>
    Private WithEvents _areaCheckManager As CheckGroupManager = Nothing
    ''' <summary>基準のチェックグループマネージャー</summary>
    Private WithEvents _standardCheckManager As CheckGroupManager = Nothing
    ''' <summary>等級６の認定要件グループマネージャー</summary>
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>等級６の外壁仕様グループマネージャー</summary>
    Private WithEvents _outerWallCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>基準(2)のチェックグループマネージャー</summary>
    Private WithEvents _std2StandardCheckGroupManager As CheckGroupManager = Nothing
    ''' <summary>基準(2)-2のチェックグループマネージャー</summary>
    Private WithEvents _std2Standard2CheckGroupManager As CheckGroupManager = Nothing

    ''' <summary>ブロック生成</summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>ブロック生成</summary>
    ''' <param name="root">ルートオブジェクト</param>
    ''' <param name="containerKeyValue">コンテナーキー</param>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        ' The base constructor runs first, because the _root field read just below to reach the
        ' active document belongs to the base class.
        MyBase.New(root, containerKeyValue)

        ' Creates every control that the later steps tag, group or subscribe to, so it must come
        ' before them.
        Me.InitializeComponent()
        Me.ActiveUnitDocument = Me._root.ActiveDocument.UnitThermalPrimaryEnergy
        ' This key selects the page's entry in FixedDatas.DisplayItemTypes, whose Note is passed
        ' to InitializeUnitForm just below.
        Me._displayItemKey = WorkPageKeys.住戸_温熱環境_一次エネ

        '画面基本設定
        Me.InitializeUnitForm(FixedDatas.DisplayItemTypes(Me._displayItemKey).Note, Me._workAreaPanel)

        '画面デザイン設定
        Me.InitializeControlDesignSettings(Me)

        '適用部位チェックマネージャー
        Me._areaCheckManager = New CheckGroupManager
        'チェックボックスを追加
        For Each ctl As System.Windows.Forms.Control In Me._areaGroupBox.Controls
            ' Only direct children of the group box are scanned, so a check box inside a nested
            ' container would not join this manager.
            If TypeOf ctl Is System.Windows.Forms.CheckBox Then
                Me._areaCheckManager.AddItem(CType(ctl, System.Windows.Forms.CheckBox))
            End If
        Next
        '番号をTagに設定
        For i As Integer = 1 To 8
            'チェックボックスを取得
            Dim cbName As String = ("_areaCheckBox" & i.ToString)
            ' The boxes are found by the names _areaCheckBox1 to _areaCheckBox8, and a name that
            ' is not found returns Nothing and is skipped. The Tag equals the name's number, so
            ' _areaCheckBox3 gets Tag 3.
            Dim cb As System.Windows.Forms.CheckBox = Me.GetCheckBoxByName(cbName, Me._areaGroupBox)
            If Not cb Is Nothing Then
                cb.Tag = i
            End If
        Next

        '等級選択
        With Me._rankGroupCheckBox
            .Exclusive = True
            .FixedColumnPitch = True
            ' Each AddItem pairs a label with its grade number as the value, and the control it
            ' returns is also registered in _inputControls. The order of these calls gives the
            ' display order 6, 5, 4, 1.
            Me._inputControls.Add(.AddItem("等級６", 6))
            Me._inputControls.Add(.AddItem("等級５", 5))
            Me._inputControls.Add(.AddItem("等級４", 4))
            Me._inputControls.Add(.AddItem("等級１", 1))

            ' There are four items, so MaxColumns becomes 4 and all grades are laid out in one
            ' row.
            .MaxColumns = .Items.Count
            '幅設定
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            ' Refresh comes after the column and spacing settings so that the layout uses them.
            .Refresh()
        End With

        '設計住宅性能評価申請書添付図書、各その他添付図書参照
        Me._descriptionPanel.Tag = DocumentObjects.DescriptionGroupKeys.グループ1
        Me._descriptionCheckBox1.Tag = DocumentObjects.DescriptionItemKeys.仕上表
        Me._descriptionCheckBox2.Tag = DocumentObjects.DescriptionItemKeys.平面図
        Me._descriptionCheckBox3.Tag = DocumentObjects.DescriptionItemKeys.立面図
        Me._descriptionCheckBox4.Tag = DocumentObjects.DescriptionItemKeys.矩計図
        Me._descriptionCheckBox5.Tag = DocumentObjects.DescriptionItemKeys.設備図
        Me._descriptionCheckBox6.Tag = DocumentObjects.DescriptionItemKeys.建具表
        Me._descriptionCheckBox7.Tag = DocumentObjects.DescriptionItemKeys.計算書
        Me._descriptionCheckBox8.Tag = DocumentObjects.DescriptionItemKeys.断熱範囲図
        Me._descriptionTextBox1.Tag = DocumentObjects.DescriptionItemKeys.その他
        Me._descriptionTextBox2.Tag = DocumentObjects.DescriptionItemKeys.その他2
        Me._descriptionTextBox3.Tag = DocumentObjects.DescriptionItemKeys.その他3

        '等級６用認定要件マネージャー
        Me._credentialCheckManager = New CheckGroupManager
        ' Only these two check boxes belong to this manager.
        Me._credentialCheckManager.AddItem(Me._credentialCheckBox)
        Me._credentialCheckManager.AddItem(Me._credentialPartCheckBox)

        '認定要件グループマネージャー
        Me._credentialCheckGroupManager = New CheckGroupManager
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox1)
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox2)
        Me._credentialCheckGroupManager.AddItem(Me._credentialMethodCheckBox3)

        '基準マネージャー
        Me._standardCheckManager = New CheckGroupManager
        Me._standardCheckManager.AddItem(Me._newStandardCheckBox1)
        Me._standardCheckManager.AddItem(Me._newStandardCheckBox2)

        '外壁仕様グループマネージャー
        Me._outerWallCheckGroupManager = New CheckGroupManager
        Me._outerWallCheckGroupManager.AddItem(Me._std1OuterWallCheckBox1)

        '基準(2)マネージャー
        Me._std2StandardCheckGroupManager = New CheckGroupManager
        Me._std2StandardCheckGroupManager.AddItem(Me._std2StandardCheckBox1)
        Me._std2StandardCheckGroupManager.AddItem(Me._std2StandardCheckBox3)

        '基準(2)-2マネージャー
        Me._std2Standard2CheckGroupManager = New CheckGroupManager
        Me._std2Standard2CheckGroupManager.AddItem(Me._std2Standard2CheckBox1)
        Me._std2Standard2CheckGroupManager.AddItem(Me._std2Standard2CheckBox2)

        'イベントをセット
        AddHandler Me._credentialCheckManager.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._credentialCheckGroupManager.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._standardCheckManager.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._showPrimaryEnergyCheckBox.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._areaCheckManager.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._standardCheckManager.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._std2StandardCheckGroupManager.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        AddHandler Me._std2Standard2CheckGroupManager.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged
        ' Grade changes from the selector also go to the shared handler.
        AddHandler Me._rankGroupCheckBox.CheckedChanged, AddressOf Me.OnCheckBox_CheckedChanged

        'ヘルプトピック設定
        root.SetHelpTopic(Me, HelpTopicIDs.一次エネルギー消費量等級)

    End Sub

#End Region

End Class
End Namespace
