''' <summary>
''' Drives seating.Form1 through Ui against a freshly copied database. The tests check that people
''' can be filtered, edited, pasted, deleted and saved, and that attendance lists and venues are
''' saved, loaded, updated and deleted or refused with the expected message. Each test seeds rows
''' with constant SQL through Ui.Start, works the controls as a user would, and answers modal
''' dialogs with Ui.Modal. It then checks both the controls and, through seating.ClassDB, the stored
''' rows.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Two of the three rows share 单位 '乙' and 级别号 3, so filtering on 级别号 3 gives two names and
    ''' filtering on 单位 '甲' gives one.
    ''' </summary>
    Private Const people As String = "INSERT INTO chtable (姓名,单位,级别,职务,级别号) VALUES ('张三','甲','正','局长',5),('李四','乙','副','处长',3),('王五','乙','副','科长',3)"

    Private Function Names(g As FlexCell.Grid) As String()
        ' Row 0 is the header, so only rows 1 to Rows-1 are read, and a grid with Rows = 1 gives
        ' an empty array; names come from column 2 in grid order.
        Return Enumerable.Range(1, g.Rows - 1).Select(Function(r) g.Cell(r, 2).Text).ToArray()
    End Function

    ' Handles this process holds open on the database file; a connection left open keeps one.
    Private Function OpenDb() As Integer
        ' Lists the entries under /proc/<pid>/fd that are links to a path ending in seating.mdb,
        ' one per output line, so this needs a /proc file system and find on the path.
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("find", "/proc/" & Diagnostics.Process.GetCurrentProcess().Id & "/fd -lname *seating.mdb") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Empty lines are dropped, so no matching handle counts as 0.
        Return p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
    End Function

    <Fact>
    Public Sub People_are_filtered_by_field_and_value()
        Using f = Ui.Start(people)
            ' Connections already dropped let go of their handles first.
            GC.Collect() : GC.WaitForPendingFinalizers()
            ' The count is taken as a baseline rather than expected to be zero, so the check below
            ' only catches a handle added by the field change.
            Dim held As Integer = OpenDb()
            ' Comxm lists a first item and then the field names, so index 5 is 级别号 and index 2
            ' below is 单位.
            f.Comxm.SelectedIndex = 5
            Assert.Equal(held, OpenDb())
            ' The values are sorted before comparing, so the order Comvul lists them in does not
            ' matter; the two rows with 3 give one item.
            Assert.Equal({"3", "5"}, f.Comvul.Items.Cast(Of String).OrderBy(Function(s) s).ToArray())
            f.Comvul.SelectedItem = "3"
            Assert.Equal({"李四", "王五"}, Names(f.Grid2))
            f.Comxm.SelectedIndex = 2
            f.Comvul.SelectedItem = "甲"
            Assert.Equal({"张三"}, Names(f.Grid2))
            ' Index 0 is the item before the field names, and choosing it brings all three rows
            ' back.
            f.Comxm.SelectedIndex = 0
            Assert.Equal({"张三", "李四", "王五"}, Names(f.Grid2))
        End Using
    End Sub

    <Fact>
    Public Sub Adding_people_shows_the_unregistered_notice_and_adds_nobody()
        Using f = Ui.Start(people)
            ' No answers are passed, so each of the three dialogs gets "ok".
            Dim seen = Ui.Modal(Sub()
                                    f.Butadd.PerformClick()
                                    f.menadd.PerformClick()
                                    f.Menuall.PerformClick()
                                End Sub)
            Assert.All(seen, Sub(s) Assert.Contains("软件还没注册", s))
            Assert.Equal(3, seen.Count)
            ' The count is still the three seeded rows, so none of the add actions wrote to
            ' chtable.
            Assert.Equal(3, seating.ClassDB.GetScalars("select count(*) from chtable"))
        End Using
    End Sub

    <Fact>
    Public Sub People_edited_pasted_and_deleted_are_saved_for_the_next_start()
        ' With no seed, chtable is as pristine.mdb holds it; the check expects only the header
        ' row, so the delete must leave that row alone.
        Using f = Ui.Start()
            ' An empty table has nothing to delete.
            f.Butdel.PerformClick()
            Assert.Equal(1, f.Grid2.Rows)
        End Using
        Using f = Ui.Start(people)
            ' Selects row 1, column 5 so the clipboard text is pasted there; the reopened form
            ' shows it at Cell(1, 5).
            Click(f.Grid2, 1, 5)
            Clipboard.SetText("主任")
            f.Menupos.PerformClick()
            f.Grid2.Cell(2, 3).Text = "丙"
            ' Selects the third row (王五) so Butdel removes it.
            Click(f.Grid2, 3, 2)
            f.Butdel.PerformClick()
            Assert.Equal({"张三", "李四"}, Names(f.Grid2))
            f.Butsave.PerformClick()
        End Using
        ' This form is created without Ui.Start, so the database is not copied again and the form
        ' reads what Butsave wrote.
        Using g As New seating.Form1
            g.Show()
            Assert.Equal({"张三", "李四"}, Names(g.Grid2))
            Assert.Equal({"主任", "丙"}, {g.Grid2.Cell(1, 5).Text, g.Grid2.Cell(2, 3).Text})
        End Using
    End Sub

    <Fact>
    Public Sub Attendance_list_is_saved_as_new_updated_loaded_and_deleted()
        Using f = Ui.Start("INSERT INTO cxtable (会议名,姓名,座数) VALUES ('例会','张三,办公室','1,3')")
            f.Comcx.SelectedItem = "例会"
            Assert.Equal({"张三", "办公室"}, f.Checx.Items.Cast(Of String).ToArray())
            ' The group title ends with the count of the two names against 4 for this list.
            Assert.EndsWith("数：2/4", f.GroupBox2.Text)
            f.Radcxn.Checked = True
            f.Texccb.Text = "新会"
            Assert.Contains("保存成功！", Ui.Modal(Sub() f.Butsave1.PerformClick()).Single())
            Assert.Equal({"例会", "新会"}, f.Comcx.Items.Cast(Of String).ToArray())
            ' Radcxo switches from saving a new list to updating the chosen one, so this save
            ' rewrites 新会 rather than adding a row.
            f.Radcxo.Checked = True
            f.Comcx.SelectedItem = "新会"
            f.Checx.SelectedIndex = 0
            f.Texzws.Text = "2"
            f.Butzwok.PerformClick()
            Ui.Modal(Sub() f.Butsave1.PerformClick())
            ' Switching to another list and back reloads 新会 from the database, so Checx1 shows the
            ' stored seat counts and not values left in the controls.
            f.Comcx.SelectedItem = "例会"
            f.Comcx.SelectedItem = "新会"
            Assert.Equal({"2", "3"}, f.Checx1.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
            ' The delete asks for confirmation, which is answered "yes".
            Ui.Modal(Sub() f.Butdelcx.PerformClick(), "yes")
            Assert.Equal({"例会"}, f.Comcx.Items.Cast(Of String).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Attendance_list_without_name_or_with_a_taken_name_is_refused()
        Using f = Ui.Start("INSERT INTO cxtable (会议名,姓名,座数) VALUES ('例会','张三','1')")
            f.Comcx.SelectedItem = "例会"
            f.Radcxn.Checked = True
            ' This text is refused with the same message as a missing name.
            f.Texccb.Text = "在此输入出席列表名以便保存"
            Assert.Contains("请输入出席列表名！", Ui.Modal(Sub() f.Butsave1.PerformClick()).Single())
            f.Texccb.Text = "例会"
            Assert.Contains("保存中已有会议名：例会", Ui.Modal(Sub() f.Butsave1.PerformClick()).Single())
            ' Neither refused save added a row.
            Assert.Equal(1, seating.ClassDB.GetScalars("select count(*) from cxtable"))
        End Using
    End Sub

    <Fact>
    Public Sub Venue_is_saved_as_new_updated_loaded_and_deleted()
        Using f = Ui.Start()
            f.Radihcn.Checked = True
            ' Row 1 runs from 1 to 3 and the added row 2 from 2 to 4, giving 3 + 4 = 7 seats, as
            ' the count below shows.
            f.Grid3.Cell(1, 1).Text = "1" : f.Grid3.Cell(1, 2).Text = "3"
            f.Grid3.AddItem("2" & vbTab & "4", True)
            f.Radiright.Checked = True : f.Radirz2.Checked = True : f.Comhclx.SelectedIndex = 1
            ' The first dialog gets the venue name typed in; any later dialogs get "ok".
            Ui.Modal(Sub() f.Butbchc.PerformClick(), "小厅")
            Assert.Equal({"小厅"}, f.Comhc.Items.Cast(Of String).ToArray())
            Assert.Equal({"小厅"}, f.Comhc1.Items.Cast(Of String).ToArray())
            ' Last() is used because a second save may open more than one dialog, and the
            ' duplicate notice is the last one.
            Assert.Contains("保存中已有会场名：小厅", Ui.Modal(Sub() f.Butbchc.PerformClick(), "小厅").Last())
            f.Radihc.Checked = True
            ' The options are set to other values before loading, so the check below shows that
            ' loading restores the saved ones.
            f.Radileft.Checked = True : f.Radirz1.Checked = True : f.Comhclx.SelectedIndex = 0
            f.Comhc.SelectedItem = "小厅"
            Assert.Equal({"1", "3", "2", "4"}, {f.Grid3.Cell(1, 1).Text, f.Grid3.Cell(1, 2).Text, f.Grid3.Cell(2, 1).Text, f.Grid3.Cell(2, 2).Text})
            Assert.Equal(7, f.Chegzw.Items.Count)
            Assert.True(f.Radiright.Checked AndAlso f.Radirz2.Checked AndAlso f.Comhclx.SelectedIndex = 1)
            ' Item index 4 is the fifth seat, which reads back as 5 after the save and reload.
            f.Chegzw.SetItemChecked(4, True)
            Ui.Modal(Sub() f.Butbchc.PerformClick())
            f.Comhc.SelectedItem = "小厅"
            Assert.Equal({5}, f.Chegzw.CheckedItems.Cast(Of Integer).ToArray())
            Ui.Modal(Sub() f.Butdelhc.PerformClick(), "yes")
            Assert.Empty(f.Comhc.Items)
        End Using
    End Sub

    <Fact>
    Public Sub Venue_with_row_numbers_not_running_on_is_refused()
        Using f = Ui.Start()
            f.Radihcn.Checked = True
            ' Rows must start at 1 and run on, so a venue whose first row is 2 is refused and
            ' nothing is stored.
            f.Grid3.Cell(1, 1).Text = "2" : f.Grid3.Cell(1, 2).Text = "3"
            Assert.Contains("会场排号不连续，请重新设置！", Ui.Modal(Sub() f.Butbchc.PerformClick(), "小厅").Last())
            Assert.Empty(f.Comhc.Items)
        End Using
    End Sub

End Class
