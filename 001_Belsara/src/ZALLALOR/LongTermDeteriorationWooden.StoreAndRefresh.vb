' Moves the wooden-structure long-term deterioration page between its input controls and the
' document. StorePage writes each check box back as a "True" entry or removes its key. RefreshPage
' reads the application timing to pick the old or new layout, loads the data, and then recomputes
' which panels show and which inputs are enabled. The fields _isNewFormat and _isEvaluation are
' assigned only in RefreshPage, and the other methods here read them; until RefreshPage runs they
' hold their default False. In the new layout, the credential check box together with the third
' evaluation credential check box decides which blocks are shown and which key groups are stored
' or cleared.
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjects.DocumentLongTermDeterioration
Imports Belsara.Utilitys

Namespace ZALLALOR

  Partial Public Class LongTermDeteriorationWooden
    Inherits LongTermWorkPageFormBase

#Region "[Define]"
#End Region

#Region "[Property]"
#End Region

#Region "[IWorkPage]"

    ''' <summary>
    ''' Inputs follow one rule: a checked box stores "True" under its key and an unchecked box
    ''' removes the key, so a missing key means false. Keys that belong to the layout not in use are
    ''' cleared. Storing after the timing changes therefore leaves no stale entries from the other
    ''' layout.
    ''' </summary>
    Public Overrides Sub StorePage()
      MyBase.StorePage()

      Dim dbd As DocumentBuildingDeterioration

      ' The building deterioration credential keys are written only in the new layout with the
      ' evaluation option on. Otherwise this method leaves those keys exactly as they were.
      If (_isNewFormat AndAlso _isEvaluation) Then
        dbd = _document.BuildingDeterioration
        If (_evaluationCredentialMethodCheckBox1.Checked) Then
          dbd.SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定, "True")
        Else
          dbd.RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定)
        End If
        If (_evaluationCredentialMethodCheckBox2.Checked) Then
          dbd.SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証, "True")
        Else
          dbd.RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証)
        End If
        If (_evaluationCredentialMethodCheckBox3.Checked) Then
          dbd.SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認, "True")
        Else
          dbd.RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認)
        End If
        ' An empty text box removes the number instead of storing an empty string, so a blank
        ' input and a missing value look the same in the document.
        If (_evaluationCredentialNumberTextBox.Text.Length > 0) Then
          dbd.SetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号, _evaluationCredentialNumberTextBox.Text)
        Else
          dbd.RemoveValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号)
        End If
      End If

      Dim dl As Belsara.DocumentObjects.DocumentLongTermDeterioration = _document.LongTermDeterioration
      ' In the old layout, only the three underfloor measure boxes and the design description box
      ' are stored here.
      If Not _isNewFormat Then
        If (_underfloorMeasuresCheckBox1.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間ごとに点検口設置, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間ごとに点検口設置)
        End If
        If (_underfloorMeasuresCheckBox2.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間有効高さ330mm以上, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間有効高さ330mm以上)
        End If
        If (_underfloorMeasuresCheckBox3.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下措置_小屋浦空間ごとに点検口設置, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下措置_小屋浦空間ごとに点検口設置)
        End If
        If (_otherCheckBox.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_その他_劣化対策等級の設計内容説明書, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_その他_劣化対策等級の設計内容説明書)
        End If
        ' Clears the new-layout key span bounded by the credential-use key and the last inspection
        ' key. Values entered earlier under the new layout are dropped when the page is stored in
        ' the old one.
        dl.RemoveRange(DocumentLongTermDeteriorationKeys.木造_認定書等_活用, DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の有)
      Else
        ' The reverse of the old-layout branch: the old underfloor and description keys are
        ' cleared before any new-layout value is written.
        dl.RemoveRange(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間ごとに点検口設置, DocumentLongTermDeteriorationKeys.木造_その他_劣化対策等級の設計内容説明書)
        If (_credentialCheckBox.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_認定書等_活用, "True")
          If (_credentialMethodCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_型式性能確認書, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_型式性能確認書)
          End If
          If (_credentialMethodCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_同等性証明, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_同等性証明)
          End If
          ' Same empty-text rule as the evaluation number: a blank credential number removes the
          ' key.
          If (_credentialNumberTextBox.Text.Length > 0) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_認定書等_認定番号, _credentialNumberTextBox.Text)
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_認定書等_認定番号)
          End If
        Else
          ' With credentials unused, the whole credential span, including method flags and number,
          ' is cleared. This happens even if the disabled method boxes or the number box still
          ' hold input.
          dl.RemoveRange(DocumentLongTermDeteriorationKeys.木造_認定書等_活用, DocumentLongTermDeteriorationKeys.木造_認定書等_認定番号)
        End If

        ' This is the condition RefleshVisibleState uses to collapse the page to block 3. With
        ' credentials used and the third evaluation box unchecked, the span from outer wall
        ' through attic is cleared instead of written. With the credential box checked and that
        ' evaluation box also checked, every item below is written. The evaluation box's Checked
        ' value counts here even when it is disabled because _isEvaluation is False.
        If (_credentialCheckBox.Checked AndAlso Not _evaluationCredentialMethodCheckBox3.Checked) Then
          dl.RemoveRange(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等, DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏無し)
        Else
          If (_outerWallStructureCheckBox.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)
          End If
          If (_outerWallPillarCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理)
          End If
          If (_outerWallPillarCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm)
          End If
          If (_outerWallPillarCheckBox3.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm)
          End If
          If (_outerWallPillarCheckBox4.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)
          End If
          If (_foundationCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_製材集成材等, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_製材集成材等)
          End If
          If (_foundationCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種)
          End If
          If (_plywoodCheckBox.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板)
          End If
          If (_outerWallK3CheckBox.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理)
          End If
          If (_outerWallOtherCheckBox.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他)
          End If
          If (_preservativeCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_土台_土台に接する外壁下端水切り, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_土台_土台に接する外壁下端水切り)
          End If
          If (_preservativeCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_土台_K3以上の薬剤処理, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_土台_K3以上の薬剤処理)
          End If
          If (_preservativeCheckBox3.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種)
          End If
          If (_preservativeCheckBox4.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_土台_その他, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_土台_その他)
          End If
          If (_waterproofBathroomCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_浴室ユニット, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_浴室ユニット)
          End If
          If (_waterproofBathroomCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等)
          End If
          If (_waterproofBathroomCheckBox3.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_その他, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_その他)
          End If
          If (_waterproofDressingRoomCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ)
          End If
          If (_waterproofDressingRoomCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等)
          End If
          If (_waterproofDressingRoomCheckBox3.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_その他, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_その他)
          End If
        End If

        ' Detail termite keys are stored only under a checked parent. When the parent is
        ' unchecked, the parent and all three detail keys are removed, whatever the detail boxes
        ' show.
        If (_termiteRepellingCheckBox1.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_有り, "True")
          If (_termiteRepellingDetailCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
          End If
          If (_termiteRepellingDetailCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_土壌処理, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
          End If
          If (_termiteRepellingDetailCheckBox3.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_その他, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_その他)
          End If
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_有り)
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_その他)
        End If
        ' The outside-target-area flag is stored independently of the termite parent box.
        If (_termiteRepellingCheckBox2.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_対象区域外, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_対象区域外)
        End If
        If (_foundationHeightCheckBox.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)
        End If

        ' 精度向上評価申請 : 外基礎通気工法以外で、各運用で入力されてたら削除
        If (Not _credentialCheckBox.Checked Or _evaluationCredentialMethodCheckBox3.Checked) Then
          ' This block runs exactly when the outer wall block above was written, since its
          ' condition is the negation of the one at that branch. The three method keys are removed
          ' first, so at most one of them survives the store.
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート)
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム)
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他)
          ' ElseIf takes the first checked box in order. For example, if both the concrete and the
          ' film boxes are checked, only the concrete key is saved and the film key stays removed.
          If (_dampproofMethodCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート, "True")
          ElseIf (_dampproofMethodCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム, "True")
          ElseIf (_dampproofMethodCheckBox3.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他, "True")
          End If

          ' Ventilation detail keys follow the same parent rule as the termite group: an unchecked
          ' parent removes the parent key and all three detail keys.
          If (_underFloorVentilationCheckBox.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置, "True")
            If (_underFloorVentilationDetailCheckBox1.Checked) Then
              dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口, "True")
            Else
              dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
            End If
            If (_underFloorVentilationDetailCheckBox2.Checked) Then
              dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台, "True")
            Else
              dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
            End If
            If (_underFloorVentilationDetailCheckBox3.Checked) Then
              dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_その他, "True")
            Else
              dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
            End If
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置)
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
          End If
          ' The foundation insulation flag is stored whether or not the ventilation parent is
          ' checked.
          If (_basicInsulationCheckBox.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法)
          End If

          ' The two attic boxes are stored independently, so both keys can be present at once.
          If (_atticSpaceVentilationCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏有り, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏有り)
          End If
          If (_atticSpaceVentilationCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏無し, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏無し)
          End If
        End If

        ' Inspection measures are stored in the new layout whatever the credential condition is.
        If (_underfloorAreaCheckBox.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間ごとに点検口を設置, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間ごとに点検口を設置)
        End If
        If (_behindHutAreaCheckBox.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_点検措置_小屋裏空間ごとに点検口を設置, "True")
        Else
          dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_点検措置_小屋裏空間ごとに点検口を設置)
        End If
        ' With the height box unchecked, the span from the height key to the last shortfall key is
        ' cleared in one call instead of removing each key.
        If (_underfloorHeightCheckBox.Checked) Then
          dl.SetValue(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間の有効高さ330mm以上, "True")
          If (_underfloorHeightCheckBox1.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の無, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の無)
          End If
          If (_underfloorHeightCheckBox2.Checked) Then
            dl.SetValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の有, "True")
          Else
            dl.RemoveValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の有)
          End If
        Else
          dl.RemoveRange(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間の有効高さ330mm以上, DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の有)
        End If
      End If

      ' The description panel is saved into the long-term deterioration document only for the new
      ' layout.
      If (_isNewFormat) Then
        SaveDescription(_descriptionPanel, _document.LongTermDeterioration)
      End If

    End Sub

    ''' <summary>
    ''' Only scrolls to the top and re-applies enabled states. Unlike RefreshPage, it does not
    ''' recompute the layout flags or visibility, so it relies on the values RefreshPage last set.
    ''' </summary>
    Public Overrides Sub ResetPage()
      MyBase.ResetPage()

      ' 画面表示部を最上部にする
      _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum

      ' 入力項目の活性状態をリフレッシュする
      RefreshEnableState()
    End Sub

    ''' <summary>
    ''' The layout flags are recomputed first because the two refresh helpers that follow read them.
    ''' Those helpers also read check box states, so they run after SetData.
    ''' </summary>
    Public Overrides Sub RefreshPage()
      MyBase.RefreshPage()

      ' The new layout applies when the application timing is at or after the threshold key. This
      ' relies on the ordering of the TimingOfApplicationKeys values.
      _isNewFormat = (_document.Properties.TimingOfApplication >= TimingOfApplicationKeys.平成28年8月1日)
      If (_isNewFormat) Then
        ' The evaluation option comes from the credential-use flag of the building deterioration
        ' document; the old layout forces it to False.
        _isEvaluation = _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用)
      Else
        _isEvaluation = False
      End If

      ' データを設定する
      SetData()

      ' 画面表示部を最上部にする
      _workAreaPanel.VerticalScroll.Value = _workAreaPanel.VerticalScroll.Minimum

      ' 入力項目の表示状態をリフレッシュする
      RefleshVisibleState()

      ' 入力項目の活性状態をリフレッシュする
      RefreshEnableState()
    End Sub

