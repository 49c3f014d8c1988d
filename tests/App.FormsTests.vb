Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

' 申請書「建築物に関する事項」のページから入り、新規の物件で本物のフォームと文書のまま動かす
Public Class FormsTests

    ''' <summary>
    ''' Every test opens a new document through this helper. The long-term choice is made on the
    ''' summary page before moving on, so the building page opens only after that choice.
    ''' </summary>
    Private Shared Function OpenBuildingPage(ByVal window As MainWindow, ByVal root As Root, Optional ByVal longTerm As Boolean = False) As WorkPageFormBase
        window.Show()
        window.OpenDocument("", True)
        ' メニューの「申請書の作成」と同じく概要のページから入り、建築物のページへ移る
        root.Commands.Application_Summary.Click()
        ' 概要の「６．長期使用構造等であることの確認の要否」を要にする
        If longTerm Then CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_longTermRadioButton", True)(0), RadioButton).Checked = True
        ' The command switches the active work page, and the building page's form is read from it
        ' right after.
        root.Commands.Application_Building.Click()
        Return root.ActiveWorkPage.WorkPageForm
    End Function

    ' 入力欄からフォーカスが離れたときの処理を起こす
    Private Shared Sub Leave(ByVal box As TextBox, ByVal text As String)
        ' The text is set first so that the focus-loss handler reads the new value.
        box.Text = text
        ' OnLostFocus is protected and raises only LostFocus; Leave and Validating handlers are
        ' not run this way.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub LotAreaIsStoredWhenTheBoxIsLeft()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim form As WorkPageFormBase = OpenBuildingPage(window, root)
            Leave(CType(form.Controls.Find("_lotArea", True)(0), TextBox), "123.45")
            Assert.Equal("123.45", root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.敷地面積))
        End Using
    End Sub

    <Fact>
    Public Sub AreaThatIsNoNumberIsClearedWhenTheBoxIsLeft()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim form As WorkPageFormBase = OpenBuildingPage(window, root)
            Dim box As TextBox = CType(form.Controls.Find("_totalArea", True)(0), TextBox)
            Leave(box, "広い")
            Assert.Equal("", box.Text)
            Assert.Equal("", root.ActiveDocument.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.延べ面積))
        End Using
    End Sub

    <Fact>
    Public Sub CheckingTerraceHouseUnchecksApartment()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim form As WorkPageFormBase = OpenBuildingPage(window, root)
            Dim apartment As CheckBox = CType(form.Controls.Find("_houseApartment", True)(0), CheckBox)
            Dim terrace As CheckBox = CType(form.Controls.Find("_houseTerrace", True)(0), CheckBox)
            ' Apartment is checked first, so the assertion shows that checking terrace afterwards
            ' clears it.
            apartment.Checked = True
            terrace.Checked = True
            Assert.False(apartment.Checked)
        End Using
    End Sub

    ' 長期 要では区分所有住宅の欄と備考が、フォームが文字に合わせて拡大した構造の行より下、１２．備考の下に立つ
    <Fact>
    Public Sub OwnedHousePanelAndMemoStandUnderTheirLabelWithLongTermUse()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim form As WorkPageFormBase = OpenBuildingPage(window, root, True)
            Dim panel As Control = form.Controls.Find("_areaOwnedHousePanel", True)(0)
            Dim memo As Control = form.Controls.Find("_memo", True)(0)
            Assert.True(panel.Visible)
            ' The comparison is strict: the panel's top must lie below the bottom of _aPartOf,
            ' with no overlap.
            Assert.True(panel.Top > form.Controls.Find("_aPartOf", True)(0).Bottom)
            Assert.True(memo.Top > form.Controls.Find("_HMemo", True)(0).Top)
            ' Greater-or-equal lets the memo touch the panel's bottom edge but not overlap it.
            Assert.True(memo.Top >= panel.Bottom)
        End Using
    End Sub

    ' 2-5 と 2-6 を共に選ぶと、住棟の耐火等級で 2-6 の欄が、フォームが文字に合わせて拡大した 2-5 の欄の下に立つ
    <Fact>
    Public Sub NotOpeningBlockStandsUnderTheScaledOpeningBlock()
        Dim root As New Root()
        Using window As New MainWindow(root)
            OpenBuildingPage(window, root)
            ' Both items are selected on the document before the fire page opens, so the page is
            ' built with them.
            root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected = True
            root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected = True
            root.Commands.Building_Fire.Click()
            Dim form As WorkPageFormBase = root.ActiveWorkPage.WorkPageForm
            ' The same rule applies here: the 2-6 block may touch the 2-5 block's bottom but not
            ' overlap it.
            Assert.True(form.Controls.Find("_blockNotOpeningPanel", True)(0).Top >= form.Controls.Find("_blockOpeningPanel", True)(0).Bottom)
        End Using
    End Sub

    ' 長期の認定申請書 第４項 第二面：二行の【12．】の行は、その無・有の箱まで表の中に見える高さを持つ
    <Fact>
    Public Sub ApartmentManageBoxesStandInsideTheTableOfLongTermApplication()
        Dim root As New Root()
        Using window As New MainWindow(root)
            OpenBuildingPage(window, root, True)
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.長期_認定申請書).Click()
            Dim box As Control = root.ActiveWorkPage.WorkPageForm.Controls.Find("_4apartmentManageCheckbox", True)(0)
            ' The box's grandparent is taken as the table row, and both sizes are compared in the
            ' row's own coordinates.
            Dim row As Control = box.Parent.Parent
            Assert.True(row.Height >= box.Parent.Bottom)
            ' The row's bottom must also lie within its parent's client area, so the table does
            ' not cut the row off.
            Assert.True(row.Bottom <= row.Parent.ClientSize.Height)
        End Using
    End Sub

End Class
