''' <summary>
''' Checks the title and size settings on Form1's second tab. Font buttons open a font dialog, which
''' Pick fills in on a timer while Ui.Modal presses OK, and the chosen font ends up on the matching
''' title label. Fld reads private Form1 fields by reflection, showing that sizes typed into text
''' boxes only reach those fields when the tab is left. Butmr restores all the defaults.
''' </summary>
Public Class SettingsTests

    ' A working field of Form1 that the chart is drawn with.
    Private Function Fld(f As seating.Form1, n As String) As Object
        ' GetField returns Nothing for an unknown name, so a wrong name fails here with an
        ' exception rather than a wrong value.
        Return GetType(seating.Form1).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    ' While a font dialog opens, picks this family and size in its lists (the OK is Ui.Modal's).
    Private Function Pick(family As String, size As String) As Timer
        ' It polls every 20 ms, faster than Modal's 200 ms timer, so the lists are filled before
        ' OK is pressed.
        Dim t As New Timer With {.Interval = 20, .Enabled = True}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   Dim l = d.Controls.OfType(Of ListBox)().ToList()
                                   ' Only a window titled "Font" with at least three list boxes
                                   ' qualifies; list 2 takes the family and list 0 the size.
                                   If d.Text <> "Font" Or l.Count < 3 Then Continue For
                                   l(2).SelectedItem = family : l(0).SelectedItem = size
                                   ' Stopping after the first fill keeps later ticks from setting
                                   ' the lists again.
                                   t.Stop()
                               Next
                           End Sub
        Return t
    End Function

    <Fact>
    Public Sub Title_fonts_go_to_their_labels_and_defaults_restore_them()
        Using f = Ui.Start()
            f.TabControl1.SelectedIndex = 1
            Using t = Pick("DejaVu Serif", "20")
                ' The font button opens exactly one dialog.
                Assert.Single(Ui.Modal(Sub() f.Butbt.PerformClick(), "ok"))
            End Using
            Assert.Equal({"DejaVu Serif", "20"}, {f.Labtnr.Font.Name, CStr(f.Labtnr.Font.Size)})
            Assert.StartsWith("[DejaVu Serif ] [20]", f.Labtxx.Text)
            Using t = Pick("DejaVu Serif", "14")
                Ui.Modal(Sub() f.Butbt1.PerformClick(), "ok")
            End Using
            Assert.Equal({"DejaVu Serif", "14"}, {f.Labt1nr.Font.Name, CStr(f.Labt1nr.Font.Size)})
            ' Butzh opens one dialog, which is cancelled.
            Assert.Single(Ui.Modal(Sub() f.Butzh.PerformClick(), "cancel"))
            f.Butmr.PerformClick()
            ' The defaults are 18 and 12 points.
            Assert.Equal({18.0F, 12.0F}, {f.Labtnr.Font.Size, f.Labt1nr.Font.Size})
            Assert.NotEqual("DejaVu Serif", f.Labtnr.Font.Name)
        End Using
    End Sub

    <Fact>
    Public Sub Hidden_titles_lock_their_font_buttons_and_subtitle_takes_the_date()
        Using f = Ui.Start()
            f.Chebt1.Checked = False
            Assert.False(f.Butbt.Enabled OrElse f.Labtxx.Enabled)
            Assert.True(f.Butbt1.Enabled AndAlso f.Labtxx1.Enabled)
            f.Chebt2.Checked = False
            Assert.False(f.Butbt1.Enabled OrElse f.Labtxx1.Enabled)
            f.Chebt1.Checked = True
            Assert.True(f.Butbt.Enabled AndAlso f.Labtxx.Enabled)
            f.Texhym.Text = "年会" : f.Texfbt.Text = "秘书处"
            f.TabControl1.SelectedIndex = 1
            Assert.Equal({"年会", "秘书处"}, {f.Labtnr.Text, f.Labt1nr.Text})
            f.Chetime.Checked = True
            Assert.Equal("秘书处 " & Format(Now, "yyyy年M月d日"), f.Labt1nr.Text)
            f.Chetime.Checked = False
            Assert.Equal("秘书处", f.Labt1nr.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Sizes_count_once_the_tab_is_left_and_defaults_restore_them()
        Using f = Ui.Start()
            f.TabControl1.SelectedIndex = 1
            f.Texh.Text = "50" : f.Texw.Text = "60" : f.Texju1.Text = "100" : f.Texju2.Text = "90" : f.Texju3.Text = "70"
            ' While the tab is open, h keeps its earlier value of 26 despite the new text.
            Assert.Equal(26, Fld(f, "h"))
            f.TabControl1.SelectedIndex = 0
            Assert.Equal({50, 60}, {Fld(f, "h"), Fld(f, "w")})
            Assert.Equal({100.0F, 90.0F, 70.0F}, {Fld(f, "bth"), Fld(f, "bt1h"), Fld(f, "bttozs")})
            f.TabControl1.SelectedIndex = 1
            f.Chebt2.Checked = False
            f.Butmr.PerformClick()
            ' Butmr also checks Chebt2 again and turns its font button back on.
            Assert.Equal({"26", "43", "80", "80", "60"}, {f.Texh.Text, f.Texw.Text, f.Texju1.Text, f.Texju2.Text, f.Texju3.Text})
            Assert.Equal({26, 43}, {Fld(f, "h"), Fld(f, "w")})
            Assert.True(f.Chebt2.Checked AndAlso f.Butbt1.Enabled)
        End Using
    End Sub

End Class
