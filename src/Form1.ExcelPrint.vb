' Builds a printable seating chart from the seat rows in exdata and writes it to a spreadsheet,
' either by driving Excel directly (toextel) or by laying it out in Grid4 and exporting that grid
' (toextelg). Both map each seat's row and seat numbers to a cell two rows down and one column
' right, leaving rows 1 and 2 for titles and column 1 for row labels. Form-level fields are shared
' across the routines: h and w size the cells, and xlsName, xlApp, xlBook and xlSheet carry the
' Excel file and objects. On the import side, Butexfh must open a workbook before Butexop can load
' one of its sheets into Grid2. The remaining handlers keep option controls, font pickers and the
' print preview in step with each other.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the chart straight into a new Excel workbook through COM interop, saves a copy to the
    ''' chosen path, then shuts down the Excel instance it started.
    ''' </summary>
    Private Sub toextel()
 
        SaveFileDialog1.Filter = "excelfiles (*.xls)|*.xls|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.Title = "保存为Excel"
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        SaveFileDialog1.FileName = "开会席次表"
        ' Cancelling leaves xlsName unchanged and does no work at all.
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            xlsName = SaveFileDialog1.FileName
        End If

        ' Excel processes already running belong to the user and are left alone below.
        Dim xlold As New List(Of Integer)
        ' Process IDs are captured before Excel is started, so the cleanup loop at the end can
        ' tell the new instance from ones that already existed.
        For Each p As Process In Process.GetProcessesByName("EXCEL") : xlold.Add(p.Id) : Next
        xlApp = New Microsoft.Office.Interop.Excel.Application
        xlBook = xlApp.Workbooks.Add
        xlSheet = xlBook.Worksheets(1) '第一个sheet


        Dim i As Integer, sei As Integer, sej As Integer, eei As Integer, eej As Integer
        Dim ro() As DataRow, ko As Integer, lo As Integer
        ' Sorting by rw then cw fills the sheet row by row; fields 1 to 5 of each row are read by
        ' position below as seat text, row number, seat number, font name and font size.
        ro = exdata.Select("", "rw asc,cw asc ")
        ' ko and lo start at sentinels so the first seat sets both the rightmost and leftmost used
        ' column; eei and eej do the same for the lowest and highest used row.
        ko = -1 : lo = 99999
        eei = -1 : eej = 99999
        Dim spp As Integer, BG As Process
        ' Seat count used for mirroring, taken from the venue grid's text and converted to Integer
        ' implicitly.
        spp = Grid3.Cell(2, 2).Text
        './.取会场座次表的行列
        Try
            Dim si1, si2 As Integer
            For i = 0 To ro.Length - 1
                si1 = ro(i).Item(2)
                si2 = ro(i).Item(3)
                ' When counting from the right, seat n becomes spp - n + 1; with spp = 10, seat 3
                ' lands at position 8, which is sheet column 9.
                If Radileft.Checked = False Then '从右起算  
                    si2 = spp - ro(i).Item(3) + 1            '行列开始
                End If
                ' The offsets put seat rows from sheet row 3 downward and seats from column 2
                ' across.
                sei = si1 + 2 : sej = si2 + 1
                xlSheet.Cells(si1 + 2, si2 + 1).Value = ro(i).Item(1).ToString
                If sej > ko Then : ko = sej : End If
                If sej < lo Then : lo = sej : End If
                If sei > eei Then : eei = sei : End If
                If sei < eej Then : eej = sei : End If
                ' Only a seat at position 1 triggers the row label and row height, so a row with
                ' no seat there gets neither.
                If si2 = 1 Then
                    xlSheet.Rows(sei).rowHeight = h
                    xlSheet.Cells(si1 + 2, 1).Value = si1.ToString & "排"
                    '座号透明。。。
                    xlSheet.Range(transIntToChar(1) & sei & ":" & transIntToChar(1) & sei).HorizontalAlignment = 4
                End If
                If si1 = 1 Then
                    ' With a single index, Cells counts across the first row, so this sets the
                    ' width of column sej; it runs only for seats of row 1, so columns used only
                    ' by later rows keep the default width.
                    xlSheet.Cells(sej).ColumnWidth = w / 7.2
                End If
                With xlSheet.Range(transIntToChar(sej) & sei & ":" & transIntToChar(sej) & sei)
                    .Font.Name = ro(i).Item(4)
                    .Font.Size = ro(i).Item(5)
                    .HorizontalAlignment = 3
                    .VerticalAlignment = 2
                    .WrapText = True
                End With
            Next
            ' The title rows get fixed heights even when both titles are switched off.
            xlSheet.Rows(1).rowHeight = 2 * h
            xlSheet.Rows(2).rowHeight = h
            ' The title is merged from the leftmost to the rightmost seat column, so it centres
            ' over the seats rather than over the label column.
            If Chebt1.Checked Then
                xlSheet.Cells(1, lo).Value = Texhym.Text
                xlSheet.Range(transIntToChar(lo) & "1:" & transIntToChar(ko) & "1").HorizontalAlignment = 3
                xlSheet.Range(transIntToChar(lo) & "1:" & transIntToChar(ko) & "1").Font.Size = Labtnr.Font.Size
                xlSheet.Range(transIntToChar(lo) & "1:" & transIntToChar(ko) & "1").Merge()
            End If
            If Chebt2.Checked Then
                xlSheet.Cells(2, lo).Value = Labt1nr.Text
                xlSheet.Range(transIntToChar(lo) & "2:" & transIntToChar(ko) & "2").HorizontalAlignment = 3
                xlSheet.Range(transIntToChar(lo) & "2:" & transIntToChar(ko) & "2").Font.Size = Labt1nr.Font.Size
                xlSheet.Range(transIntToChar(lo) & "2:" & transIntToChar(ko) & "2").Merge()
            End If

            If Chezdw.Checked Then
                Dim sde As Integer
                ' The division result is rounded when stored in an Integer: ko = 11 gives sde = 6,
                ' the new column goes in at 7, and borders cover lo to 6 and 8 to 12 because the
                ' right half has moved one column over.
                sde = (ko - 1) / 2 + 1
                xlSheet.Columns(sde + 1).Insert
                xlSheet.Range(transIntToChar(lo) & eej & ":" & transIntToChar(sde) & eei).Borders.LineStyle = 1
                xlSheet.Range(transIntToChar(sde + 2) & eej & ":" & transIntToChar(ko + 1) & eei).Borders.LineStyle = 1
            Else
                xlSheet.Range(transIntToChar(lo) & eej & ":" & transIntToChar(ko) & eei).Borders.LineStyle = 1
            End If

            ' Marking the workbook saved and using SaveCopyAs writes the file without the open
            ' workbook taking the chosen name, and lets Close run without a save prompt.
            xlBook.Saved = True
            xlBook.SaveCopyAs(xlsName)
            xlBook.Close()
            xlApp.Quit()
            ' Ends any EXCEL process that was not in the earlier snapshot, so an instance left
            ' running after Quit is closed too.
            For Each BG In Process.GetProcesses
                If BG.ProcessName = "EXCEL" And Not xlold.Contains(BG.Id) Then BG.Kill() '管理用   
            Next BG
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same layout in Grid4 instead of Excel, optionally adds a seat-number row, then
    ''' exports the grid to xlsName; Button2 calls it after the print preview when Chexcel is
    ''' checked.
    ''' </summary>
    Private Sub toextelg()
        SaveFileDialog1.Filter = "excelfiles (*.xls)|*.xls|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.Title = "保存为Excel"
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        SaveFileDialog1.FileName = "开会席次表"
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        Else
            xlsName = SaveFileDialog1.FileName
        End If
        Dim i As Integer
        Dim ro() As DataRow, ko As Integer, lo As Integer
        Dim i2, i3, i4 As Integer
        Dim j, k, ch As Integer
        Dim sde As Integer
        ' hccc(r, 1) is used as the seat count of row r; i2 becomes the largest count, and Grid4
        ' is sized from the number of hccc rows and that maximum.
        ch = hccc.GetUpperBound(0)
        ro = exdata.Select("", "rw asc,cw asc ")
        ko = -1 : lo = 99999
        i3 = -1 : i4 = 99999
        './设置行列至grid,为打印
        i2 = -1
        For i = 0 To ch
            If hccc(i, 1) > i2 Then
                i2 = hccc(i, 1)
            End If
        Next
        ' Cutting the grid to one row first discards the cells of any earlier chart before the
        ' grid is resized.
        Grid4.Rows = 1
        Grid4.Rows = ch + 5 : Grid4.Cols = i2 + 3
        ' Redrawing is suspended for the bulk edits and switched back on just before export.
        Grid4.AutoRedraw = False
        Try
            Dim si1, si2 As Integer
            Dim rng As FlexCell.Range
            For i = 0 To ro.Length - 1
                si1 = ro(i).Item(2)
                si2 = ro(i).Item(3)
                If Radileft.Checked = False Then '从右起算  
                    ' Unlike toextel, mirroring uses each row's own seat count: in a row of 8
                    ' seats, seat 2 goes to position 7, so short rows line up on the right.
                    si2 = hccc(si1, 1) - ro(i).Item(3) + 1            '行列开始
                End If
                j = si1 + 2 : k = si2 + 1
                Grid4.Cell(si1 + 2, si2 + 1).Text = ro(i).Item(1).ToString
                If k > ko Then : ko = k : End If
                If k < lo Then : lo = k : End If
                If j > i3 Then : i3 = j : End If
                If j < i4 Then : i4 = j : End If
                If si2 = 1 Then
                    ' This changes the default height for all rows, not just the labelled row.
                    Grid4.DefaultRowHeight = h
                    Grid4.Cell(si1 + 2, 1).Text = si1.ToString & "排"
                    '座号透明。。。

                    Grid4.Range(j, 1, j, 1).Alignment = FlexCell.AlignmentEnum.FlexAlignCenterCenter

                End If
                If si1 = 1 Then
                    ' The width is taken from w directly, whereas the Excel path divides it before
                    ' use.
                    Grid4.Column(k).Width = w
                End If
                rng = Grid4.Range(j, k, j, k)
                With rng
                    .FontName = ro(i).Item(4)
                    .FontSize = ro(i).Item(5)
                    .WrapText = True
                    .Alignment = FlexCell.AlignmentEnum.FlexAlignCenterCenter
                End With
                rng = Nothing
            Next
            Grid4.Row(1).Height = 2 * h
            Grid4.Row(2).Height = h
            If Chebt1.Checked Then
                Grid4.Cell(1, lo).Text = Texhym.Text
                Dim rg As FlexCell.Range
                rg = Grid4.Range(1, lo, 1, ko)
                rg.Alignment = FlexCell.AlignmentEnum.FlexAlignCenterCenter
                rg.FontSize = Labtnr.Font.Size
                rg.Merge()
                rg = Nothing
            End If
            If Chebt2.Checked Then
                Grid4.Cell(2, lo).Text = Labt1nr.Text
                Dim rg As FlexCell.Range
                rg = Grid4.Range(2, lo, 2, ko)
                rg.Alignment = FlexCell.AlignmentEnum.FlexAlignCenterCenter
                rg.FontSize = Labt1nr.Font.Size
                rg.Merge()
                rg = Nothing
            End If

            If Chezdw.Checked Then
                ' Here sde is the gap column itself: ko = 11 gives 7, so InsertCol puts the empty
                ' column at 7, the left block is bordered from lo to 6 and the right block from 8
                ' to 12.
                sde = (ko - 1) / 2 + 2
                Grid4.InsertCol(sde, 1)
                ' Each block needs two Borders assignments, one for the inside lines and one for
                ' the outer box.
                Grid4.Range(i4, lo, i3, sde - 1).Borders(FlexCell.EdgeEnum.FlexEdgeInsideVertical Or FlexCell.EdgeEnum.FlexEdgeInsideHorizontal) = FlexCell.LineStyleEnum.FlexLineSingle
                Grid4.Range(i4, lo, i3, sde - 1).Borders(FlexCell.EdgeEnum.FlexEdgeLeft Or FlexCell.EdgeEnum.FlexEdgeTop Or FlexCell.EdgeEnum.FlexEdgeRight Or FlexCell.EdgeEnum.FlexEdgeBottom) = FlexCell.LineStyleEnum.FlexLineSingle
                Grid4.Range(i4, sde + 1, i3, ko + 1).Borders(FlexCell.EdgeEnum.FlexEdgeInsideVertical Or FlexCell.EdgeEnum.FlexEdgeInsideHorizontal) = FlexCell.LineStyleEnum.FlexLineSingle
                Grid4.Range(i4, sde + 1, i3, ko + 1).Borders(FlexCell.EdgeEnum.FlexEdgeLeft Or FlexCell.EdgeEnum.FlexEdgeTop Or FlexCell.EdgeEnum.FlexEdgeRight Or FlexCell.EdgeEnum.FlexEdgeBottom) = FlexCell.LineStyleEnum.FlexLineSingle
            Else
                Grid4.Range(i4, lo, i3, ko).Borders(FlexCell.EdgeEnum.FlexEdgeInsideVertical Or FlexCell.EdgeEnum.FlexEdgeInsideHorizontal) = FlexCell.LineStyleEnum.FlexLineSingle
                Grid4.Range(i4, lo, i3, ko).Borders(FlexCell.EdgeEnum.FlexEdgeLeft Or FlexCell.EdgeEnum.FlexEdgeTop Or FlexCell.EdgeEnum.FlexEdgeRight Or FlexCell.EdgeEnum.FlexEdgeBottom) = FlexCell.LineStyleEnum.FlexLineSingle
            End If
            ' The seat-number row is inserted as row 3 after the borders are drawn, so the seat
            ' rows and their borders move down by one.
            If Chelh.Checked Then
                Dim h1 As Integer
                h1 = 1
                Grid4.InsertRow(3, 1)
                If Chezdw.Checked Then

                    ' Numbers run left to right across the displayed columns regardless of
                    ' Radileft and skip the gap column; with lo = 2, ko = 11 and sde = 7, columns
                    ' 2 to 6 get 1 to 5 and columns 8 to 12 get 6 to 10.
                    For k = lo To ko + 1
                        If k <> sde Then
                            Grid4.Cell(3, k).Text = h1 & "座"
                            h1 = h1 + 1
                        End If
                    Next
                    Grid4.Range(3, lo, 3, (ko + 1)).Alignment = FlexCell.AlignmentEnum.FlexAlignCenterCenter
                    Grid4.Range(3, lo, 3, (ko + 1)).FontSize = 9
                Else
                    For k = lo To ko
                        Grid4.Cell(3, k).Text = h1 & "座"
                        h1 = h1 + 1
                    Next
                    Grid4.Range(3, lo, 3, ko).Alignment = FlexCell.AlignmentEnum.FlexAlignCenterCenter
                    Grid4.Range(3, lo, 3, ko).FontSize = 9
                End If

            End If
            Grid4.AutoRedraw = True
            ' Export runs only on the success path; an earlier error shows its message and no file
            ' is written.
            Grid4.ExportToExcel(xlsName, "Sheet1", False, False)
           
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Maps 1 to "A" and 3 to "C"; it yields a letter only for 1 to 26.
    ''' </summary>
    Function transIntToChar(ByVal kk As Integer) As String
        transIntToChar = Chr(Asc("A") + kk - 1)
    End Function
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        PageSetupDialog1.Document = PrintDocument1

        PageSetupDialog1.ShowDialog()
    End Sub
    Private Function testrl(ByVal n As Integer, ByVal rf As Boolean) As String
        If n Mod 2 = 0 Then

            If rf Then
                Return "r"
            Else
                Return "l"
            End If
        Else
            If rf Then
                Return "r"
            Else
                Return "l"

            End If
        End If
    End Function
    Function getzh(ByVal zs As Integer, ByVal rs As Integer, ByVal rz As String, ByVal zh As String, ByVal j As Integer, ByVal i As Integer) As Integer
        Dim zh1 As Integer = 0
        If zs Mod 2 = 0 Then  '偶数换座。
            If rz = "l" Then
                If rs = 1 Then
                    zh1 = CInt(zs / 2)
                End If

            Else

            End If
        Else

        End If


    End Function


    Private Sub Radihcn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radihcn.CheckedChanged
        If Radihcn.Checked Then
            ' Cutting Grid3 to two rows makes Button2 treat the venue as not set, since it
            ' requires at least three rows.
            Comhc.Enabled = False : Grid3.Rows = 2

        End If
    End Sub

    Private Sub Radihc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radihc.CheckedChanged
        If Radihc.Checked Then
            Comhc.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking Chekzw and clears every item of Chegzw either way.
    ''' </summary>
    Private Sub Chekzw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chekzw.CheckedChanged
        Dim i As Integer
        For i = 0 To Chegzw.Items.Count - 1
            Chegzw.SetItemChecked(i, False)
        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The checks run in order: a printer, attendees in Checx, then a venue in Grid3 with a
        ' non-empty cell (1, 2).
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Count <= 0 Then
            MessageBox.Show("没找到打印机")
            Exit Sub
        Else
            If Checx.Items.Count < 1 Then MsgBox("没有添加出席人员！") : Exit Sub
            If Grid3.Rows < 3 Or Grid3.Cell(1, 2).Text = "" Then MsgBox("没有设置会场！") : Exit Sub
            Try
                PrintPreviewDialog1.Document = PrintDocument1
                PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.5
                '//主面板设置大小。
                PrintPreviewDialog1.WindowState = FormWindowState.Maximized

                PrintPreviewDialog1.ShowDialog()
                ' The export starts after the preview window closes, whether or not the user
                ' printed from it.
                If Chexcel.Checked Then toextelg()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If


    End Sub
    ''' <summary>
    ''' Only index 0 shows the five controls; their enabled state still follows Chezxt, so it is
    ''' already right when they become visible again.
    ''' </summary>
    Private Sub Comhclx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comhclx.SelectedIndexChanged
        Dim f As Boolean = False
        If Comhclx.SelectedIndex = 0 Then
            f = True
        Else
        End If
        Chezxt.Visible = f
        Labcx.Visible = f
        Comcx1.Visible = f
        Labhc.Visible = f
        Comhc1.Visible = f
        Labcx.Enabled = Chezxt.Checked
        Comcx1.Enabled = Chezxt.Checked
        Labhc.Enabled = Chezxt.Checked
        Comhc1.Enabled = Chezxt.Checked

    End Sub

    Private Sub Chezxt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chezxt.CheckedChanged
        Dim f As Boolean
        f = Chezxt.Checked

        Labcx.Enabled = f
        Comcx1.Enabled = f
        Labhc.Enabled = f
        Comhc1.Enabled = f

    End Sub

    Private Sub Comcx1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comcx1.SelectedIndexChanged
        '取出席人数。
        recxt(Comcx1.Text.Trim)

        ' The label reads tcxsum after recxt has run with the trimmed name.
        Labrs.Text = tcxsum & "人"
    End Sub

    Private Sub Comhc1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comhc1.SelectedIndexChanged
        ' An empty selection shows "-1" and skips rehct.
        If Comhc1.Text = "" Then Labtsum.Text = "-1" : Exit Sub
        rehct(Comhc1.Text.Trim)
        Labtsum.Text = tpais & "/" & tzws
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub

    Private Sub Butname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butname.Click

        '选择字体.
        FD1.Font = fm : FD1.ShowColor = True
        ' FD1 is shared by the three font buttons; each one preloads its own font so the dialog
        ' opens on the current choice.
        If FD1.ShowDialog = Windows.Forms.DialogResult.OK Then
            fm = FD1.Font
            Labxx1.Text = "[" & fm.Name & "] [" & fm.Size.ToString & "] [" & FD1.Color.Name & "]"
            Labxx1.Font = fm : Labxx1.ForeColor = FD1.Color

            ' The chosen colour is kept only in this brush, and adset later reads it back from
            ' b.Color; Cancel leaves both font and brush as they were.
            b = New SolidBrush(FD1.Color)
        End If
    End Sub


    Private Sub Butrz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butrz.Click
        '选择字体.
        FD1.Font = fhx : FD1.ShowColor = True
        If FD1.ShowDialog = Windows.Forms.DialogResult.OK Then
            fhx = FD1.Font
            Labxx2.Text = "[" & fhx.Name & "] [" & fhx.Size.ToString & "] [" & FD1.Color.Name & "]"
            Labxx2.Font = fhx : Labxx2.ForeColor = FD1.Color
            b1 = New SolidBrush(FD1.Color)
        End If
    End Sub

    Private Sub Butzh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butzh.Click
        '选择字体.
        FD1.Font = fh : FD1.ShowColor = True
        If FD1.ShowDialog = Windows.Forms.DialogResult.OK Then
            fh = FD1.Font
            Labxx3.Text = "[" & fh.Name & "] [" & fh.Size.ToString & "] [" & FD1.Color.Name & "]"
            Labxx3.Font = fh : Labxx3.ForeColor = FD1.Color
            b2 = New SolidBrush(FD1.Color)
        End If
    End Sub

    ''' <summary>
    ''' Runs admrset first, then fills the text boxes and labels from the fields and brushes as they
    ''' stand after that call.
    ''' </summary>
    Sub adset()
        admrset()
        Texh.Text = h : Texw.Text = w
        Labxx1.Text = "[" & fm.Name & "] [" & fm.Size.ToString & "] [" & b.Color.Name & "]"
        Labxx1.Font = fm : Labxx1.ForeColor = b.Color
        Labxx2.Text = "[" & fhx.Name & "] [" & fhx.Size.ToString & "] [" & b1.Color.Name & "]"
        Labxx2.Font = fhx : Labxx2.ForeColor = b1.Color
        Labxx3.Text = "[" & fh.Name & "] [" & fh.Size.ToString & "] [" & b2.Color.Name & "]"
        Labxx3.Font = fh : Labxx3.ForeColor = b2.Color

        Labtxx.Text = "[" & fbti.Name & " ] [" & fbti.Size.ToString & "] [" & bbti.Color.Name & "]"
        Labtxx.Font = fbti : Labtxx.ForeColor = bbti.Color
        Labtxx1.Text = "[" & fbti1.Name & " ] [" & fbti1.Size.ToString & "] [" & bbti1.Color.Name & "]"
        Labtxx1.Font = fbti1 : Labtxx1.ForeColor = bbti1.Color

        Texju1.Text = bth
        Texju2.Text = bt1h : Texju3.Text = bttozs

        ' Both title options are switched on every time this runs.
        Chebt1.Checked = True : Chebt2.Checked = True
    End Sub


    Private Sub Radex_CheckedChanged(sender As Object, e As EventArgs) Handles Radex.CheckedChanged
        ' The import controls are usable only while Radex is selected.
        Butexfh.Enabled = Radex.Checked : Labexpl.Enabled = Radex.Checked : Label10.Enabled = Radex.Checked
        Comyy.Enabled = Radex.Checked : Butexop.Enabled = Radex.Checked
    End Sub

    Private Sub Radac_CheckedChanged(sender As Object, e As EventArgs) Handles Radac.CheckedChanged
        If Radac.Checked Then chtable(sqlch)
    End Sub

    Private Sub Butexfh_Click(sender As Object, e As EventArgs) Handles Butexfh.Click
        OpenFileDialog1.Filter = "excelfiles (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        xlsName = OpenFileDialog1.FileName
        ' The Excel instance and workbook stay open in xlApp and xlBook so that Butexop can read
        ' the chosen sheet later.
        xlApp = New Microsoft.Office.Interop.Excel.Application
        xlBook = xlApp.Workbooks.Open(xlsName)
        Labexpl.Text = xlsName
        Comyy.Items.Clear()
        For i As Integer = 1 To xlBook.Worksheets.Count
            Comyy.Items.Add(xlBook.Worksheets(i).Name)
        Next
        ' Selects the first sheet; an Excel workbook always has at least one.
        Comyy.SelectedIndex = 0
    End Sub

    Private Sub Butexop_Click(sender As Object, e As EventArgs) Handles Butexop.Click
        ' Rejects text typed into Comyy that is not one of the listed sheet names; this step also
        ' depends on xlBook from Butexfh.
        If Not Comyy.Items.Contains(Comyy.Text) Then Exit Sub
        xlSheet = xlBook.Worksheets(Comyy.Text)
        ' 第一行作列名
        Dim v As Object = xlSheet.UsedRange.Value, dt As New DataTable, i As Integer, j As Integer
        ' Expects a used range of more than one cell, whose Value is a 1-based two-dimensional
        ' array; the first row supplies column names and the later rows become data.
        For j = 1 To UBound(v, 2)
            ' Appending "" turns empty cells into empty strings; an empty header makes the
            ' DataTable assign a default column name, and a repeated header raises an exception.
            dt.Columns.Add(v(1, j) & "")
        Next
        For i = 2 To UBound(v, 1)
            Dim ro As DataRow = dt.NewRow
            For j = 1 To UBound(v, 2)
                ro(j - 1) = v(i, j) & ""
            Next
            dt.Rows.Add(ro)
        Next
        Grid2.SetDataBinding(dt)
        ' Column 0 keeps its width, and each data column is set to 80.
        For j = 1 To Grid2.Cols - 1 : Grid2.Column(j).Width = 80 : Next
    End Sub
End Class
