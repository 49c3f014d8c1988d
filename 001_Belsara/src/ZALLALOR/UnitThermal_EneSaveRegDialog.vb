' A dialog for choosing an energy-saving standard region division within the building's
' prefecture, with a text search over the municipality lists of those divisions. The constructor
' reads the prefecture and city names from the document, finds the prefecture code in the
' prefectures sheet, and loads that prefecture's region list. Load fills the list box from that
' list. Each selection change stores the chosen key and shows the division's municipality text.
' The search buttons and SearchMunicipalityName share _startPosition and _isChangeSearchItem to
' step hit by hit through that text, wrapping round the list.
Imports Belsara.Utilitys
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace ZALLALOR
''' <summary>
''' The caller reads the result with GetKey after the dialog closes with OK.
''' </summary>
Public Class UnitThermal_EneSaveRegDialog
    Inherits Belsara.DialogObjects.DialogBase

#Region "列挙体の定義"
    ''' <summary>検索の方向</summary>
    Private Enum SearchDirections
        ''' <summary>現在のカーソルよりも前を検索</summary>
        前

        ''' <summary>現在のカーソルよりも後ろを検索</summary>
        次
    End Enum
#End Region
#Region "メンバー変数"
    ''' <summary>省エネルギー基準地域区分のキー</summary>
    Private _energySavingRegionTypeKey As EnergySavingRegionType.Keys = EnergySavingRegionType.Keys.None

    ''' <summary>都道府県名</summary>
    Private _prefecture As String = ""

    ''' <summary>都道府県コード</summary>
    Private _prefectureKey As Integer = 0

    ''' <summary>市区町村名</summary>
    Private _municipalityName As String = ""

    ''' <summary>地域区分リスト</summary>
    Private _energySavingRegionList As SortedList = Nothing

    ''' <summary>検索項目が切り替わったか</summary>
    Private _isChangeSearchItem As Boolean = False

    ''' <summary>検索開始位置</summary>
    Private _startPosition As Integer = -1

    ''' <summary>都道府県シート</summary>
    Private _prefsheet As GrapeCity.Win.ElTabelleSheet.Sheet = My.Forms.FixedDataStorage.PrefecturesSheet

    ' 新しい省エネルギー基準を利用するかどうか
    Private _useNewStandard As Boolean = False
#End Region
#Region "コンストラクタ"
    Public Sub New(ByVal root As Root)
        MyBase.New(root)

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '物件概要から拾う
        Me._prefecture = Me.Document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)

        ' 都道府県キーの取得
        For i = 0 To (Me._prefsheet.MaxRows - 1)
            ' The name is matched against column 1 and the code is read from column 0. If no row
            ' matches, _prefectureKey stays 0 and the region list is fetched for key 0.
            If Me._prefsheet(1, i).Text = _prefecture Then
                Me._prefectureKey = ConvertValue.ToInt(CStr(Me._prefsheet(0, i).Value))
                Exit For
            End If
        Next i

        Me._municipalityName = Me.Document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)

        ' 地域区分を取得する。
        Me._energySavingRegionList = FixedDatas.EnergySavingRegions.EnergySavingRegionListOfPrefecture(_prefectureKey)

        Me.Label5.Text = "市区郡名で検索されない場合、区町村名を入力しての" + ControlChars.NewLine + _
        "再検索をお試しください。(字名は入力しないでください。)"

        ' Keeps the selected search hit highlighted while focus is on the search buttons rather
        ' than on this text box.
        Me._municipalityTextBox.HideSelection = False

        ' ヘルプ用トピック設定
        root.SetHelpTopic(Me, HelpTopicIDs.地域区分の参照)
    End Sub

    Public Sub New(ByVal root As Root, ByVal useNewStandard As Boolean)
        ' All setup runs in the main constructor first, and only then is the flag stored.
        Me.New(root)

        Me._useNewStandard = useNewStandard
    End Sub
#End Region
#Region "地域区分ダイアログ・フォーム ロード時"
    Private Sub EneSaveRegDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me._prefectureLabel.Text = Me._prefecture            '都道府県表示
        Me._searchMunicipalityTextBox.Text = Me._municipalityName  ' 市区郡名設定

        ' 地域区分のリスト
        Dim initSelectedRegion As EnergySavingRegion = Nothing

        ' A region whose key equals the current key becomes the initial selection. Otherwise no
        ' item is selected and focus goes to the search box instead.
        For Each r As EnergySavingRegion In Me._energySavingRegionList.Values
            r.UseSubText = True
            Me._energySavingRegionTypeListBox.Items.Add(r)
            If r.EnergySavingRegionKey = Me._energySavingRegionTypeKey Then
                initSelectedRegion = r
            End If
        Next

        ' 地域区分
        If Not initSelectedRegion Is Nothing Then
            ' Setting SelectedItem raises SelectedIndexChanged, which stores the key and fills the
            ' municipality text box.
            Me._energySavingRegionTypeListBox.SelectedItem = initSelectedRegion

            Me._energySavingRegionTypeListBox.Select()
        Else
            ' 市区郡名設定
            Me._searchMunicipalityTextBox.Select()
        End If
    End Sub
