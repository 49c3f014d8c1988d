Imports System.IO
Imports Belsara.CommonDataObjects
Imports Belsara.DocumentObjects
Imports Xunit
Imports ZALLALOR

''' <summary>
''' Each test builds its own Root with a MainWindow, as start-up does, and works on documents or
''' common-data masters through the collections that Root exposes.
''' </summary>
Public Class ModelTests
    ' プログラムの起動と同じく Root を作り、メインウィンドウに渡す
    Private Shared Function NewRoot() As Root
        Dim root As New Root()
        ' Only root leaves the function; the window object is not shown and not returned.
        Dim window As New MainWindow(root)
        Return root
    End Function

    Private Shared Function NewDir() As String
        ' Each call makes a new folder named by a GUID under the temp path, so the files saved by
        ' different tests never share a path.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
    End Function

    <Fact>
    Public Sub DocumentSavedAsZallalorOpensWithTheSameValues()
        ' The test sets one value in each of several pages plus a description item, saves, and
        ' then reads every one back from the document that Open returns.
        Dim dir = NewDir()
        Dim root = NewRoot()
        Dim doc As Document = root.Documents.Add()
        doc.Properties.TimingOfApplication = TimingOfApplicationKeys.After221001
        doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者氏名, "山田太郎")
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, "12")
        doc.BuildingFire.SetValue(DocumentBuildingFireKeys.開口部_等級, "2")
        ' Description items hold strings, so the flag is stored and compared as the text "True".
        doc.BuildingFire.DescriptionGroups(DescriptionGroupKeys.グループ1)(DescriptionItemKeys.仕様書) = "True"
        doc.LongTermDeterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用, "True")
        doc.FilePath = Path.Combine(dir, "物件.zallalor")
        ' Save must report success before the file is opened again, because Open reads whatever is
        ' at FilePath.
        Assert.True(doc.Save())

        ' All later assertions read from the document that Open returns, not from doc, so they
        ' check what came back from the saved path.
        Dim opened = root.Documents.Open(doc.FilePath)
        Assert.Equal(TimingOfApplicationKeys.After221001, opened.Properties.TimingOfApplication)
        Assert.Equal("山田太郎", opened.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.申請者氏名))
        Assert.Equal("12", opened.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地上))
        Assert.Equal("2", opened.BuildingFire.GetValue(DocumentBuildingFireKeys.開口部_等級))
        Assert.Equal("True", opened.BuildingFire.DescriptionGroups(DescriptionGroupKeys.グループ1)(DescriptionItemKeys.仕様書))
        ' The flag was written as the string "True" but is read through GetBoolValue, so the
        ' string-to-boolean reading is covered too.
        Assert.True(opened.LongTermDeterioration.GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用))
    End Sub

    <Fact>
    Public Sub CommonDataMasterFileReadsBackItsNames()
        Dim dir = NewDir()
        Dim root = NewRoot()
        ' A separate CommonDatas over the same root later reopens the file, so the reread master
        ' is not the instance that was saved.
        Dim master As CommonData = New CommonDatas(root).Add()
        master.NonUnitRoomNames.Add("機械室")
        master.FilePath = Path.Combine(dir, "master.velvodex")
        Assert.True(master.Save())

        Dim reread = New CommonDatas(root).Open(master.FilePath)
        ' Add was given a plain string, but the collection is read back as NonUnitRoomName items,
        ' so their Text is compared.
        Assert.Contains("機械室", reread.NonUnitRoomNames.Cast(Of NonUnitRoomName)().Select(Function(n) n.Text))
    End Sub

    <Fact>
    Public Sub FullLongTermClearDropsTheConfirmationAndTheLongTermPages()
        Dim root = NewRoot()
        Dim doc As Document = root.Documents.Add()
        doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否, "True")
        doc.LongTermDeterioration.SetValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用, "True")
        ' With True the clear must remove the confirmation key from the summary dictionary
        ' entirely, not just blank it, and must empty the long-term deterioration dictionary.
        doc.ClearLongTerm(True)
        Assert.False(doc.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否))
        Assert.Empty(doc.LongTermDeterioration.DataDictionary)
    End Sub

    <Fact>
    Public Sub RenumberingAfterAReceiptNumberAddsARevisionHistory()
        Dim root = NewRoot()
        Dim doc As Document = root.Documents.Add()
        ' The renumber command is reached through root rather than being handed doc, so doc is
        ' activated first.
        doc.Activate()
        doc.Properties.ReceiptNumber = "R-0001"
        ' A receipt number together with UpdateSubmissionCode is the state in which one revision
        ' entry is expected.
        doc.Properties.UpdateSubmissionCode = True
        root.Commands.Save.ReNumberSubmissionCode()
        ' Assert.Single fails on zero entries and on duplicates alike.
        Dim history = Assert.Single(doc.RevisionHistories.Cast(Of RevisionHistory)())
        Assert.Equal(RevisionHistoryTypeKeys.提出用コード更新, history.Type)
        ' SubmissionCode is read after the command has run, so the text must name the new code.
        Assert.Contains("新しいデータコード=" & doc.Properties.SubmissionCode, history.ModifiedItems)
    End Sub
End Class
