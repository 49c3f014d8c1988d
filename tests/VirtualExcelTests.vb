Imports System.IO
Imports Belsara.VirtualExcel
Imports NPOI.HSSF.UserModel
Imports Xunit

Public Class VirtualExcelTests
    <Fact>
    Public Sub BookWritesValuesMergesAndCopiesRowAndSheet()
        '見本: A1 "#1", B1 "#2", A2 "見出し", A3 "末尾"
        Dim bookPath As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Dim template As New HSSFWorkbook()
        Dim ws = template.CreateSheet("見本")
        ws.CreateRow(0).CreateCell(0).SetCellValue("#1")
        ws.GetRow(0).CreateCell(1).SetCellValue("#2")
        ws.CreateRow(1).CreateCell(0).SetCellValue("見出し")
        ws.CreateRow(2).CreateCell(0).SetCellValue("末尾")
        Using fs = File.Create(bookPath)
            template.Write(fs)
        End Using

        Dim book As New ExcelBook()
        ' Open reports success as a Boolean, and the test stops here if the template cannot be
        ' loaded.
        Assert.True(book.Open(bookPath))
        Dim sheet As ExcelSheet = book.Sheets("見本")
        ' The number picks a "#n" marker cell: 1 is read back in A1 and, later, 2 in B1.
        sheet.SetValue(1, "値")
        ' This merges columns 1 to 2 of row 2, which reads back as the region A2:B2.
        sheet.JointCell(1, 2, 2, 2)
        ' One row is inserted at row 3, pushing "末尾" down to NPOI row index 3. The new row takes
        ' row 2's merge as A3:B3 but keeps no value.
        sheet.InsertRow(3, 1)
        ' The copy is placed at sheet index 1 and already holds the inserted row, so "末尾" is at
        ' row index 3 there too.
        Dim copy As ExcelSheet = book.Sheets.Copy(sheet, "写し")
        '写しを名付けた後も、アクティブな見本へ書く
        sheet.SetValue(2, 12.5)
        copy.SetValue(1, "二枚目")
        ' Close returns True and writes the changes back to bookPath, where the asserts below read
        ' them.
        Assert.True(book.Close())

        Using fs = File.OpenRead(bookPath)
            Dim saved As New HSSFWorkbook(fs)
            Dim s = saved.GetSheet("見本")
            Assert.Equal("値", s.GetRow(0).GetCell(0).StringCellValue)
            Assert.Equal(12.5, s.GetRow(0).GetCell(1).NumericCellValue)
            '挿入した 3 行目は 2 行目の結合を写し、値は消える
            Assert.Equal({"A2:B2", "A3:B3"}, s.MergedRegions.Select(Function(m) m.FormatAsString()).OrderBy(Function(a) a))
            Assert.Equal("", s.GetRow(2).GetCell(0).StringCellValue)
            Assert.Equal("末尾", s.GetRow(3).GetCell(0).StringCellValue)
            Dim c = saved.GetSheet("写し")
            Assert.Equal(1, saved.GetSheetIndex("写し"))
            Assert.Equal("二枚目", c.GetRow(0).GetCell(0).StringCellValue)
            Assert.Equal("末尾", c.GetRow(3).GetCell(0).StringCellValue)
        End Using
        ' The file is deleted only after all asserts pass, so a failed run leaves it in the
        ' temporary folder.
        File.Delete(bookPath)
    End Sub
End Class