#Region "[Methods]"
#Region "[Private]"

    ''' <summary>
    ''' Layout is suspended while panels are shown, hidden and moved, and resumed once at the end so
    ''' the panel is laid out in a single pass.
    ''' </summary>
    Private Sub RefleshVisibleState()
      _workAreaPanel.SuspendLayout()

      ' The second header label is shown only in the old layout.
      _displayItemHeaderLabel2.Visible = Not _isNewFormat

      ' Both layouts place their main panel directly below the first header label, offset by the
      ' panel's own top margin.
      Dim py As Integer = _displayItemHeaderLabel1.Bottom

      If (Not _isNewFormat) Then
        _mainPanel.Visible = True
        _mainPanel.Top = py + _mainPanel.Margin.Top

        _mainNewPanel.Visible = False
      Else
        _mainNewPanel.Visible = True
        _mainNewPanel.Top = py + _mainNewPanel.Margin.Top

        _mainPanel.Visible = False

        ' The order in which panels are added is their top-to-bottom order on screen; block 5 is
        ' always last.
        Dim members As New List(Of Control)
        ' This is the same condition StorePage uses to clear the outer wall through attic keys, so
        ' hidden blocks match keys that are not stored.
        If (_credentialCheckBox.Checked AndAlso Not _evaluationCredentialMethodCheckBox3.Checked) Then
          ' 外基礎通気工法については１つのブロックを表示する
          members.Add(_blockMainPanel3)
        Else
          ' 上記以外の場合、４つの表示ブロックに展開された状態で表示する
          members.Add(_blockMainPanel1)
          members.Add(_blockMainPanel2)
          members.Add(_blockMainPanel3)
          members.Add(_blockMainPanel4)
        End If
        members.Add(_blockMainPanel5)

        ' The current scroll offset is saved before AutoScroll is switched off and restored after
        ' it is switched back on.
        Dim py2 As Integer = _workAreaPanel.VerticalScroll.Value
        _workAreaPanel.AutoScroll = False
        _workAreaPanel.Refresh()

        ' Stacking starts just below the credential number text box, including that box's bottom
        ' margin.
        py = _credentialNumberTextBox.Bottom + _credentialNumberTextBox.Margin.Bottom
        For Each child As Control In members
          child.Visible = True
          ' Each panel's top is the previous bottom plus both margins. For example, a text box
          ' bottom of 100 with margin 3 gives py 103. A panel with top margin 5 then sits at 108;
          ' if it is 50 high its bottom is 158, and with bottom margin 3 the next panel starts
          ' from 161.
          child.Location = New Point(0, py + child.Margin.Top)
          py = child.Bottom + child.Margin.Bottom
        Next
        ' The container height is set to the bottom of the last stacked panel, so the scroll range
        ' fits the visible blocks.
        _mainNewPanel.Height = py
        ' 表示可能な項目以外は非表示にする
        For Each ctrl As Control In _mainNewPanel.Controls
          ' Only Panels whose name contains "_block" and that are not in the member list are
          ' hidden. Panels named otherwise are never hidden by this loop.
          If (TypeOf (ctrl) Is Panel AndAlso ctrl.Name.IndexOf("_block") >= 0 AndAlso Not members.Contains(ctrl)) Then
            ctrl.Visible = False
          End If
        Next
        _workAreaPanel.AutoScroll = True
        ' The saved offset is restored, so the view does not jump after blocks are rearranged.
        _workAreaPanel.VerticalScroll.Value = py2
      End If

      _workAreaPanel.ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Acts only in the new layout; in the old layout every enabled state is left unchanged. Each
    ''' group's children are enabled from their parent check box, and disabled children keep their
    ''' Checked values except in the termite group.
    ''' </summary>
    Private Sub RefreshEnableState()

      If (_isNewFormat) Then
        ' Evaluation credential inputs are enabled only when the building deterioration document
        ' marks credentials as used.
        _evaluationCredentialMethodCheckBox1.Enabled = _isEvaluation
        _evaluationCredentialMethodCheckBox2.Enabled = _isEvaluation
        _evaluationCredentialMethodCheckBox3.Enabled = _isEvaluation
        _evaluationCredentialNumberLabel.Enabled = _isEvaluation
        _evaluationCredentialNumberTextBox.Enabled = _isEvaluation

        Dim fl As Boolean
        fl = _credentialCheckBox.Checked
        _credentialMethodCheckBox1.Enabled = fl
        _credentialMethodCheckBox2.Enabled = fl
        _credentialNumberLabel.Enabled = fl
        _credentialNumberTextBox.Enabled = fl

        ' Disabling the three group boxes disables every control inside them without changing
        ' their Checked values.
        fl = _outerWallStructureCheckBox.Checked
        _outerWallPillarGroupBox.Enabled = fl
        _foundationGroupBox.Enabled = fl
        _plywoodGroupBox.Enabled = fl

        fl = _underFloorVentilationCheckBox.Checked
        _underFloorVentilationDetailCheckBox1.Enabled = fl
        _underFloorVentilationDetailCheckBox2.Enabled = fl
        _underFloorVentilationDetailCheckBox3.Enabled = fl

        fl = _termiteRepellingCheckBox1.Checked
        _termiteRepellingDetailCheckBox1.Enabled = fl
        _termiteRepellingDetailCheckBox2.Enabled = fl
        _termiteRepellingDetailCheckBox3.Enabled = fl
        ' The termite details are the only children that are also unchecked when their parent is
        ' cleared. Re-checking the parent therefore starts with all details empty.
        If (Not fl) Then
          _termiteRepellingDetailCheckBox1.Checked = False
          _termiteRepellingDetailCheckBox2.Checked = False
          _termiteRepellingDetailCheckBox3.Checked = False
        End If

        ' The height labels and the two shortfall boxes follow the height check box, matching the
        ' span StorePage clears when it is unchecked.
        fl = _underfloorHeightCheckBox.Checked
        _underfloorHeightLabel1.Enabled = fl
        _underfloorHeightLabel2.Enabled = fl
        _underfloorHeightCheckBox1.Enabled = fl
        _underfloorHeightCheckBox2.Enabled = fl
        _underfloorHeightLabel3.Enabled = fl
      End If

    End Sub

#End Region
#End Region

#End Region

  End Class

End Namespace
