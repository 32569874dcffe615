Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Const lxfs As String = "联系方式QQ 100000001 邮箱：support@mail.example"

    ''' <summary>
    ''' Removes one trailing copy of d from s when s ends with it, so s = "a,b," and d = "," give
    ''' "a,b"; a string that does not end with d comes back unchanged.
    ''' </summary>
    Function delast(ByVal s As String, ByVal d As String) As String
        If s.EndsWith(d) Then Return s.Substring(0, s.Length - d.Length)
        Return s
    End Function

    Sub admrset()
        ' Points every working font, brush and size back at its mr field. Fonts and brushes are
        ' reference types, so afterwards both fields share the same object. jg has no mr copy and
        ' is not reset.
        fm = mrfm : fh = mrfh : fhx = mrfhx
        b = mrb : b1 = mrb1 : b2 = mrb2
        fbti = mrfbti : fbti1 = mrfbti1 : bbti = mrbbti : bbti1 = mrbbti1
        w = mrw : h = mrh : bth = mrbth : bt1h = mrbt1h : bttozs = mrbttozs
    End Sub

    Sub readsz()
        ' Val gives 0 when a box does not start with a number. h and w are Integer, so a Double
        ' such as 26.6 is rounded to 27. bth, bt1h and bttozs are Single and keep the fraction.
        h = Val(Texh.Text) : w = Val(Texw.Text)
        bth = Val(Texju1.Text) : bt1h = Val(Texju2.Text) : bttozs = Val(Texju3.Text)
    End Sub

    ' Fills Comxm with the filter fields, as adcx and adhc fill Comcx and Comhc.
    Sub adxm()
        ' Clearing first stops repeated calls from adding the six entries twice.
        Comxm.Items.Clear()
        Comxm.Items.AddRange(New Object() {"全部", "姓名", "单位", "级别", "职务", "级别号"})
        ' Index 0 loads the whole table into Grid2 through Comxm_SelectedIndexChanged (chtable(sqlch)).
        Comxm.SelectedIndex = 0
    End Sub

    ' Shows the title (Labtnr) and subtitle (Labt1nr) as the chart prints them.
    Sub adbt()
        Labtnr.Text = Texhym.Text
        ' The labels take the working title font and brush colour, so they preview the chart text
        ' after btzt or admrset.
        Labtnr.Font = fbti : Labtnr.ForeColor = bbti.Color
        Labt1nr.Text = Texfbt.Text
        ' With Chetime checked, today's date in the 年/月/日 form is added after a space. It replaces
        ' the plain subtitle set just above.
        If Chetime.Checked Then Labt1nr.Text = Texfbt.Text & " " & Format(Now, "yyyy年M月d日")
        Labt1nr.Font = fbti1 : Labt1nr.ForeColor = bbti1.Color
    End Sub

    ' Title font dialog: the font into f, its colour into br, both shown on lab and the title labels.
    Private Sub btzt(ByRef f As Font, ByRef br As SolidBrush, ByVal lab As Label)
        FD1.Font = f : FD1.Color = br.Color : FD1.ShowColor = True
        ' Cancelling the dialog leaves the field, the label and the preview as they were.
        If FD1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' f and br are ByRef, so these assignments replace the caller's field itself, such as fbti
        ' or bbti. A new brush is made rather than the old one's colour being changed.
        f = FD1.Font : br = New SolidBrush(FD1.Color)
        lab.Text = "[" & f.Name & " ] [" & f.Size.ToString & "] [" & FD1.Color.Name & "]"
        lab.Font = f : lab.ForeColor = FD1.Color
        adbt()
    End Sub

    Private Sub Butbt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butbt.Click
        btzt(fbti, bbti, Labtxx)
    End Sub

    Private Sub Butbt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butbt1.Click
        btzt(fbti1, bbti1, Labtxx1)
    End Sub

    Private Sub Butmr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butmr.Click
        ' adbt runs afterwards so the title labels show whatever adset leaves in the working
        ' fields.
        adset()
        adbt()
    End Sub

    Private Sub Chebt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chebt1.CheckedChanged, Chebt2.CheckedChanged, Chetime.CheckedChanged
        ' Each title button and its description label are enabled with their check box. adbt runs
        ' again because Chetime changes the subtitle text.
        Butbt.Enabled = Chebt1.Checked : Labtxx.Enabled = Chebt1.Checked
        Butbt1.Enabled = Chebt2.Checked : Labtxx1.Enabled = Chebt2.Checked
        adbt()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Switching tabs copies the size boxes into the working fields before the preview. Values
        ' typed on the settings tab take effect without a separate apply step.
        readsz()
        adbt()
    End Sub

    Private Sub Butzwok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butzwok.Click
        Dim n As Integer = Val(Texzws.Text)
        ' An empty or non-numeric seat count gives 0 through Val and stops here.
        If n < 1 Then Exit Sub
        If Chepl.Checked Then
            Dim a As Integer = Val(Texzw1.Text)
            Dim z As Integer = Val(Texzw2.Text)
            ' The boxes are 1-based and the list is 0-based. For example, a = 2 and z = 4 set
            ' Checx1 items 1, 2 and 3. Reversed or out-of-range bounds change nothing.
            If a < 1 Or a > z Or z > Checx1.Items.Count Then Exit Sub
            For i As Integer = a - 1 To z - 1
                Checx1.Items(i) = n
            Next
        Else
            ' Checx's selected index is used on Checx1, so the two lists are read as parallel,
            ' index for index.
            If Checx.SelectedIndex < 0 Then Exit Sub
            Checx1.Items(Checx.SelectedIndex) = n
        End If
        itecont()
    End Sub

    Private Sub Chepl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chepl.CheckedChanged
        Texzw1.Enabled = Chepl.Checked : Texzw2.Enabled = Chepl.Checked : Label20.Enabled = Chepl.Checked
    End Sub

    Private Sub Radcxn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radcxn.CheckedChanged
        Texccb.Enabled = Radcxn.Checked
    End Sub

    Private Sub ContextMenuStrip2_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening
        ' An empty list keeps the menu closed. Otherwise the four item commands are enabled only
        ' while an entry is selected.
        If Checx.Items.Count < 1 Then e.Cancel = True : Exit Sub
        Dim f As Boolean = Checx.SelectedIndex > -1
        ToolStripMenuItem1.Enabled = f : ToolStripMenuItem2.Enabled = f
        ToolStripMenuItem5.Enabled = f : ToolStripMenuItem3.Enabled = f
    End Sub

    Private Sub Grid2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid2.MouseUp
        ' Columns 1 to 6 are id, 姓名, 单位, 级别, 职务, 级别号; other data (an Excel sheet) may have fewer.
        Dim r As Integer = Grid2.ActiveCell.Row
        ' Row 0 is the header. Column 6 (级别号) is not copied; only name, unit, level and post fill
        ' the edit boxes.
        If r < 1 Or Grid2.Cols < 7 Then Exit Sub
        Texxm.Text = Grid2.Cell(r, 2).Text
        Texdw.Text = Grid2.Cell(r, 3).Text
        Combjb.Text = Grid2.Cell(r, 4).Text
        Texzw.Text = Grid2.Cell(r, 5).Text
    End Sub

    Private Sub Butabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butabout.Click
        MsgBox("开会排座" & vbCrLf & lxfs)
    End Sub

    Private Sub Buthelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buthelp.Click
        MsgBox("1. 出席人员：选择已有出席列表或添加人员，设置座数后保存出席；" & vbCrLf & _
               "2. 会场：新建或选择会场，设置排数、座数和空座后保存会场；" & vbCrLf & _
               "3. 设置：调整字体、标题和座位大小；" & vbCrLf & _
               "4. 点击安排入座，预览并打印；勾选生成Excel可另存为Excel。")
    End Sub

    Private Sub Butzhc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butzhc.Click
        MsgBox("软件还没注册，请您注册！" & Chr(13) & Chr(10) & lxfs)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Process.Start("xdg-open", "http://mail.example")
    End Sub

End Class
