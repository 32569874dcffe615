''' <summary>
''' Drives the seating window through its controls on the attendance-list side: seat counts per
''' entry, saving a list under a new name, the entry context menu, moving entries, taking a person
''' from Grid2, and the information buttons. Each test but the last starts from Open, which seeds
''' one saved list and selects it. The tests then read the two lists side by side, Checx through
''' Names and Checx1 through Seats. Dialogs go through Ui.Modal, which is given replies as extra
''' arguments, and the tests search what it returns for the expected text.
''' </summary>
Public Class AttendanceTests

    ' The window with the saved list 例会 (甲, 乙, 丙, a seat each) chosen.
    Private Function Open(ParamArray seed() As String) As seating.Form1
        ' The list row comes first, so any statements a test adds run after it; 姓名 and 座数 hold
        ' comma-separated values that pair up by position, giving three entries of one seat each.
        Dim f = Ui.Start({"INSERT INTO cxtable (会议名,姓名,座数) VALUES ('例会','甲,乙,丙','1,1,1')"}.Concat(seed).ToArray())
        ' Index 0 is 例会, the only saved list at this point.
        f.Comcx.SelectedIndex = 0
        Return f
    End Function

    Private Function Seats(f As seating.Form1) As String()
        Return f.Checx1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
    End Function

    Private Function Names(f As seating.Form1) As String()
        Return f.Checx.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
    End Function

    <Fact>
    Public Sub Seat_counts_are_set_one_by_one_and_in_a_batch()
        Using f = Open()
            ' Only the selected entry 乙 changes, so the seats become 1,3,1, and the total of 5
            ' seats over 3 entries shows as "3/5".
            f.Checx.SelectedIndex = 1
            f.Texzws.Text = "3"
            f.Butzwok.PerformClick()
            Assert.Equal({"1", "3", "1"}, Seats(f))
            Assert.EndsWith("3/5", f.GroupBox2.Text)
            f.Chepl.Checked = True
            Assert.True(f.Texzw1.Enabled AndAlso f.Texzw2.Enabled AndAlso f.Label20.Enabled)
            ' Positions are 1-based: 2 through 3 covers 乙 and 丙, so the seats become 1,4,4 and the
            ' total is 3/9.
            f.Texzw1.Text = "2" : f.Texzw2.Text = "3" : f.Texzws.Text = "4"
            f.Butzwok.PerformClick()
            Assert.Equal({"1", "4", "4"}, Seats(f))
            Assert.EndsWith("3/9", f.GroupBox2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Seat_count_mistakes_change_nothing()
        Using f = Open()
            ' No entry is selected, so this click must leave every count unchanged.
            f.Texzws.Text = "2"
            f.Butzwok.PerformClick()
            f.Chepl.Checked = True
            ' The batch end, 4, lies past the three entries.
            f.Texzw1.Text = "2" : f.Texzw2.Text = "4"
            f.Butzwok.PerformClick()
            ' The start, 3, comes after the end, 2.
            f.Texzw1.Text = "3" : f.Texzw2.Text = "2"
            f.Butzwok.PerformClick()
            ' The count is not a number.
            f.Texzw1.Text = "1" : f.Texzws.Text = "x"
            f.Butzwok.PerformClick()
            Assert.Equal({"1", "1", "1"}, Seats(f))
        End Using
    End Sub

    <Fact>
    Public Sub New_list_is_saved_under_a_typed_name_and_an_empty_name_is_refused()
        Using f = Open()
            f.Radcxn.Checked = True
            Assert.True(f.Texccb.Enabled)
            ' An empty name brings up the refusal message and saves nothing.
            f.Texccb.Text = ""
            Assert.Contains("请输入出席列表名！", Ui.Modal(Sub() f.Butsave1.PerformClick()).Single())
            f.Texccb.Text = "周会"
            Assert.Contains("保存成功！", Ui.Modal(Sub() f.Butsave1.PerformClick()).Single())
            ' The saved name is added to Comcx after the list that already existed.
            Assert.Equal({"例会", "周会"}, f.Comcx.Items.Cast(Of String).ToArray())
            f.Radcxo.Checked = True
            Assert.False(f.Texccb.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub List_menu_needs_entries_and_its_entry_items_a_selection()
        Using f = Open()
            ' With nothing selected, the menu still opens, but all four entry items are disabled.
            f.ContextMenuStrip2.Show(f.Checx, Drawing.Point.Empty)
            Assert.True(f.ContextMenuStrip2.Visible)
            Assert.False(f.ToolStripMenuItem1.Enabled OrElse f.ToolStripMenuItem2.Enabled OrElse f.ToolStripMenuItem5.Enabled OrElse f.ToolStripMenuItem3.Enabled)
            f.ContextMenuStrip2.Close()
            f.Checx.SelectedIndex = 0
            f.ContextMenuStrip2.Show(f.Checx, Drawing.Point.Empty)
            Assert.True(f.ToolStripMenuItem1.Enabled AndAlso f.ToolStripMenuItem2.Enabled AndAlso f.ToolStripMenuItem5.Enabled AndAlso f.ToolStripMenuItem3.Enabled)
            f.ContextMenuStrip2.Close()
            ' Once ToolStripMenuItem4 is confirmed with "yes", the menu no longer opens at all,
            ' which matches the test's name: the list has no entries left.
            Ui.Modal(Sub() f.ToolStripMenuItem4.PerformClick(), "yes")
            f.ContextMenuStrip2.Show(f.Checx, Drawing.Point.Empty)
            Assert.False(f.ContextMenuStrip2.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Entries_move_up_and_down_with_their_seat_counts()
        Using f = Open()
            ' Giving 丙 its own count of 3 shows that seat counts move along with names.
            f.Checx1.Items(2) = "3"
            f.Checx.SelectedIndex = 2
            f.ToolStripMenuItem1.PerformClick()
            Assert.Equal({"甲", "丙", "乙"}, Names(f))
            Assert.Equal({"1", "3", "1"}, Seats(f))
            ' The first click moves 丙 back down to index 2. The second click finds it already
            ' last, so nothing moves and the selection stays at 2.
            f.ToolStripMenuItem2.PerformClick()
            f.ToolStripMenuItem2.PerformClick()
            Assert.Equal({"甲", "乙", "丙"}, Names(f))
            Assert.Equal(2, f.Checx.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub Move_to_takes_a_position_in_range_only()
        Using f = Open()
            f.Checx.SelectedIndex = 2
            f.Texzws.Text = "2"
            f.Butzwok.PerformClick()
            ' Position 4 is outside 1-3 for three entries, so the second dialog shown restates the
            ' allowed range and the order is unchanged.
            Dim seen = Ui.Modal(Sub() f.ToolStripMenuItem5.PerformClick(), "4", "ok")
            Assert.Contains("请在下面输入[1-3]之间的数字", seen(1))
            Assert.Equal({"甲", "乙", "丙"}, Names(f))
            ' Moving 丙 to position 1 carries its 2 seats with it: 丙,甲,乙 with 2,1,1.
            Ui.Modal(Sub() f.ToolStripMenuItem5.PerformClick(), "1")
            Assert.Equal({"丙", "甲", "乙"}, Names(f))
            Assert.Equal({"2", "1", "1"}, Seats(f))
        End Using
    End Sub

    <Fact>
    Public Sub A_person_clicked_in_Grid2_goes_into_the_selected_entry()
        Using f = Open("INSERT INTO chtable (姓名,单位,级别,职务,级别号) VALUES ('张三','办公室','县级','主任',3),('李四','财政局','市级','局长',2)")
            f.Checx.SelectedIndex = 0
            ' The point lies 5 pixels inside column 2 and row 2, past the widths and heights of
            ' the rows and columns before it.
            Dim g = f.Grid2, x As Integer = g.Column(0).Width + g.Column(1).Width + 5, y As Integer = g.Row(0).Height + g.Row(1).Height + 5
            For Each m In {"OnMouseDown", "OnMouseUp"}
                ' OnMouseDown and OnMouseUp are protected members of Control, so reflection is
                ' used to send a full left click.
                GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
            Next
            Assert.Equal({"李四", "财政局", "市级", "局长"}, {f.Texxm.Text, f.Texdw.Text, f.Combjb.Text, f.Texzw.Text})
            ' Button3 puts the person shown into the selected entry 0, replacing 甲.
            f.Button3.PerformClick()
            Assert.Equal({"李四", "乙", "丙"}, Names(f))
        End Using
    End Sub

    <Fact>
    Public Sub Information_buttons_show_their_notes_and_Website_goes_to_the_opener()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "opener" & Guid.NewGuid().ToString("N"))
        Dim path0 As String = Environment.GetEnvironmentVariable("PATH")
        Directory.CreateDirectory(dir)
        ' A fake xdg-open placed first on PATH writes its first argument to the file "url", which
        ' lets the test see the address that Button5 opens.
        File.WriteAllText(Path.Combine(dir, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & Path.Combine(dir, "url") & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(dir, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path0)
        Using f = Ui.Start()
            f.TabControl1.SelectedIndex = 1
            Dim seen = Ui.Modal(Sub()
                                    f.Butabout.PerformClick()
                                    f.Buthelp.PerformClick()
                                    f.Butzhc.PerformClick()
                                End Sub)
            Assert.Contains("开会排座", seen(0))
            Assert.Contains("安排入座", seen(1))
            Assert.Contains("软件还没注册", seen(2))
            Assert.All({seen(0), seen(2)}, Sub(s) Assert.Contains("support@mail.example", s))
            f.Button5.PerformClick()
            ' The opener runs as its own process, so the test polls for the file for up to 50 ×
            ' 100 ms = 5 seconds.
            For i As Integer = 1 To 50
                If File.Exists(Path.Combine(dir, "url")) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal("http://mail.example", File.ReadAllText(Path.Combine(dir, "url")).Trim())
        End Using
        Environment.SetEnvironmentVariable("PATH", path0)
    End Sub

End Class
