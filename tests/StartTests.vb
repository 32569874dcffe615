''' <summary>
''' Checks Form1 as the application itself creates it. After Ui.Fresh and seeding all three tables,
''' the default My.Forms instance is shown, and its lists and grid are compared with the seeded
''' rows. Button1 is also checked to build the Grid1 seat table on a fresh database.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_opens_the_main_form_filled_from_the_database()
        Ui.Fresh()
        seating.ClassDB.ExecuteNonQuery("INSERT INTO cxtable (会议名,姓名,座数) VALUES ('例会','张三,李四','1,2')")
        seating.ClassDB.ExecuteNonQuery("INSERT INTO hctable (会场名,排数,座数,空座,座序,入座,类型) VALUES ('大厅','1,2','5,5','G','A','A','0'),('台上','1','4','G','A','A','1')")
        seating.ClassDB.ExecuteNonQuery("INSERT INTO chtable (姓名,单位,级别,职务,级别号) VALUES ('张三','办公室','处级','主任',3)")
        ' This is the default instance rather than one made with New, so it is closed in Finally
        ' instead of being disposed by Using.
        Dim f As seating.Form1 = seating.My.MyProject.Forms.Form1
        f.Show()
        Try
            Assert.Equal("开会排座", f.Text)
            Assert.Equal(2, f.TabControl1.TabPages.Count)
            Assert.Equal({"例会"}, f.Comcx.Items.Cast(Of String).ToArray())
            Assert.Equal({"例会"}, f.Comcx1.Items.Cast(Of String).ToArray())
            Assert.Equal({"大厅", "台上"}, f.Comhc.Items.Cast(Of String).ToArray())
            ' Only the venue whose 类型 is '1' is listed in Comhc1.
            Assert.Equal({"台上"}, f.Comhc1.Items.Cast(Of String).ToArray())
            ' Skip(1) passes over the item that precedes the field names.
            Assert.Equal({"姓名", "单位", "级别", "职务", "级别号"}, f.Comxm.Items.Cast(Of String).Skip(1).ToArray())
            Assert.Equal("张三", f.Grid2.Cell(1, 2).Text)
            Assert.Equal("80", f.Texju1.Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Button1_fills_Grid1_with_numbered_seats()
        Using f = Ui.Start()
            f.Button1.PerformClick()
            Assert.Equal(6, f.Grid1.Rows)
            Assert.Equal(19, f.Grid1.Cols)
            ' Cell (5, 18) holds "90" and "AAA" on two lines.
            Assert.Equal("90" & vbCrLf & "AAA", f.Grid1.Cell(5, 18).Text)
        End Using
    End Sub

End Class
