Public Class ChartTests

    Private ReadOnly seed() As String = {
        "INSERT INTO cxtable (会议名,姓名,座数) VALUES ('例会','甲,乙,丙,丁','1,2,1,3')",
        "INSERT INTO hctable (会场名,排数,座数,空座,座序,入座,类型) VALUES ('大厅','1,2,3','6,6,6','2','A','A','0')",
        "INSERT INTO hctable (会场名,排数,座数,空座,座序,入座,类型) VALUES ('小厅','1,2','5,7','2,8','B','B','0')",
        "INSERT INTO hctable (会场名,排数,座数,空座,座序,入座,类型) VALUES ('台上','1','5','2,4','A','A','1')",
        "INSERT INTO hctable (会场名,排数,座数,空座,座序,入座,类型) VALUES ('台中','1','3','G','A','C','1')"}

    ' The chart's first page as the preview draws it, as pixels row by row, and its width in pixels.
    Private Function Page(f As seating.Form1, Optional ByRef width As Integer = 0) As Integer()
        Dim pc As New Printing.PreviewPrintController
        f.PrintDocument1.PrintController = pc
        f.PrintDocument1.Print()
        Dim p = CType(pc.GetPreviewPageInfo()(0).Image, Bitmap)
        Dim d = p.LockBits(New Rectangle(0, 0, p.Width, p.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim a(p.Width * p.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(d.Scan0, a, 0, a.Length)
        p.UnlockBits(d)
        width = p.Width
        Return a
    End Function

    ' The lowest drawn row of a page, in hundredths of an inch.
    Private Function Bottom(f As seating.Form1) As Double
        Dim width As Integer
        Dim a = Page(f, width)
        Return (Array.FindLastIndex(a, Function(v) v <> a(0)) \ width) * f.PrintDocument1.DefaultPageSettings.PaperSize.Height / (a.Length \ width)
    End Function

    ' Arranges the seating with the Excel copy, closes the preview, and returns the copy's rows as text.
    Private Function Arrange(f As seating.Form1) As String()
        Dim xls As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
        Ui.Modal(Sub() f.Button2.PerformClick(), "ok", xls)
        Dim rows As New List(Of String)
        Using s As New FileStream(xls, FileMode.Open)
            Dim sh = New NPOI.HSSF.UserModel.HSSFWorkbook(s).GetSheetAt(0)
            For r As Integer = 0 To sh.LastRowNum
                Dim row = sh.GetRow(r)
                rows.Add(If(row Is Nothing, "", String.Join(",", Enumerable.Range(0, Math.Max(0, CInt(row.LastCellNum))).Select(Function(c) If(row.GetCell(c) Is Nothing, "", row.GetCell(c).ToString())))).TrimEnd(","c))
            Next
        End Using
        Return rows.ToArray()
    End Function

    <Fact>
    Public Sub Arranged_seats_follow_the_list_venue_and_order_and_the_Excel_copy_shows_them()
        Using f = Ui.Start(seed)
            f.Comcx.SelectedIndex = 0
            f.Comhc.SelectedIndex = 0
            f.Chexcel.Checked = True
            Dim aisle = Page(f)
            ' Leaving the last row adds a blank one, which the chart passes over.
            Click(f.Grid3, 3, 2) : Click(f.Grid3, 3, 1)
            Assert.Equal(5, f.Grid3.Rows)
            Assert.Equal(aisle, Page(f))
            ' Seats numbered from the left, seat 2 blocked, 乙 and 丁 taking 2 and 3 seats, an aisle after seat 3.
            Dim rows = Arrange(f)
            Assert.Equal({",XX市（县）XX会议", ",办公室", ",1座,2座,3座,,4座,5座,6座", "1排,丁,,甲,,乙,乙,丙", "2排,,,丁,,丁", "3排"}, rows.Take(6))
            ' Rows of 5 and 7 seats numbered from the right, seats 2 and 8 blocked: each row in its own columns,
            ' and nothing left of the first copy.
            f.Comhc.SelectedIndex = 1
            rows = Arrange(f)
            Assert.Equal({"1排,乙,乙,甲,,,丙", "2排,,丁,丁,丁", ""}, rows.Skip(3).Take(3))
            ' Back on equal rows, the aisle comes back.
            f.Comhc.SelectedIndex = 0
            Assert.Equal(aisle, Page(f))
        End Using
    End Sub

    <Fact>
    Public Sub Presidium_controls_follow_the_venue_type_and_show_its_count_and_blocked_seats()
        Using f = Ui.Start(seed)
            f.Comhclx.SelectedIndex = 1
            Assert.False(f.Chezxt.Visible OrElse f.Comcx1.Visible OrElse f.Comhc1.Visible)
            f.Comhclx.SelectedIndex = 0
            Assert.True(f.Chezxt.Visible AndAlso f.Comcx1.Visible AndAlso f.Comhc1.Visible)
            Assert.False(f.Comcx1.Enabled)
            f.Chezxt.Checked = True
            f.Comcx1.SelectedIndex = 0
            f.Comhc1.SelectedIndex = 0
            Assert.Equal("4人", f.Labrs.Text)
            Assert.Equal("1/5", f.Labtsum.Text)
            Dim blocked = CType(GetType(seating.Form1).GetField("tgzw", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ArrayList)
            Assert.Equal({2, 4}, blocked.Cast(Of Integer))
        End Using
    End Sub

    <Fact>
    Public Sub Presidium_chart_is_drawn_as_its_venue_says_and_above_the_venue()
        Using f = Ui.Start(seed)
            f.Comcx.SelectedIndex = 0 : f.Comhc.SelectedIndex = 0
            f.Chezxt.Checked = True : f.Comcx1.SelectedIndex = 0 : f.Comhc1.SelectedIndex = 0
            Dim first = Page(f)
            ' A presidium filled by seat number (C) chosen in between leaves nothing behind.
            f.Comhc1.SelectedIndex = 1 : f.Comhc1.SelectedIndex = 0
            Assert.Equal(first, Page(f))
            ' A venue of type 主席台 builds upward from its row 1, three seat heights below the presidium's row.
            f.Comhclx.SelectedIndex = 1
            f.Chezxt.Checked = False
            Dim alone As Double = Bottom(f)
            f.Chezxt.Checked = True
            Assert.Equal(3 * Val(f.Texh.Text), Bottom(f) - alone, 0)
        End Using
    End Sub

    <Fact>
    Public Sub Page_setup_opens_for_the_chart()
        Using f = Ui.Start()
            Dim seen = Ui.Modal(Sub() f.Button4.PerformClick(), "cancel")
            Assert.Single(seen)
            Assert.Same(f.PrintDocument1, f.PageSetupDialog1.Document)
        End Using
    End Sub

    <Fact>
    Public Sub Arranging_is_refused_without_attendees_or_venue()
        Using f = Ui.Start(seed)
            Assert.Contains("没有添加出席人员！", Ui.Modal(Sub() f.Button2.PerformClick())(0))
            f.Comcx.SelectedIndex = 0
            f.Radihcn.Checked = True
            Assert.Contains("没有设置会场！", Ui.Modal(Sub() f.Button2.PerformClick())(0))
            ' Rows 1, 2 and 4 with row 3 left blank do not run on.
            f.Grid3.Cell(1, 1).Text = "1" : f.Grid3.Cell(1, 2).Text = "4"
            f.Grid3.AddItem("2" & vbTab & "4", True) : f.Grid3.AddItem("", True) : f.Grid3.AddItem("4" & vbTab & "4", True)
            Assert.Contains("会场排号不连续，请重新设置！", Ui.Modal(Sub() Page(f)).Single())
        End Using
    End Sub

End Class
