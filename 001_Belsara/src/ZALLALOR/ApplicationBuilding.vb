' Sets up the application form's building page by filling its prefecture and structure dropdowns
' from fixed data and connecting it to the application container form. The constructor works in
' order: it creates and styles the designer controls, loads the lists, then looks up the container
' and subscribes to its BeforeMenuButtonClick event. Six address text boxes share one Validated
' handler. The container is kept in a protected field.
Namespace ZALLALOR
Partial Public Class ApplicationBuilding
    Inherits WorkPageFormBase

#Region "変数"

    ''' <summary>
    ''' Set only by the parameterized constructor, so it stays Nothing when the designer constructor
    ''' is used.
    ''' </summary>
    Protected WithEvents _containerForm As ApplicationContainer = Nothing

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' フォーム設計時動作用コンストラクタ。各コントロールの位置を設定する。
    ''' </summary>
    Public Sub New()
        ' The designer path skips data loading and event wiring, so no root or container is
        ' needed.
        MyBase.New()
        InitializeComponent()


    End Sub

    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        InitializeComponent()

        '初期化処理
        Me.InitializeControlDesignSettings(Me)

        'ダミーのフォーカス取得用ラベルをフォーム外に移動
        Me._dummyLabel.Location = New Point(-Me._dummyLabel.Width, Me._dummyLabel.Top)

        Me._workAreaPanel.Dock = DockStyle.Fill

        ' The lists are filled before any handler below is attached, so filling them raises none
        ' of those handlers.
        LoadData()

        ' Finds the container under the 申請書 key; DirectCast throws InvalidCastException if that
        ' form is not an ApplicationContainer.
        Me._containerForm = DirectCast(Me._root.ActiveDocument.WorkPages.WorkPageContainerCollection(WorkPageContainerKeys.申請書).ContainerForm, ApplicationContainer)

        AddHandler Me._containerForm.BeforeMenuButtonClick, AddressOf OnContainerBeforeMenuButtonClick
        ' Three street-address boxes and three nameplate boxes all route to the same Validated
        ' handler.
        AddHandler Me._adressCity.Validated, AddressOf OnAddressTextBox_Validated
        AddHandler Me._adressTown.Validated, AddressOf OnAddressTextBox_Validated
        AddHandler Me._adressNumber.Validated, AddressOf OnAddressTextBox_Validated
        AddHandler Me._displayCity.Validated, AddressOf OnAddressTextBox_Validated
        AddHandler Me._displayTown.Validated, AddressOf OnAddressTextBox_Validated
        AddHandler Me._displayNumber.Validated, AddressOf OnAddressTextBox_Validated


        Me._root.SetHelpTopic(Me, HelpTopicIDs.建築物に関する事項)
    End Sub

#End Region

#Region "コントロール初期化処理"
    Protected Sub LoadData()

        With Me._adressPref.Items
            ' Each list is cleared before it is refilled, so calling LoadData again does not
            ' duplicate entries.
            .Clear()
            For Each pref As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.PrefectureTypes, Belsara.FixedDataObjects.PrefectureTypeKeys) In Belsara.FixedDataObjects.FixedDatas.PrefectureTypes
                .Add(pref)
            Next
        End With

        '表札
        With Me._displayPref.Items
            .Clear()
            For Each pref As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.PrefectureTypes, Belsara.FixedDataObjects.PrefectureTypeKeys) In Belsara.FixedDataObjects.FixedDatas.PrefectureTypes
                .Add(pref)
            Next
        End With

        '構造
        With Me._structure.Items
            ' 構造 and 主体構造 below are both filled from ConstructionDetailTypes, so they offer the
            ' same options.
            .Clear()
            For Each str As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.ConstructionDetailTypes, Belsara.FixedDataObjects.ConstructionDetailTypeKeys) In Belsara.FixedDataObjects.FixedDatas.ConstructionDetailTypes
                .Add(str)
            Next
        End With

        '主体構造
        With Me._aPartOf.Items
            .Clear()
            For Each str As Belsara.BaseCollections.DataFixedKeyObjectItem(Of Belsara.FixedDataObjects.ConstructionDetailTypes, Belsara.FixedDataObjects.ConstructionDetailTypeKeys) In Belsara.FixedDataObjects.FixedDatas.ConstructionDetailTypes
                .Add(str)
            Next
        End With

    End Sub


#End Region

End Class
End Namespace
