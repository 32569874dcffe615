''' <summary>
''' Works the FlexCell grids with simulated input. Click raises OnMouseDown at a cell's pixel
''' position, Raise calls protected On... handlers, and Pick opens a cell's drop-down by
''' double-click and commits a choice. The tests cover building venue rows from drop-downs in Grid3
''' and typing into a people cell through the grid's edit TextBox. They also export a seat chart to
''' .xls and read its layout back with NPOI.
''' </summary>
Public Class GridTests

    ' Double-clicks cell (r, c) and picks the drop-down's item i.
    Private Function Pick(g As FlexCell.Grid, r As Integer, c As Integer, i As Integer) As Integer
        Click(g, r, c)
        Raise(g, "OnDoubleClick", EventArgs.Empty)
        ' The item count is read before the selection is committed; both column 2 drop-downs here
        ' hold 50 items.
        Dim n As Integer = g.ComboBox(c).Items.Count
        ' The index is zero-based: index 9 gives "10" and index 4 gives "5", as the cells show.
        g.ComboBox(c).SelectedIndex = i
        Raise(g.ComboBox(c), "OnSelectionChangeCommitted", EventArgs.Empty)
        Return n
    End Function

    <Fact>
    Public Sub New_venue_rows_come_from_the_cell_drop_downs()
        Using f = Ui.Start()
            f.Radihcn.Checked = True
            Assert.Equal(50, Pick(f.Grid3, 1, 2, 9))
            Assert.Equal(50, Pick(f.Grid3, 2, 2, 4))
            Assert.Equal({"1", "10", "2", "5"}, {f.Grid3.Cell(1, 1).Text, f.Grid3.Cell(1, 2).Text, f.Grid3.Cell(2, 1).Text, f.Grid3.Cell(2, 2).Text})
            ' The total is 10 + 5 = 15 seats, matching the Chegzw item count.
            Assert.Equal("会场座位 共15", f.GroupBox4.Text)
            Assert.Equal(15, f.Chegzw.Items.Count)
            f.Chegzw.SetItemChecked(3, True)
            ' Checking Chekzw leaves no single seat checked, including the one just checked.
            f.Chekzw.Checked = True
            Assert.Empty(f.Chegzw.CheckedItems)
            Assert.Equal(3, f.Grid3.Rows)
            ' Clicking into the last row adds a new row, taking Rows from 3 to 4.
            Click(f.Grid3, 2, 1)
            Assert.Equal(4, f.Grid3.Rows)
        End Using
    End Sub

    <Fact>
    Public Sub Typed_people_cell_is_saved()
        Using f = Ui.Start("INSERT INTO chtable (姓名,单位,级别,职务,级别号) VALUES ('张三','甲','正','局长',5)")
            Click(f.Grid2, 1, 3)
            ' The key press starts editing with "乙", the grid's TextBox gets "丙" appended, and
            ' Enter hides it and commits, so the stored 单位 is '乙丙'.
            Raise(f.Grid2, "OnKeyPress", New KeyPressEventArgs("乙"c))
            Dim tb As TextBox = f.Grid2.Controls.OfType(Of TextBox).Single()
            tb.AppendText("丙")
            Raise(tb, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.False(tb.Visible)
            f.Butsave.PerformClick()
            Assert.Equal(1, seating.ClassDB.GetScalars("select count(*) from chtable where 单位='乙丙'"))
        End Using
    End Sub

    <Fact>
    Public Sub Chart_copy_in_Excel_keeps_the_grid_layout()
        ' Venue rows 1 and 2 each have 4 seats, and the list has two people.
        Using f = Ui.Start("INSERT INTO cxtable (会议名,姓名,座数) VALUES ('例会','甲,乙','1,1')", "INSERT INTO hctable (会场名,排数,座数,空座,座序,入座,类型) VALUES ('大厅','1,2','4,4','G','A','A','0')")
            f.Comcx.SelectedIndex = 0 : f.Comhc.SelectedIndex = 0 : f.Chexcel.Checked = True
            Dim xls As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
            ' The first dialog gets "ok" and the second gets the file path; a GUID name keeps runs
            ' from sharing a file.
            Ui.Modal(Sub() f.Button2.PerformClick(), "ok", xls)
            Using s As New FileStream(xls, FileMode.Open)
                Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook(s)
                Dim sh = wb.GetSheetAt(0), nums = sh.GetRow(2)
                ' The seat numbers start after a left offset that is not fixed, so row 2 is
                ' searched for "1座".
                Dim c As Integer = Enumerable.Range(0, nums.LastCellNum).First(Function(i) nums.GetCell(i).StringCellValue = "1座")
                ' An empty column sits between seats 2 and 3, so five cells cover four seats.
                Assert.Equal({"1座", "2座", "", "3座", "4座"}, Enumerable.Range(c, 5).Select(Function(i) nums.GetCell(i).StringCellValue).ToArray())
                Dim m = sh.GetMergedRegion(0)
                ' The title in row 0 is merged across exactly those five columns.
                Assert.Equal({0, 0, c, c + 4}, {m.FirstRow, m.LastRow, m.FirstColumn, m.LastColumn})
                Assert.Equal(f.Texhym.Text, sh.GetRow(0).GetCell(c).StringCellValue)
                Assert.Equal(f.Labtnr.Font.Size, sh.GetRow(0).GetCell(c).CellStyle.GetFont(wb).FontHeightInPoints, 1)
                ' Row 0 is twice the Texh pixel height at 0.75 points per pixel; with Texh at 26
                ' that is 39 points.
                Assert.Equal(2 * Val(f.Texh.Text) * 0.75, sh.GetRow(0).HeightInPoints, 1)
                ' Column width is in 1/256 of a character at 7 pixels each; with Texw at 43, 43 ×
                ' 256 \ 7 = 1572.
                Assert.Equal(CInt(Val(f.Texw.Text)) * 256 \ 7, sh.GetColumnWidth(c))
                Dim seat = sh.GetRow(3).GetCell(c).CellStyle, aisle = sh.GetRow(3).GetCell(c + 2).CellStyle
                Assert.Equal(f.Labxx1.Font.Name, seat.GetFont(wb).FontName)
                Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.Center, seat.Alignment)
                Assert.Equal({1, 1, 1, 1}, {seat.BorderLeft, seat.BorderTop, seat.BorderRight, seat.BorderBottom}.Select(Function(b) CInt(b)).ToArray())
                ' The empty gap cell has no top or bottom border, unlike the seat cell.
                Assert.Equal({0, 0}, {aisle.BorderTop, aisle.BorderBottom}.Select(Function(b) CInt(b)).ToArray())
            End Using
        End Using
    End Sub

End Class
