' Builds and wires the thermal-insulation work page for a unit (dwelling) when it is constructed.
' The document-bound constructor binds the page to the active document's UnitThermalInsulation,
' then tags each input control with the key or number it stands for. It groups related check boxes
' under CheckGroupManager instances held in WithEvents fields, and routes check-box and click
' events to shared handlers. ReflectionRank and RefreshStatus run last, so they see every tag,
' group and handler already in place.
Imports Belsara.Utility
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.ElTabelle
Imports Belsara.ExcelLib
Imports Belsara.ElTabelle.ExcelCreator

Namespace ZALLALOR
Partial Public Class UnitThermal
    Inherits UnitWorkPageFormBase

#Region "Variables"

    ''' <summary>
    ''' WithEvents fields: any Handles clauses on these fields attach to whichever CheckGroupManager
    ''' is assigned, and reassigning a field moves those handlers to the new object.
    ''' </summary>
    Private WithEvents _credentialCheckManager As CheckGroupManager = Nothing
    Private WithEvents _areaCheckManager As CheckGroupManager = Nothing
    Private WithEvents _standardCheckManager As CheckGroupManager = Nothing
    Private WithEvents _credentialCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _newStandardCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _newStandardOtherCheckGroupManager As CheckGroupManager = Nothing
    Private WithEvents _aeratedZoneCredentialCheckManager As CheckGroupManager = Nothing
    Private WithEvents _vapourBarrierCredentialCheckManager As CheckGroupManager = Nothing
    Private WithEvents _heatBridgeCredentialCheckManager As CheckGroupManager = Nothing

    Private _pageInitializing As Boolean = False
    Private _selected_RC As Boolean = False

    ''' <summary>
    ''' Matches the highest rank item added below (value 7).
    ''' </summary>
    Private _maxRank As Integer = 7

#End Region

    ''' <summary>
    ''' Only builds the designer controls; no document, tags, groups or handlers are set up.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        InitializeComponent()
        ' _root is the base-class copy of the root argument passed to MyBase.New.
        ActiveUnitDocument = _root.ActiveDocument.UnitThermalInsulation
        ' Must be set before the next line, which looks up the display item's note by this key.
        _displayItemKey = WorkPageKeys.住戸_温熱環境_断熱性能
        InitializeUnitForm(FixedDatas.DisplayItemTypes(_displayItemKey).Note, _workAreaPanel)
        InitializeControlDesignSettings(Me)
        ' Moves the label left by its own width so it sits just outside the visible area; for
        ' example a 50-pixel-wide label gets Left = -50, putting its right edge at 0.
        _dummyLabel.Location = New Point(-_dummyLabel.Width, _dummyLabel.Top)

        ' Tags map each description control to the item key it records, under the panel's group
        ' key.
        _descriptionPanel.Tag = DescriptionGroupKeys.グループ1
        _descriptionCheckBox1.Tag = DescriptionItemKeys.仕上表
        _descriptionCheckBox2.Tag = DescriptionItemKeys.平面図
        _descriptionCheckBox3.Tag = DescriptionItemKeys.立面図
        _descriptionCheckBox4.Tag = DescriptionItemKeys.矩計図
        _descriptionCheckBox5.Tag = DescriptionItemKeys.建具表
        _descriptionCheckBox6.Tag = DescriptionItemKeys.計算書
        _descriptionCheckBox7.Tag = DescriptionItemKeys.温熱係数表
        _descriptionCheckBox8.Tag = DescriptionItemKeys.断熱範囲図
        _descriptionTextBox1.Tag = DescriptionItemKeys.その他
        _descriptionTextBox2.Tag = DescriptionItemKeys.その他2
        _descriptionTextBox3.Tag = DescriptionItemKeys.その他3

        '告示番号変更(H25年1月25日)
        '地域区分

        _areaCheckManager = New CheckGroupManager
        ' Registers only CheckBox controls that are direct children of the group box, in the order
        ' of its Controls collection.
        Dim ctl As Control
        For Each ctl In _areaGroupBox.Controls
            If TypeOf ctl Is CheckBox Then
                _areaCheckManager.AddItem(ctl)
            End If
        Next

        ' Tags are set after registration; the manager keeps references to these same check boxes,
        ' so the tags are present on them when read later.
        _areaCheckBox1.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅰ
        _areaCheckBox2.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅱ
        _areaCheckBox3.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅲ
        _areaCheckBox4.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅳa
        _areaCheckBox5.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅳb
        _areaCheckBox6.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅴ
        _areaCheckBox7.Tag = ZALLALORConstants.ThermalAreaTypeKeys.Ⅵ
        ' Unlike the seven boxes above, this tag is the plain integer 8 rather than a
        ' ThermalAreaTypeKeys member, so code reading these tags meets both kinds of value.
        _areaCheckBox8.Tag = 8

        '等級
        With _rankGroupCheckBox
            ' Exclusive allows at most one rank to be chosen at a time.
            .Exclusive = True
            .FixedColumnPitch = True
            ' Ranks are added from 7 down to 1, and each returned item is also kept in
            ' _inputControls with the page's other inputs.
            _inputControls.Add(.AddItem("等級７", 7))
            _inputControls.Add(.AddItem("等級６", 6))
            _inputControls.Add(.AddItem("等級５", 5))
            _inputControls.Add(.AddItem("等級４", 4))
            _inputControls.Add(.AddItem("等級３", 3))
            _inputControls.Add(.AddItem("等級２", 2))
            _inputControls.Add(.AddItem("等級１", 1))
            ' With seven items, up to seven columns are allowed, so the whole rank list can lie in
            ' a single row within the maximum span.
            .MaxColumns = .Items.Count
            .MaximumColumnSpan = ZALLALORConstants.RankGroupComboBoxMaximumSpan
            .ItemSpace = ZALLALORConstants.RankGroupComboBoxItemSpace
            .Refresh()
        End With

        ' Starts empty here; no rank check boxes are added to it in this constructor.
        _hiddenRankCheckBoxes = New Dictionary(Of Integer, CheckBox)

        _credentialCheckManager = New CheckGroupManager
        _credentialCheckManager.AddItem(_credentialCheckBox)
        _credentialCheckManager.AddItem(_credentialPartCheckBox)

        _credentialCheckGroupManager = New CheckGroupManager
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox1)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox2)
        _credentialCheckGroupManager.AddItem(_credentialMethodCheckBox3)

        ' Captions come from the fixed-data tables, so the displayed text follows those tables;
        ' tags 1 and 2 give each box a numeric value.
        _heatThroughBodyCheckBox1.Text = FixedDatas.UnitThermalHeatThroughRatioBodyTypes(UnitThermalHeatThroughRatioBodyTypeKeys.熱貫流率).Text
        _heatThroughBodyCheckBox1.Tag = 1
        _heatThroughBodyCheckBox2.Text = FixedDatas.UnitThermalHeatThroughRatioBodyTypes(UnitThermalHeatThroughRatioBodyTypeKeys.熱抵抗値).Text
        _heatThroughBodyCheckBox2.Tag = 2
        _heatThroughBodyCheckManager = New CheckGroupManager
        _heatThroughBodyCheckManager.AddItem(_heatThroughBodyCheckBox1)
        _heatThroughBodyCheckManager.AddItem(_heatThroughBodyCheckBox2)

        ' Boxes 1 to 3 get captions and numeric tags but join no group here, while boxes 4 and 5
        ' are grouped further down.
        _heatBridgeCheckBox1.Text = FixedDatas.UnitThermalHeatBridgeTypes(UnitThermalHeatBridgeTypeKeys.断熱補強有り).Text
        _heatBridgeCheckBox1.Tag = 1
        _heatBridgeCheckBox2.Text = FixedDatas.UnitThermalHeatBridgeTypes(UnitThermalHeatBridgeTypeKeys.除外規定適用).Text
        _heatBridgeCheckBox2.Tag = 2
        _heatBridgeCheckBox3.Text = FixedDatas.UnitThermalHeatBridgeTypes(UnitThermalHeatBridgeTypeKeys.認定書等の活用).Text
        _heatBridgeCheckBox3.Tag = 3

        _newStandardCheckGroupManager = New CheckGroupManager
        _newStandardCheckGroupManager.AddItem(_newStandardCheckBox1)
        _newStandardCheckGroupManager.AddItem(_newStandardCheckBox2)
        _newStandardCheckGroupManager.AddItem(_newStandardCheckBox3)

        _newStandardOtherCheckGroupManager = New CheckGroupManager
        _newStandardOtherCheckGroupManager.AddItem(_newStandardOtherDivisionCheckBox1)
        _newStandardOtherCheckGroupManager.AddItem(_newStandardOtherDivisionCheckBox2)
        _newStandardOtherCheckGroupManager.AddItem(_newStandardOtherDivisionCheckBox3)
        _newStandardOtherCheckGroupManager.AddItem(_newStandardOtherDivisionCheckBox4)

        _vapourBarrierCredentialCheckManager = New CheckGroupManager
        _vapourBarrierCredentialCheckManager.AddItem(_vapourBarrierCheckBox4)
        _vapourBarrierCredentialCheckManager.AddItem(_vapourBarrierCheckBox5)

        _aeratedZoneCredentialCheckManager = New CheckGroupManager
        _aeratedZoneCredentialCheckManager.AddItem(_aeratedZoneCheckBox4)
        _aeratedZoneCredentialCheckManager.AddItem(_aeratedZoneCheckBox5)

        _heatBridgeCredentialCheckManager = New CheckGroupManager
        _heatBridgeCredentialCheckManager.AddItem(_heatBridgeCheckBox4)
        _heatBridgeCredentialCheckManager.AddItem(_heatBridgeCheckBox5)

        ' All eleven check boxes share one handler, so that handler has to tell them apart by its
        ' sender.
        AddHandler _licenseCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _credentialCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _credentialPartCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _fiberHeatInsulatorCheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _vapourBarrierCheckBox3.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _aeratedZoneCheckBox3.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _heatBridgeCheckBox3.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _newStandardUACheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _newStandardηACheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _showUACheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged
        AddHandler _showηACheckBox.CheckedChanged, AddressOf OnCheckBox_CheckedChanged

        ' Only Panels directly inside the work area, and GroupBoxes directly inside those Panels,
        ' get the click handler; controls nested deeper do not.
        For Each pnl As Control In Me._workAreaPanel.Controls
            If TypeOf pnl Is Panel Then
                AddHandler pnl.Click, AddressOf workArea_MouseClick
                For Each gpb As Control In pnl.Controls
                    If TypeOf gpb Is GroupBox Then
                        AddHandler gpb.Click, AddressOf workArea_MouseClick
                    End If
                Next
            End If
        Next

        ' Called only after every tag, group and handler above is set up.
        ReflectionRank()
        RefreshStatus()
        ' Uses the root argument to register this page's help topic.
        root.SetHelpTopic(Me, HelpTopicIDs.断熱等性能等級)
    End Sub

End Class
End Namespace