#End Region
#Region "コントロール内容変更時イベント"
    ''' <summary>地域区分変更時</summary>
    Private Sub _regionTypeListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _energySavingRegionTypeListBox.SelectedIndexChanged

        ' With no selection, the previously chosen key is kept.
        If Me._energySavingRegionTypeListBox.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim er As EnergySavingRegion = DirectCast(Me._energySavingRegionTypeListBox.SelectedItem, EnergySavingRegion)

        ' Choosing another division resets the search state, so the next search starts from the
        ' beginning of the new text.
        Me._energySavingRegionTypeKey = er.EnergySavingRegionKey
        Me._isChangeSearchItem = False
        Me._startPosition = -1

        ' 地域区分に登録されている市区町村一覧が存在しない場合、その他の区分に登録されている市区町村を表示する
        Dim municipalityName As String
        ' A division with no municipality list is described by exclusion. For example, with
        ' divisions A, B and C and C selected, the text is "A、B以外の市区町村". If C is the only entry,
        ' the text is "すべての市区町村".
        If er.MunicipalityText.Length = 0 Then
            municipalityName = ""
            For Each r As EnergySavingRegion In Me._energySavingRegionList.Values
                If Not Object.ReferenceEquals(er, r) Then
                    ' The names come from the division type table
                    ' (FixedDatas.EnergySavingRegionTypes), not from the other regions'
                    ' municipality text.
                    municipalityName = CStr(municipalityName + IIf(municipalityName.Length = 0, "", "、") + FixedDatas.EnergySavingRegionTypes(r.EnergySavingRegionKey).Text)
                End If
            Next
            If municipalityName.Length = 0 Then
                municipalityName = "すべての市区町村"
            Else
                municipalityName = municipalityName + "以外の市区町村"
            End If

            Me._municipalityTextBox.Text = municipalityName
        Else
            Me._municipalityTextBox.Text = er.MunicipalityText
        End If
    End Sub

    Private Sub _searchMunicipalityTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _searchMunicipalityTextBox.Validated
        ' Editing the search text restarts the search from the beginning of the current division.
        Me._isChangeSearchItem = False
        Me._startPosition = -1
    End Sub
#End Region
#Region "OKボタン・クリック時"
    ''' <summary>OKボタン・クリック時</summary>
    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        ' Without a chosen key, DialogResult is set to None so the form stays open after the
        ' warning.
        If Me._energySavingRegionTypeKey <> EnergySavingRegionType.Keys.None Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Dim message As String = "省エネルギー基準地域区分を選択してください。"
            MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub
#End Region
#Region "メソッド"
    Public Function GetKey() As EnergySavingRegionType.Keys
        Return Me._energySavingRegionTypeKey
    End Function
