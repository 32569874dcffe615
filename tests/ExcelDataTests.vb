''' <summary>
''' Covers loading people from an Excel file into Form1. Xls writes a two-sheet .xls with NPOI into
''' the temp folder. The tests select Radex, answer the file dialog with that path, pick a sheet in
''' Comyy and load it into Grid2 with Butexop. Selecting Radac turns the import controls off again
''' and brings back the database header.
''' </summary>
Public Class ExcelDataTests

    ''' <summary>
    ''' Both sheets have a header in row 0 and one data row in row 1. Each sheet's name prefixes its
    ''' text cells, so the grid shows which sheet was loaded, and the second column holds the number
    ''' 7.
    ''' </summary>
    Private Function Xls() As String
        Dim b As New NPOI.HSSF.UserModel.HSSFWorkbook
        For Each n In {"名单", "备用"}
            Dim s = b.CreateSheet(n)
            s.CreateRow(0).CreateCell(0).SetCellValue(n & "姓名")
            s.GetRow(0).CreateCell(1).SetCellValue("单位")
            s.CreateRow(1).CreateCell(0).SetCellValue(n & "王五")
            s.GetRow(1).CreateCell(1).SetCellValue(7)
        Next
        ' The path is fixed, and FileMode.Create overwrites the file on each call.
        Dim p As String = Path.Combine(Path.GetTempPath(), "名单.xls")
        Using f As New FileStream(p, FileMode.Create)
            b.Write(f)
        End Using
        Return p
    End Function

    <Fact>
    Public Sub Excel_sheet_is_picked_shown_and_left_again()
        Using f = Ui.Start()
            Dim p As String = Xls()
            f.Radex.Checked = True
            Assert.True(f.Butexfh.Enabled AndAlso f.Comyy.Enabled AndAlso f.Butexop.Enabled AndAlso f.Labexpl.Enabled AndAlso f.Label10.Enabled)
            ' The file dialog gets the path typed in and accepted.
            Ui.Modal(Sub() f.Butexfh.PerformClick(), p)
            Assert.Equal(p, f.Labexpl.Text)
            Assert.Equal({"名单", "备用"}, f.Comyy.Items.Cast(Of String).ToArray())
            Assert.Equal(0, f.Comyy.SelectedIndex)
            f.Comyy.SelectedIndex = 1
            f.Butexop.PerformClick()
            ' Sheet column 0 goes to grid column 1, and the numeric cell shows as "7".
            Assert.Equal({"备用姓名", "单位", "备用王五", "7"}, {f.Grid2.Cell(0, 1).Text, f.Grid2.Cell(0, 2).Text, f.Grid2.Cell(1, 1).Text, f.Grid2.Cell(1, 2).Text})
            Assert.Equal(2, f.Grid2.Rows)
            Assert.Equal(80, f.Grid2.Column(1).Width)
            f.Radac.Checked = True
            Assert.False(f.Butexfh.Enabled OrElse f.Comyy.Enabled OrElse f.Butexop.Enabled OrElse f.Labexpl.Enabled OrElse f.Label10.Enabled)
            Assert.Equal("姓名", f.Grid2.Cell(0, 2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Open_without_file_and_cancelled_dialog_change_nothing()
        Using f = Ui.Start()
            Dim p As String = Xls()
            f.Radex.Checked = True
            ' With no file chosen yet, Butexop leaves the database header in place.
            f.Butexop.PerformClick()
            Assert.Equal("姓名", f.Grid2.Cell(0, 2).Text)
            Ui.Modal(Sub() f.Butexfh.PerformClick(), p)
            ' A cancelled second dialog keeps the path and sheet list from the first one.
            Ui.Modal(Sub() f.Butexfh.PerformClick(), "cancel")
            Assert.Equal(p, f.Labexpl.Text)
            Assert.Equal({"名单", "备用"}, f.Comyy.Items.Cast(Of String).ToArray())
            f.Butexop.PerformClick()
            ' The first sheet is still selected, so its cells are loaded.
            Assert.Equal("名单姓名", f.Grid2.Cell(0, 1).Text)
        End Using
    End Sub

End Class
