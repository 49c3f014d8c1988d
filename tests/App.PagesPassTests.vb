Imports System.IO
Imports Belsara.DocumentObjects
Imports Xunit
Imports ZALLALOR

' 申請書・住棟・長期・結果確認のページを、起動と同じ Root とメインウィンドウで開き、保存して開き直す
Public Class PagesPassTests

    <Fact>
    Public Sub J11VariabilityNotApplicableComesBackAfterSaveAndReopen()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & Document.DefaultFileExtension)
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            root.Commands.NewCom.Click()
            root.Commands.LongTerm_Variability.Click()
            ' 設計内容の入力の入力中の行：選択(1)と階高(5)は入力でき、設計値(10)は計算値で入力できない
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
            Assert.Equal("入力中", sheet(0, 0).Text)
            Assert.True(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 1, 0))
            Assert.True(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 5, 0))
            Assert.False(Belsara.ElTabelle.ElTabelleTools.IsCellEditEnabled(sheet, 10, 0))
            CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_notApplicableCheckBox", True)(0), CheckBox).Checked = True
            ' 長期のページは離れるときに文書へ入る
            root.Commands.LongTerm_Earthquake.Click()
            root.ActiveDocument.FilePath = path
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            root.Commands.Close.Click()
            Assert.True(window.OpenDocument(path, False))
            ' 開き直した文書で初めて開くページ（モードの設定が読み込みより先に来る）
            root.Commands.LongTerm_Variability.Click()
            Assert.True(CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_notApplicableCheckBox", True)(0), CheckBox).Checked)
            root.Commands.Close.Click()
        End Using
        File.Delete(path)
    End Sub
End Class
