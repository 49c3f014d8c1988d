Imports System.IO
Imports Belsara.ExcelLateBinding
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Xunit

' 006 (Excel の遅延バインディング) を Excel の代わり (stubs/Excel) で動かし、保存したブックを NPOI で読み直す
Public Class ExcelLateBindingTests

    <Fact>
    Public Sub EditAndSaveBook()
        ' The "N" format gives a GUID of 32 hex digits with no hyphens, so each run writes its own
        ' temporary .xls file.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Dim created As New HSSFWorkbook()
        Dim row As IRow = created.CreateSheet("表紙").CreateRow(0)
        ' Row 0 is given a height of 30 points so the row copy below can be checked for carrying
        ' the height as well as the value.
        row.HeightInPoints = 30
        row.CreateCell(0).SetCellValue("見出し")
        Using f As FileStream = File.Create(path)
            created.Write(f)
        End Using

        Using excel As New Excel()
            excel.DisplayAlerts = False
            Dim books As WorkBooks = excel.WorkBooks()
            Dim book As WorkBook = books.Open(path)
            ' Item(0) counts from zero and gives the only sheet. Cells below take one-based (row,
            ' column), so Cells(2, 1) is read back as NPOI row 1, cell 0.
            Dim sheet As WorkSheet = book.WorkSheets().Item(0)
            sheet.Cells(2, 1).Value = "住戸"
            sheet.Cells(2, 2).Value = 12.5
            ' One-based row 1 is copied onto row 3. The asserts find "見出し" and the 30-point height
            ' at NPOI row index 2.
            sheet.Rows(1).Copy(sheet.Rows(3))
            ' Range(2, 1, 2, 2) spans A2:B2. The asserts check only B2 for the medium bottom edge.
            Dim borders As Borders = sheet.Range(2, 1, 2, 2).Borders()
            borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
            borders(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
            Dim setup As Belsara.ExcelLateBinding.PageSetup = sheet.PageSetup()
            setup.Orientation = Belsara.ExcelLateBinding.PageSetup.PageOrientation.Landscape
            ' The plain range is read back as "表紙!$A$1:$C$10", with the sheet name added and the
            ' references made absolute.
            setup.PrintArea = "A1:C10"
            setup.Zoom = 80
            ' The book is saved, closed and its collection disposed, all before the Excel object
            ' is disposed at the end of the Using block.
            book.Save()
            book.Close()
            books.Dispose()
        End Using

        Dim saved As HSSFWorkbook
        Using f As FileStream = File.OpenRead(path)
            saved = New HSSFWorkbook(f)
        End Using
        ' The workbook is already loaded into memory, so the file is deleted before the asserts
        ' and a failing assert does not leave it behind.
        File.Delete(path)
        Dim s As ISheet = saved.GetSheetAt(0)
        Assert.Equal("住戸", s.GetRow(1).GetCell(0).StringCellValue)
        Assert.Equal(12.5, s.GetRow(1).GetCell(1).NumericCellValue)
        Assert.Equal("見出し", s.GetRow(2).GetCell(0).StringCellValue)
        Assert.Equal(30.0F, s.GetRow(2).HeightInPoints)
        Assert.Equal(BorderStyle.Medium, s.GetRow(1).GetCell(1).CellStyle.BorderBottom)
        Assert.True(s.PrintSetup.Landscape)
        Assert.Equal(80, CInt(s.PrintSetup.Scale))
        Assert.Equal("表紙!$A$1:$C$10", saved.GetPrintArea(0))
    End Sub

End Class