#End Region
#Region "市区郡検索 クリック時"
    ''' <summary>市区郡検索</summary>
    Private Sub _searchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _searchPreviousButton.Click, _searchNextButton.Click
        ' One handler serves both buttons, and the sender decides the direction.
        Dim b As Windows.Forms.Button = DirectCast(sender, System.Windows.Forms.Button)
        Dim searchText As String = Trim(Me._searchMunicipalityTextBox.Text)
        ' The search starts at the selected division. With nothing selected, it starts at the last
        ' item for a backward search or the first item for a forward search.
        Dim currentComboBoxIndex As Integer = Me._energySavingRegionTypeListBox.SelectedIndex
        Dim searchMunicipality As EnergySavingRegion = Nothing
        Dim maxLength As Integer = Me._energySavingRegionTypeListBox.Items.Count
        Dim searchCount As Integer = 0

        ' Blank or whitespace-only input does nothing.
        If searchText.Length = 0 Then
            Return
        End If

        If b Is Me._searchPreviousButton Then
            If currentComboBoxIndex = -1 Then
                currentComboBoxIndex = Me._energySavingRegionTypeListBox.Items.Count - 1
            End If
            Do
                ' The flag is true only after the previous call missed in the current division, so
                ' the search moves to the neighbouring item and wraps at the end. After a hit, the
                ' same item is searched again from _startPosition.
                If Me._isChangeSearchItem Then
                    currentComboBoxIndex = currentComboBoxIndex - 1
                    If currentComboBoxIndex = -1 Then
                        currentComboBoxIndex = maxLength - 1
                    End If
                End If
                searchMunicipality = Me.SearchMunicipalityName(currentComboBoxIndex, searchText, SearchDirections.前)
                ' Each division is tried at most once per click, so the loop stops after
                ' Items.Count attempts.
                searchCount = searchCount + 1
                If searchMunicipality IsNot Nothing Then
                    Exit Do
                End If
            Loop Until searchCount = maxLength
        ElseIf b Is Me._searchNextButton Then
            If currentComboBoxIndex = -1 Then
                currentComboBoxIndex = 0
            End If
            Do
                If Me._isChangeSearchItem Then
                    currentComboBoxIndex = currentComboBoxIndex + 1
                    If currentComboBoxIndex = maxLength Then
                        currentComboBoxIndex = 0
                    End If
                End If
                searchMunicipality = Me.SearchMunicipalityName(currentComboBoxIndex, searchText, SearchDirections.次)
                searchCount = searchCount + 1
            Loop Until searchMunicipality IsNot Nothing OrElse searchCount = maxLength
        End If

        If searchMunicipality IsNot Nothing Then
            ' Selecting the found item can raise SelectedIndexChanged, which resets _startPosition
            ' to -1. The hit position is therefore saved here and restored afterwards.
            Dim hitPosition As Integer = Me._startPosition
            Me._energySavingRegionTypeListBox.SelectedItem = searchMunicipality
            Me._startPosition = hitPosition
            ' Highlights the hit in the municipality text box, which is why HideSelection is off.
            Me._municipalityTextBox.Select(Me._startPosition, searchText.Length)
        Else
            Dim message As String = "'" + searchText + "' は見つかりません。"
            MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region
#Region "市区町村内を検索する"
    Private Function SearchMunicipalityName(ByVal listIndex As Integer, ByVal searchText As String, ByVal searchDierction As SearchDirections) As EnergySavingRegion
        Dim selectedReg As EnergySavingRegion = Nothing
        ' listIndex must be a valid list index, since the callers wrap it into the range 0 to
        ' Count-1.
        Dim searchMunicipality As EnergySavingRegion = DirectCast(Me._energySavingRegionTypeListBox.Items.Item(listIndex), EnergySavingRegion)
        Dim municipalityFullText As String = ""

        ' A position of -1 means the whole text is searched. Otherwise only the text before the
        ' last hit (backward) or the text after it (forward) is searched.
        If Me._startPosition = -1 Then
            municipalityFullText = searchMunicipality.MunicipalityText
        Else
            If searchDierction = SearchDirections.前 Then
                municipalityFullText = searchMunicipality.MunicipalityText.Substring(0, Me._startPosition)
            Else
                ' If fewer characters than the hit remain, the search text stays empty and the
                ' result is a miss.
                If searchMunicipality.MunicipalityText.Length >= Me._startPosition + searchText.Length Then
                    municipalityFullText = searchMunicipality.MunicipalityText.Substring(Me._startPosition + searchText.Length)
                End If
            End If
        End If

        If municipalityFullText.Contains(searchText) Then
            If searchDierction = SearchDirections.前 Then
                ' In a backward search the text starts at index 0, so LastIndexOf already gives an
                ' absolute position. For "ABCABC" and "B": 4 first, then 1 within "ABCA", then a
                ' miss within "A".
                Me._startPosition = municipalityFullText.LastIndexOf(searchText)
            Else
                ' The forward offset is made absolute again. For "ABCABC" and "B": the first
                ' search gives -1+1+1 = 1. The second searches "CABC" and gives 1+2+1 = 4. The
                ' third searches "C" and misses.
                Me._startPosition = Me._startPosition + municipalityFullText.IndexOf(searchText) + CInt(IIf(Me._startPosition = -1, 1, searchText.Length))
            End If
            Me._isChangeSearchItem = False
            selectedReg = searchMunicipality
        Else
            ' A miss clears the position and tells the caller to step to another division.
            Me._startPosition = -1
            Me._isChangeSearchItem = True
        End If

        Return selectedReg
    End Function
#End Region
#Region "地域区分リスト・マウスダブルクリック時"
    ''' <summary>地域区分リスト・マウスダブルクリック時</summary>
    Private Sub _energySavingRegionTypeListBox_MouseDoubleClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles _energySavingRegionTypeListBox.MouseDoubleClick
        Dim h As Integer
        ' h is the total height of all item rows. For example, with 13-pixel items and 5 items, h
        ' is 65, so a double-click at Y 70 is ignored.
        h = Me._energySavingRegionTypeListBox.ItemHeight * Me._energySavingRegionTypeListBox.Items.Count
        ' マウスがアイテム上でダブルクリックされた時のみ、実行
        If e.Y < h Then
            ' Runs the OK handler, so the missing-selection warning still applies.
            Me._okButton.PerformClick()
        End If
    End Sub
#End Region
End Class
End Namespace
