' Fills the wooden-structure long-term deterioration page's checkboxes and text boxes from the
' document's stored values, and manages the description panel for the new format. SetData first
' resets the controls with ResetControlValues, then branches on _isNewFormat. The old format reads
' only four checkboxes from LongTermDeterioration. The new format reads the full checklist,
' filling child checkboxes only when their parent option is checked. For the new format, the
' description panel is loaded after the controls and attached to the shared description container
' by ConnectDescription. WorkPageClosing detaches that panel and saves it back into the same
' LongTermDeterioration object.
Imports Belsara.DocumentObjects

Imports System.Windows.Forms
Imports Belsara.TabelleEx
Imports Belsara.ElTabelle
Imports Belsara.ElTabelleEnums
Namespace ZALLALOR
Partial Public Class LongTermDeteriorationWooden
    Inherits LongTermWorkPageFormBase


    ''' <summary>
    ''' Copies stored document values into the controls. Any control that a branch does not assign
    ''' keeps the state that ResetControlValues gave it, so the two format branches deliberately
    ''' leave the other format's controls untouched.
    ''' </summary>
    Private Sub SetData()
        'コントロールに初期値（Uncheck）を設定する
        Call ResetControlValues(Me)

        ' The evaluation credential fields come from BuildingDeterioration, not
        ' LongTermDeterioration, and are read only when both flags are set. In every other case
        ' they are cleared explicitly, so no stale value survives from an earlier load.
        If Me._isNewFormat AndAlso Me._isEvaluation Then
            ' 評価書用項目の設定 ★★長期の書類なのに評価書用項目あり
            With Me._document.BuildingDeterioration
                ' The three credential method checkboxes are read independently from separate
                ' keys, so more than one can end up checked.
                Me._evaluationCredentialMethodCheckBox1.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定)
                Me._evaluationCredentialMethodCheckBox2.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証)
                Me._evaluationCredentialMethodCheckBox3.Checked = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認)
                ' GetValue returns the stored number as text; unlike the checkboxes, no boolean
                ' conversion happens here.
                Me._evaluationCredentialNumberTextBox.Text = .GetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号)
            End With
        Else
            ' 評価書でない場合は評価書用項目は未チェック
            Me._evaluationCredentialMethodCheckBox1.Checked = False
            Me._evaluationCredentialMethodCheckBox2.Checked = False
            Me._evaluationCredentialMethodCheckBox3.Checked = False
            Me._evaluationCredentialNumberTextBox.Text = ""
        End If

        ' Everything from here to End With reads from LongTermDeterioration only.
        With Me._document.LongTermDeterioration
            If Not Me._isNewFormat Then
                ' 旧フォーマット（第5面）の場合

                '　第5面　長期優良住宅認定基準関連項目
                Me._underfloorMeasuresCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間ごとに点検口設置)
                ' Old format: these checkboxes, together with the two around them, are the only
                ' values loaded; all new-format controls stay at their reset state.
                Me._underfloorMeasuresCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間有効高さ330mm以上)
                Me._underfloorMeasuresCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下措置_小屋浦空間ごとに点検口設置)
                Me._otherCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_その他_劣化対策等級の設計内容説明書)

            Else
                ' 新フォーマット（第5面）の場合

                ' 認定書及び同等性の活用
                If .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_認定書等_活用) Then
                    '認定書及び同等性の活用(新 旧は第5面だけどう):
                    Me._credentialCheckBox.Checked = True
                    ' Inside the credential-usage branch, the method checkboxes are only ever set
                    ' to True. If a key is False, the checkbox keeps its reset value instead of
                    ' being assigned.
                    If .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_型式性能確認書) Then
                        Me._credentialMethodCheckBox1.Checked = True
                    End If
                    If .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_同等性証明) Then
                        Me._credentialMethodCheckBox2.Checked = True
                    End If

                    ' The credential number is read only when usage is on; otherwise it is
                    ' blanked, so a stored number is ignored while usage is off.
                    Me._credentialNumberTextBox.Text = .GetValue(DocumentLongTermDeteriorationKeys.木造_認定書等_認定番号)
                Else
                    ' 旧フォーマット第５面にあったロジック
                    ' チェックボックス関連 未チェック処理の追加
                    Me._credentialCheckBox.Checked = False
                    ' This else branch clears the credential controls explicitly, mirroring the
                    ' reset, so the usage flag alone decides what is shown.
                    Me._credentialMethodCheckBox1.Checked = False
                    Me._credentialMethodCheckBox2.Checked = False
                    Me._credentialNumberTextBox.Text = ""
                End If

                '○　外壁の軸組等　の価格　床下防湿措置その他等
                Me._outerWallStructureCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)
                ' The pillar, framing and plywood children depend on the parent checkbox that was
                ' just assigned. When the parent is False they are not assigned here and remain at
                ' the reset value. Example: parent key False and 柱_薬剤処理 True leaves
                ' _outerWallPillarCheckBox1 unchanged.
                If Me._outerWallStructureCheckBox.Checked Then
                    '７３　柱_薬剤処理
                    Me._outerWallPillarCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理)
                    ' The four pillar options are read independently, so several can be checked at
                    ' once; no exclusivity is enforced here.
                    Me._outerWallPillarCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm)
                    Me._outerWallPillarCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm)
                    Me._outerWallPillarCheckBox4.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)

                    '７７　軸材　製材集成材等
                    Me._foundationCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_製材集成材等)

                    '７８　軸組　ヒノキ等の高耐久樹種
                    Me._foundationCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種)

                    '７９　間柱_合板
                    Me._plywoodCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板)
                End If
                '７４　柱_K3以上の薬剤処理
                Me._outerWallK3CheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理)

                '７５　外壁通気構造等_その他
                Me._outerWallOtherCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他)

                ' チェックシート_木造:土台
                '８１　土台_外壁下端水切り
                Me._preservativeCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_土台に接する外壁下端水切り)
                '８２　土台_K3以上の薬剤処理
                Me._preservativeCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_K3以上の薬剤処理)
                '８３　土台_ヒノキ等の高耐久樹種
                Me._preservativeCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種)
                '８４　土台_その他
                Me._preservativeCheckBox4.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_その他)

                ' チェックシート_木造:防水
                '９０　防水_浴室_浴室ユニット
                Me._waterproofBathroomCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_浴室ユニット)
                '９１　防水_浴室_外壁軸組等の防腐措置等
                Me._waterproofBathroomCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等)
                '９２　防水_浴室_その他
                Me._waterproofBathroomCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_その他)
                '９３　防水_脱衣室_防水上有効な仕上げ
                Me._waterproofDressingRoomCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ)
                '９４　防水_脱衣室_外壁軸組等の防腐措置等
                Me._waterproofDressingRoomCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等)
                '９５　防水_脱衣室_その他
                Me._waterproofDressingRoomCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_その他)

                ' チェックシート_木造 A:地盤（防蟻措置）
                '１０１　地盤_防蟻措置　a．防蟻性貝を有する建材の使用、又は土壌処理等により…（旧フォーマットでは不採用のチェック）
                Me._termiteRepellingCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_有り)
                ' The detail checkboxes follow the termite parent just set. Unlike the outer-wall
                ' group, they are cleared explicitly when it is False. Example: 有り False and 土壌処理
                ' True gives all three details unchecked.
                If Me._termiteRepellingCheckBox1.Checked Then
                    '１０２　地盤_防蟻措置_べた基礎等
                    Me._termiteRepellingDetailCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
                    '１０３　地盤_防蟻措置：土壌処理
                    Me._termiteRepellingDetailCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
                    '１０４　地盤_防蟻措置：その他
                    Me._termiteRepellingDetailCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_その他)
                Else
                    ' These explicit False assignments make the stored detail values irrelevant
                    ' whenever the parent is unchecked.
                    Me._termiteRepellingDetailCheckBox1.Checked = False
                    Me._termiteRepellingDetailCheckBox2.Checked = False
                    Me._termiteRepellingDetailCheckBox3.Checked = False
                End If
                '１０６　地盤_防蟻措置等の必要な区域等の減少（旧フォーマットでは未チェック可能の項目）
                Me._termiteRepellingCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_対象区域外)

                ' チェックシート_木造:基礎高さ
                '１１７　基礎高さ_地面から基礎上端まで400mm以上
                Me._foundationHeightCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)

                ' チェックシート_木造:床下措置，小屋裏換気
                '１２１　床下防湿措置等_防湿方法_コンクリート
                Me._dampproofMethodCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート)
                '１２２　床下防湿措置等_防湿方法_防湿フィルム その他
                Me._dampproofMethodCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム)
                ' The three damp-proofing methods are independent keys, so a document may show
                ' more than one method checked.
                Me._dampproofMethodCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他)

                '１２３　床下防湿措置等_換気措置
                Me._underFloorVentilationCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置)
                ' Same parent/child rule as the termite group: the vent, ねこ土台 and other details
                ' load only under a checked ventilation parent.
                If Me._underFloorVentilationCheckBox.Checked Then
                    'ｈ．防湿方法及び「ｃ．小屋裏有り」の換気措置において、それぞれＸ有り（３０００㎜以下ごとに１個，3000㎜超１ｍ２/ｍ２以上）の場合
                    '１２４　床下防湿措置等_換気措置_換気口
                    Me._underFloorVentilationDetailCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
                    '１２５　床下防湿措置等_換気措置_ねこ土台
                    Me._underFloorVentilationDetailCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
                    '１２６　床下防湿措置等_換気措置_その他
                    Me._underFloorVentilationDetailCheckBox3.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
                Else
                    '換気措置を採用していない場合の初期化
                    Me._underFloorVentilationDetailCheckBox1.Checked = False
                    ' Cleared explicitly so an unchecked ventilation parent never shows checked
                    ' details.
                    Me._underFloorVentilationDetailCheckBox2.Checked = False
                    Me._underFloorVentilationDetailCheckBox3.Checked = False
                End If
                '１２９　基礎断熱工法　　床下措置，小屋裏換気の断熱工法（旧フォーマットでは不採用のチェック）
                Me._basicInsulationCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法)


                '１３０　小屋裏換気_小屋裏有り
                Me._atticSpaceVentilationCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏有り)
                '１３１　小屋裏換気_小屋裏無し
                Me._atticSpaceVentilationCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏無し)

                '１３９　点検措置_床下空間ごとに点検口を設置
                Me._underfloorAreaCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間ごとに点検口を設置)

                '１４０　点検措置_小屋裏空間ごとに点検口を設置
                Me._behindHutAreaCheckBox.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_小屋裏空間ごとに点検口を設置)

                '１４１　点検措置_床下空間の有効高さ330mm以上
                If .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間の有効高さ330mm以上) Then
                    ' The parent height checkbox is set from the key rather than copied directly,
                    ' so both children can be loaded inside the same branch. Example: height key
                    ' False and 上記寸法に満たない部分の有 True gives all three unchecked.
                    Me._underfloorHeightCheckBox.Checked = True
                    '１４２　点検措置_上記寸法に満たない部分の無
                    Me._underfloorHeightCheckBox1.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の無)
                    '１４３　点検措置_上記寸法に満たない部分の有
                    Me._underfloorHeightCheckBox2.Checked = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の有)
                Else
                    ' All three are cleared together when the 330mm key is False, and any stored
                    ' child values are ignored.
                    Me._underfloorHeightCheckBox.Checked = False
                    Me._underfloorHeightCheckBox1.Checked = False
                    Me._underfloorHeightCheckBox2.Checked = False
                End If
            End If
        End With '.LongTermDeterioration

        ' The description is loaded only for the new format, and only after the controls.
        ' WorkPageClosing saves the same panel into the same LongTermDeterioration object, so load
        ' and save stay paired.
        If Me._isNewFormat Then
            ' 説明の読込
            LoadDescription(Me._descriptionPanel, _document.LongTermDeterioration)
        End If
    End Sub

    ''' <summary>
    ''' Attaches the description panel to the shared DescriptionContainer only when it is not
    ''' already there, so repeated calls do nothing. In the old format the panel is never attached.
    ''' </summary>
    Protected Overrides Sub ConnectDescription(ByVal container As System.Windows.Forms.Control)
        If container.Parent IsNot Me._mainDeteriorationForm.ContainerForm.DescriptionContainer Then
            If Me._isNewFormat Then
                container.Parent = Me._mainDeteriorationForm.ContainerForm.DescriptionContainer
                ' The container's height is set before it is positioned, because the Location
                ' calculation on the next line reads this new height.
                Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Height = container.Height
                ' Keeps the current Left and aligns the container's bottom with Panel1's client
                ' area. Example: a client height of 600 and a container height of 150 give a top
                ' of 450.
                Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Location = New System.Drawing.Point(Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Left, Me._mainDeteriorationForm.ContainerForm.SplitContainerControl.Panel1.ClientSize.Height - Me._mainDeteriorationForm.ContainerForm.DescriptionContainer.Height)
                ' Docking with Fill after sizing makes the panel occupy the whole container that
                ' was just resized.
                container.Dock = DockStyle.Fill
                container.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the base closing logic first. In the new format, it then detaches the panel before
    ''' writing its contents back to the document. The old format saves nothing because SetData
    ''' never loaded a description.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        ' 新フォーマットの場合、説明を保存
        If Me._isNewFormat Then
            ' 説明入力部分を切り離す
            ReleaseDescription(Me._descriptionPanel)
            ' 説明の保存
            SaveDescription(Me._descriptionPanel, _document.LongTermDeterioration)
        End If
    End Sub

End Class
End Namespace
