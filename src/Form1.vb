' Windows form code that loads people records from the chtable table into Grid2, filters them by a
' chosen column and value, and keeps an attendance list in Checx whose entries are paired by index
' with Checx1. Comxm picks the filter column, and its first entry reloads the unfiltered query
' sqlch. For any other column, its handler fills Comvul with that column's distinct values, and
' picking a value rebuilds the query and rebinds Grid2 through chtable. Context-menu handlers edit
' the attendance list: the move and clear-all commands change Checx and Checx1 together so paired
' positions stay aligned. Button1 lays out Grid1 as a fixed, numbered block of cells.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Butzhc As System.Windows.Forms.Button
    Friend WithEvents Buthelp As System.Windows.Forms.Button
    Friend WithEvents Butabout As System.Windows.Forms.Button
    Friend WithEvents Radcxo As System.Windows.Forms.RadioButton
    Friend WithEvents Radcxn As System.Windows.Forms.RadioButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Chezdw As System.Windows.Forms.CheckBox
    Friend WithEvents nudzdw As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudjg As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Labexpl As System.Windows.Forms.Label
    Friend WithEvents Butexop As System.Windows.Forms.Button
    Friend WithEvents Butexfh As System.Windows.Forms.Button
    Friend WithEvents Radex As System.Windows.Forms.RadioButton
    Friend WithEvents Radac As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Labidex As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Chepl As System.Windows.Forms.CheckBox
    Friend WithEvents Texzw2 As System.Windows.Forms.TextBox
    Friend WithEvents Texzw1 As System.Windows.Forms.TextBox
    Friend WithEvents Butzwok As System.Windows.Forms.Button
    Friend WithEvents Cheztatuo As System.Windows.Forms.CheckBox
    Friend WithEvents Chexcel As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Chelh As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Grid4 As FlexCell.Grid

    ''' <summary>
    ''' Builds Grid1 as 5 rows by 18 columns of cells 80 wide and 40 high, hiding the header row and
    ''' column by giving them zero size. The grid is then sized to fit exactly: width 18 × 80 = 1440
    ''' and height 40 × 5 = 200.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer = 0
        Dim cw As Integer = 80
        Dim cl As Integer = 18 '列数
        Dim ah As Integer = 40 '行高
        Dim rw As Integer = 5 '行数
        Grid1.Cols = cl + 1
        Grid1.Rows = rw + 1
        Grid1.Column(0).Width = 0
        Grid1.Row(0).Height = 0
        Grid1.DefaultRowHeight = ah
        Dim rc As Integer
        For rc = 1 To Grid1.Cols - 1
            Grid1.Column(rc).Width = cw
            Grid1.Column(rc).Alignment = FlexCell.AlignmentEnum.CenterCenter
            ' i sums the visible column widths, so after the loop it holds the total width given
            ' to the grid.
            i = i + cw
        Next
        Grid1.Width = i
        ' Rows - 1 leaves out the hidden header row, whose height is 0.
        Grid1.Height = ah * (Grid1.Rows - 1)
        Dim io As Integer = 0
        For ro As Integer = 1 To Grid1.Rows - 1
            For co As Integer = 1 To Grid1.Cols - 1

                ' Cells are numbered row by row: row 1 holds 1 to 18, row 2 starts at 19, and the
                ' last cell of row 5 holds 90.
                io = io + 1
                Grid1.Cell(ro, co).WrapText = True
                Grid1.Cell(ro, co).Text = io & vbCrLf & "AAA"

            Next
        Next

    End Sub

    ''' <summary>
    ''' Control states are set before the loading calls, so the controls tied to Radex and the
    ''' Comyy/Comvul pickers start disabled while Radac is selected.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception ends the rest of this setup without a message, including adding the exdata
        ' columns. adbt runs either way.
        Try
            ' Setting SelectedIndex to 0 on an empty combo box throws, so the count is checked
            ' first.
            If Comyy.Items.Count > 0 Then Comyy.SelectedIndex = 0
            Radxm.Checked = True
            Radac.Checked = True
            Radex.Checked = False
            Butexfh.Enabled = False
            Label10.Enabled = False
            Comyy.Enabled = False
            Butexop.Enabled = False
            Labexpl.Enabled = False
            Chepl.Checked = False
            Texzw1.Enabled = False
            Texzw2.Enabled = False
            Label20.Enabled = False
            adcx()
            adhc()
            hcgrid(Grid3)
            Radihc.Checked = True
            Radileft.Checked = True
            Radirz1.Checked = True
            Radcxo.Checked = True
            Texccb.Enabled = False
            Comhclx.Items.Clear()
            ' These are the two venue types, the audience seating area and the podium; index 0
            ' makes the audience area the default.
            Comhclx.Items.Add("台下会场")
            Comhclx.Items.Add("主席台")
            Comhclx.SelectedIndex = 0
            Labrs.Text = ""
            Labtsum.Text = ""
            adset()
            adxm()
            readsz()
            ' exdata receives its schema here: the xh, rw, cw and sz columns hold integers, and xm
            ' and fn hold strings.
            With exdata
                .Columns.Add("xh", GetType(Integer))
                .Columns.Add("xm", GetType(String))
                .Columns.Add("rw", GetType(Integer))
                .Columns.Add("cw", GetType(Integer))
                .Columns.Add("fn", GetType(String))
                .Columns.Add("sz", GetType(Integer))
            End With
        Catch ex As Exception
        End Try
        adbt()
    End Sub

    Private Sub Butsave_Click(sender As Object, e As EventArgs) Handles Butsave.Click
        ' Saving goes through ClassDB.upset on a new instance, and no form values are passed to
        ' it.
        Dim CDB As New ClassDB
        CDB.upset()
    End Sub

    Private Sub Butdel_Click(sender As Object, e As EventArgs) Handles Butdel.Click
        ' Row 0 of Grid2 is the header, so grid row r maps to list index r - 1. With no data row
        ' the header stays active and there is nothing to delete.
        If Grid2.ActiveCell.Row < 1 Then Exit Sub
        ' The row is removed through the grid's ListManager, so the change is made to the bound
        ' list rather than to grid cells alone.
        Grid2.ListManager.RemoveAt(Grid2.ActiveCell.Row - 1)
    End Sub

    Private Sub Comxm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comxm.SelectedIndexChanged
        ' Index 0 means no filter column, so the full list from sqlch is reloaded and the value
        ' pickers are disabled.
        If Comxm.SelectedIndex = 0 Then
            chtable(sqlch)
            Comyy.Enabled = False
            Comvul.Enabled = False
            Exit Sub
        Else
            Comyy.Enabled = True
            Comvul.Enabled = True
        End If

        Dim rea As OleDbDataReader
        ' The column name comes from the combo text and is wrapped in brackets so names written in
        ' Chinese characters work as identifiers.
        Dim sela As String = "select DISTINCT[" & Comxm.Text.Trim & "] from chtable"
        rea = ClassDB.GetReader(sela)
        Comvul.Text = ""
        Comvul.Items.Clear()
        While rea.Read()
            ' DBNull.ToString returns an empty string, so NULL values are skipped along with empty
            ' ones.
            If rea(0).ToString <> "" Then Comvul.Items.Add(rea(0).ToString)
        End While
        rea.Close()
    End Sub
    ''' <summary>
    ''' Runs a query and binds the result to Grid2. The widths assume the six-column layout the
    ''' queries select: column 0 is the row header, and column 1 (id) is hidden with width 0. On
    ''' error a message is shown and the grid keeps its previous binding.
    ''' </summary>
    Private Sub chtable(ByVal s As String)
        Dim dta As DataTable

        Try
            dta = ClassDB.GetDataSet(s)
            Grid2.SetDataBinding(dta)
            With Grid2
                .Column(0).Width = 30
                .Column(1).Width = 0
                .Column(2).Width = 60
                .Column(3).Width = 120
                .Column(4).Width = 60
                .Column(5).Width = 70
                .Column(6).Width = 60
                ' Centering starts at column 2, which skips the row header and the hidden id
                ' column.
                For i As Integer = 2 To .Cols - 1
                    .Column(i).Alignment = FlexCell.AlignmentEnum.CenterCenter
                Next
            End With
            ' Every reload resets Comyy to its first entry.
            If Comyy.Items.Count > 0 Then Comyy.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Comvul_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Comvul.SelectedIndexChanged
        If Comvul.Text = "" Then Exit Sub
        ' Single quotes in the value are doubled for the SQL literal; for example a'b becomes
        ' 'a''b'.
        Dim sql As String = "select [id],[姓名],[单位],[级别],[职务],[级别号] from chtable where " & Comxm.Text.Trim & "='" & Replace(Comvul.Text.Trim, "'", "''") & "'"
        ' 级别号 is compared as a number: Val("12") gives 12, and text that does not start with a
        ' digit gives 0.
        If Comxm.Text.Trim = "级别号" Then
            sql = "select [id],[姓名],[单位],[级别],[职务],[级别号] from chtable where " & Comxm.Text.Trim & "=" & Val(Comvul.Text.Trim)
        End If
        Try
            chtable(sql)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ContextMenuStrip1_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip1.Click

    End Sub


    ''' <summary>
    ''' Replaces entry itmix of Checx with the text of whichever of name, post or unit is selected.
    ''' An empty text leaves the list unchanged.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim buid As String = ""
        If Radxm.Checked Then buid = Texxm.Text
        If Radzw.Checked Then buid = Texzw.Text
        If Raddw.Checked Then buid = Texdw.Text
        If buid = "" Then Exit Sub
        Checx.Items(itmix) = buid
    End Sub

    Private Sub menadd_Click(sender As Object, e As EventArgs) Handles menadd.Click
        MsgBox("软件还没注册，请您注册！" & Chr(13) & Chr(10) & "联系方式QQ 100000001 邮箱：support@mail.example")
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        If Checx.SelectedIndex > -1 Then
            Checx.Items.RemoveAt(Checx.SelectedIndex)
            ' itecont is called after every removal, as it is after a clear-all.
            itecont()
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected entry up one place by swapping it with its upper neighbour in both lists,
    ''' then reselects it. Index 0 has no upper neighbour, so nothing happens for it.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim te As String = ""
        Dim te1 As String = ""
        Dim ch As Integer = -1
        If Checx.SelectedIndex > 0 Then
            te = Checx.Items(Checx.SelectedIndex).ToString
            Checx.Items(Checx.SelectedIndex) = Checx.Items(Checx.SelectedIndex - 1)
            Checx.Items(Checx.SelectedIndex - 1) = te
            ch = Checx.SelectedIndex - 1
            te1 = Checx1.Items(Checx.SelectedIndex).ToString
            Checx1.Items(Checx.SelectedIndex) = Checx1.Items(Checx.SelectedIndex - 1)
            Checx1.Items(Checx.SelectedIndex - 1) = te1
            Checx.SelectedIndex = ch
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected entry down one place. The last index has nothing below it, so nothing
    ''' happens for it.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim te As String = ""
        Dim te1 As String = ""
        Dim ch As Integer = -1
        If Checx.SelectedIndex < 0 Then Exit Sub
        If Checx.SelectedIndex < Checx.Items.Count - 1 Then
            te = Checx.Items(Checx.SelectedIndex).ToString
            Checx.Items(Checx.SelectedIndex) = Checx.Items(Checx.SelectedIndex + 1)
            Checx.Items(Checx.SelectedIndex + 1) = te
            ch = Checx.SelectedIndex + 1
            te1 = Checx1.Items(Checx.SelectedIndex).ToString
            Checx1.Items(Checx.SelectedIndex) = Checx1.Items(Checx.SelectedIndex + 1)
            Checx1.Items(Checx.SelectedIndex + 1) = te1
            Checx.SelectedIndex = ch
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected entry to a position the user types, counted from 1, by swapping it one
    ''' step at a time so the entries in between shift by one place.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        Dim st As Integer = Checx.SelectedIndex
        Dim cc As Integer = 0
        Dim a As Integer = -1
        Dim tx As String = ""
        Dim ts As String = ""
        Dim sy As Integer = 0
        If st < 0 Then Exit Sub
        tx = "当前[" & Checx.SelectedItem.ToString & "]序号是：" & st + 1 & " 你想将移动到第：" & vbCrLf & vbCrLf & "请在下面输入[1-" & Checx.Items.Count & "]之间的数字"
        ts = InputBox(tx, "请输入")
        If ts = "" Then Exit Sub
        ' Val turns any non-numeric input into 0, which the range check below rejects; the typed
        ' number is converted to a 0-based index afterwards.
        a = CInt(Val(ts))
        If a < 1 Or a > Checx.Items.Count Then
            MsgBox("请在下面输入[1-" & Checx.Items.Count & "]之间的数字")
            Exit Sub
        End If
        a = a - 1
        If a = st Then Exit Sub
        ' sy is the step direction: -1 moves toward the top and 1 toward the bottom.
        If st > a Then sy = -1 Else sy = 1
        cc = st
        ' Example: with st = 4 and input 2, a = 1 and sy = -1. The loop swaps indexes 4 and 3,
        ' then 3 and 2, then 2 and 1, and exits at i = 1 with cc = 1.
        For i As Integer = st To a Step sy
            If i = a Then Exit For
            Dim best As String = ""
            Dim best1 As String = ""
            best = Checx.Items(cc).ToString
            ' This bound stops a swap from reaching past either end of the list.
            If cc + sy < 0 Or cc + sy > Checx.Items.Count - 1 Then Exit For
            Checx.Items(cc) = Checx.Items(cc + sy)
            Checx.Items(cc + sy) = best
            best1 = Checx1.Items(cc).ToString
            Checx1.Items(cc) = Checx1.Items(cc + sy)
            Checx1.Items(cc + sy) = best1
            cc = cc + sy
        Next
        ' cc ends on the entry's new index, so the moved entry stays selected.
        Checx.SelectedIndex = cc
    End Sub

    Private Sub Checx_MouseUp(sender As Object, e As MouseEventArgs) Handles Checx.MouseUp
        ' On a right-click, the four entry commands are enabled only when an entry is selected.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Checx.SelectedIndex > -1 Then
                ToolStripMenuItem1.Enabled = True
                ToolStripMenuItem2.Enabled = True
                ToolStripMenuItem3.Enabled = True
                ToolStripMenuItem4.Enabled = True
            Else
                ToolStripMenuItem1.Enabled = False
                ToolStripMenuItem2.Enabled = False
                ToolStripMenuItem3.Enabled = False
                ToolStripMenuItem4.Enabled = False
            End If
        End If

    End Sub

    Private Sub Grid2_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Each right-click re-evaluates the menu: add needs a non-empty active cell,
            ' select-all needs at least one data row below the header, and paste needs text on the
            ' clipboard.
            If Grid2.ActiveCell.Text <> "" Then menadd.Enabled = True Else menadd.Enabled = False
            If Grid2.Rows > 1 Then Menuall.Enabled = True Else Menuall.Enabled = False
            If My.Computer.Clipboard.GetText <> "" Then Menupos.Enabled = True Else Menupos.Enabled = False

        End If
    End Sub

    Private Sub Menuall_Click(sender As Object, e As EventArgs) Handles Menuall.Click
        MsgBox("软件还没注册，请您注册！" & Chr(13) & Chr(10) & "联系方式QQ 100000001 邮箱：support@mail.example")
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' MsgBox returns the clicked button; only Yes clears both lists together and then calls
        ' itecont.
        Dim b As Integer = MsgBox("你想删除全部出席吗？", vbYesNo)
        If b = vbYes Then
            Checx.Items.Clear()
            Checx1.Items.Clear()
            itecont()
        End If
    End Sub

    Private Sub Menupos_Click(sender As Object, e As EventArgs) Handles Menupos.Click
        ' Overwrites the active Grid2 cell with the clipboard text. The Grid2 right-click handler
        ' enables this command only when the clipboard holds text.
        Grid2.ActiveCell.Text = My.Computer.Clipboard.GetText
    End Sub

    Private Sub Radxm_CheckedChanged(sender As Object, e As EventArgs) Handles Radxm.CheckedChanged, Radzw.CheckedChanged

    End Sub


End Class
