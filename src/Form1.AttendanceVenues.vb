' Keeps two kinds of records in an OleDb database through ClassDB. Attendance lists go in cxtable,
' one row per meeting name, holding two comma-joined strings: names and seat counts. Venues go in
' hctable as comma-joined row numbers, seats per row and checked empty seats, plus one-letter
' codes for seat order and seating mode. Checx and Checx1 hold an attendance list in parallel,
' index for index, while Grid3 and Chegzw hold the venue layout being edited. Save handlers join
' control contents into strings for an insert or update, loaders split them back, and adcx and
' adhc refill the name combo boxes after changes.
Imports FlexCell
Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies the chosen attendee into the edit fields: its seat count from Checx1 at the same
    ''' index, its 1-based position, and a "position/total" label.
    ''' </summary>
    Private Sub Checx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checx.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, and indexing Checx1 with it would
        ' throw.
        If Checx.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' itmix is a form-level field, so the selected index stays visible to other handlers after
        ' this one returns.
        itmix = Checx.SelectedIndex
        Try
        Catch ex As Exception

        End Try
        If Checx.SelectedIndex > -1 Then
            Texzws.Text = Checx1.Items(Checx.SelectedIndex)

        End If

        Texzw1.Text = Checx.SelectedIndex + 1
        Texzw2.Text = Checx.SelectedIndex + 1
        Labidex.Text = "当前座序" & Checx.SelectedIndex + 1 & "/" & Checx.Items.Count

        Dim tx As String = Checx.Items(itmix)
        ' A seat count above 1 marks the entry as a unit (Raddw/Texdw), otherwise a person
        ' (Radxm/Texxm); for example "3" picks Raddw. Val gives 0 for non-numeric text, so such
        ' entries take the person branch.
        If Val(Checx1.Items(Checx.SelectedIndex)) > 1 Then
            Raddw.Checked = True
            Texdw.Text = tx
        Else
            Radxm.Checked = True
            Texxm.Text = tx
        End If


    End Sub

    ''' <summary>
    ''' Sums the seat counts in Checx1 through late-bound conversion of each item. For counts 1, 3
    ''' and 2 the caption ends in "3/6". A non-numeric item throws and the Catch leaves the caption
    ''' unchanged.
    ''' </summary>
    Private Sub itecont()
        Try
            Dim ccd As Integer
            For Each itm As Object In Checx1.Items
                ccd = ccd + itm
            Next
            Me.GroupBox2.Text = "出席人员（出列本次会议的人员） 数：" & Checx.Items.Count & "/" & ccd

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Butadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butadd.Click
        MsgBox("软件还没注册，请您注册！" & vbCrLf & "联系方式QQ 10000000 邮箱：support@vendor.example")
    End Sub

    Private Sub Butsave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butsave1.Click
        If Checx.Items.Count < 1 Then
            Exit Sub
        End If
        Dim tx, tx1 As String
        tx = "" : tx1 = ""

        ' Both strings are built in the same order so that recx can split them back and pair names
        ' with counts by index. The loop leaves a trailing comma, which delast is given.
        For en As Integer = 0 To Checx.Items.Count - 1
            tx = tx & Checx.Items.Item(en) & ","
            tx1 = tx1 & Checx1.Items.Item(en) & ","
        Next
        tx = delast(tx, ",")
        tx1 = delast(tx1, ",")

        '写数据库
        If Radcxn.Checked Then
            ' The placeholder prompt text counts as no name.
            If Texccb.Text = "" Or Texccb.Text = "在此输入出席列表名以便保存" Then
                MsgBox("请输入出席列表名！")
                Texccb.Text = ""
                Texccb.Focus()
                Return
            End If
            ' The count query runs before the insert so that a meeting name already stored is
            ' reported instead of duplicated. Single quotes are doubled to stay inside the SQL
            ' literals.
            Dim sql As String = "select count(会议名) from cxtable where 会议名='" & Replace(Texccb.Text.Trim, "'", "''") & "'"
            Dim sqlinsert As String = "INSERT INTO cxtable (会议名,姓名,座数) VALUES ('" & Replace(Texccb.Text.Trim, "'", "''") & "','" & Replace(tx.Trim, "'", "''") & "','" & Replace(tx1.Trim, "'", "''") & "')"
            Dim gc As Integer = ClassDB.GetScalars(sql)
            Dim re As Integer
            If gc < 1 Then
                re = ClassDB.ExecuteNonQuery(sqlinsert)
                If re < 1 Then
                    MsgBox("保存失败！")
                    Return
                End If
                MsgBox("保存成功！")
                ' Reloads the combo boxes so the new list name can be chosen.
                adcx()

            Else
                MsgBox("保存中已有会议名：" & Texccb.Text.Trim)
            End If
        Else
            ' The update targets the name shown in Comcx, not Texccb. If that text matches no
            ' stored row, zero rows change and the save is reported as failed.
            Dim sqlupdata As String = "UPDATE cxtable SET 姓名='" & Replace(tx.Trim, "'", "''") & "',座数='" & Replace(tx1.Trim, "'", "''") & "' where 会议名='" & Replace(Comcx.Text.Trim, "'", "''") & "'"
            Dim re As Integer = ClassDB.ExecuteNonQuery(sqlupdata)
            If re < 1 Then
                MsgBox("保存失败！")
                Return
            End If
            MsgBox("保存成功！")
        End If

    End Sub

    ''' <summary>
    ''' Reloads both meeting-name combo boxes from cxtable and skips empty names. Each Text is also
    ''' cleared so that no stale name stays shown after the items are replaced.
    ''' </summary>
    Private Sub adcx()
        Dim sql As String = "select [会议名] from cxtable"

        Me.Comcx.Items.Clear()
        Me.Comcx.Text = ""

        Me.Comcx1.Items.Clear()
        Me.Comcx1.Text = ""


        Dim reader As OleDbDataReader = ClassDB.GetReader(sql)

        While reader.Read()
            Dim tx As String
            tx = reader.Item(0).ToString
            If tx <> "" Then
                Me.Comcx.Items.Add(tx)
                Me.Comcx1.Items.Add(tx)
            End If

        End While
        reader.Close()
    End Sub
    ''' <summary>
    ''' Comhc gets every venue name, while Comhc1 gets only venues whose 类型 column reads "1".
    ''' </summary>
    Private Sub adhc()
        Dim sql As String = "select [会场名],[类型] from hctable"

        Me.Comhc.Items.Clear()
        Me.Comhc.Text = ""

        Me.Comhc1.Items.Clear()
        Me.Comhc1.Text = ""


        Dim reader As OleDbDataReader = ClassDB.GetReader(sql)

        While reader.Read()
            Dim tx As String
            tx = reader.Item(0).ToString
            If tx <> "" Then
                Me.Comhc.Items.Add(tx)
                If reader.Item(1).ToString() = "1" Then
                    Me.Comhc1.Items.Add(tx)
                End If

            End If

        End While
        reader.Close()
    End Sub
    ''' <summary>
    ''' Loads the named attendance list into Checx and Checx1, adding every entry checked, then
    ''' refreshes the caption through itecont.
    ''' </summary>
    Private Sub recx(ByVal hym As String)
        Dim sql As String = "select [会议名],[姓名],[座数] from cxtable where 会议名='" & Replace(hym, "'", "''") & "'"
        Me.Checx.Items.Clear()
        Me.Checx1.Items.Clear()
        Dim rex As String = ""
        Dim big(), big1() As String
        Dim rex1 As String = ""
        Dim reader As OleDbDataReader = ClassDB.GetReader(sql)

        While reader.Read()
            If reader.Item(1).ToString() <> "" Then
                rex = reader.Item(1).ToString()
            End If

            If reader.Item(2).ToString() <> "" Then
                rex1 = reader.Item(2).ToString()
            End If
            ' Only the first matching row is used.
            Exit While
        End While
        reader.Close()
        ' With no matching row both strings stay empty, and Split returns one empty element, so
        ' one blank entry is added.
        big = rex.Split(",")
        big1 = rex1.Split(",")
        For ent As Integer = big.GetLowerBound(0) To big.GetUpperBound(0)
            Me.Checx.Items.Add(big(ent), True)
            Me.Checx1.Items.Add(big1(ent), True)
        Next
        itecont()

    End Sub

    ''' <summary>
    ''' Parses the same stored list as recx but into the tcx and tcx1 collections, leaving the
    ''' controls alone.
    ''' </summary>
    Private Sub recxt(ByVal hym As String)
        Dim sql As String = "select [会议名],[姓名],[座数] from cxtable where 会议名='" & Replace(hym, "'", "''") & "'"

        Dim rex As String = ""
        Dim big(), big1() As String
        Dim rex1 As String = ""
        Dim reader As OleDbDataReader = ClassDB.GetReader(sql)

        While reader.Read()
            If reader.Item(1).ToString() <> "" Then
                rex = reader.Item(1).ToString()
            End If

            If reader.Item(2).ToString() <> "" Then
                rex1 = reader.Item(2).ToString()
            End If
            Exit While
        End While
        reader.Close()
        tcxsum = 0
        big = rex.Split(",")
        big1 = rex1.Split(",")
        tcx.Clear()
        tcx1.Clear()
        For ent As Integer = big.GetLowerBound(0) To big.GetUpperBound(0)
            tcx.Add(big(ent))
            tcx1.Add(big1(ent))
        Next
        ' tcxsum counts entries, not seats: "A,B,C" gives 3 whatever the seat counts are.
        tcxsum = tcx.Count
    End Sub

    Private Sub Comcx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comcx.SelectedIndexChanged
        recx(Me.Comcx.Text)
    End Sub

    Private Sub Butdelcx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butdelcx.Click
        ' Deletes only after a Yes answer, and reloads the combo boxes only when at least one row
        ' was removed.
        If MsgBox("你确定要删除出席表 " & Me.Comcx.Text & " 吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim sql As String = "delete from cxtable where 会议名='" & Replace(Me.Comcx.Text, "'", "''") & "'"
            Dim re As Integer = ClassDB.ExecuteNonQuery(sql)
            If re < 1 Then
                MsgBox("删除失败！")
                Return
            Else
                adcx()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets up a venue grid with a header row and one data row. Columns 1 (rows) and 2 (seats) are
    ''' centred and edited through combo boxes.
    ''' </summary>
    Private Sub hcgrid(ByVal g As Grid)
        With g
            .Cols = 3
            .Rows = 2
            .Cell(0, 1).Text = "排数" : .Cell(0, 2).Text = "座数"
            For en As Integer = 1 To .Cols - 1
                .Column(en).Alignment = FlexCell.AlignmentEnum.CenterCenter
            Next
            .Column(1).CellType = FlexCell.CellTypeEnum.ComboBox : .Column(2).CellType = FlexCell.CellTypeEnum.ComboBox

        End With
    End Sub



    ''' <summary>
    ''' Every cell edit rebuilds Chegzw through ctzws(True), which clears any empty-seat checks made
    ''' before the edit.
    ''' </summary>
    Private Sub Grid3_CellChange(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles Grid3.CellChange
        ctzws(True)
    End Sub

    ''' <summary>
    ''' The choices are filled only when a dropdown opens: 1–80 for the row column and 1–50 for the
    ''' seat column.
    ''' </summary>
    Private Sub Grid3_ComboDropDown(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.ComboDropDownEventArgs) Handles Grid3.ComboDropDown
        If e.Col = 1 Then
            Dim ent As Integer
            Me.Grid3.ComboBox(1).Items.Clear()
            For ent = 1 To 80
                Me.Grid3.ComboBox(1).Items.Add(ent)
            Next
        End If
        If e.Col = 2 Then
            Dim ent As Integer
            Me.Grid3.ComboBox(2).Items.Clear()
            For ent = 1 To 50
                Me.Grid3.ComboBox(2).Items.Add(ent)
            Next
            ' Opening the seat dropdown copies column 0 into column 1 of the same row, so the row
            ' number follows the grid's own row label.
            Me.Grid3.Cell(Grid3.ActiveCell.Row, 1).Text = Me.Grid3.Cell(Grid3.ActiveCell.Row, 0).Text
        End If
    End Sub

    Private Sub Grid3_EnterRow(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.EnterRowEventArgs) Handles Grid3.EnterRow

    End Sub

    ''' <summary>
    ''' Adds a blank row when the last row is left, so there is always a free row to type into.
    ''' </summary>
    Private Sub Grid3_LeaveCell(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.LeaveCellEventArgs) Handles Grid3.LeaveCell
        If Grid3.ActiveCell.Row = Grid3.Rows - 1 Then
            Grid3.AddItem("", True)
        End If
    End Sub

    ''' <summary>
    ''' Totals the seats over rows whose row and seat cells are both filled. Rows of 10 and 12 seats
    ''' give "共22", and with nad True Chegzw is refilled with seats 1 to 22, all unchecked.
    ''' </summary>
    Private Sub ctzws(ByVal nad As Boolean)
        Try

            Dim bh, z4, bh3 As Integer
            bh = 0
            z4 = 0
            bh3 = 0

            With Grid3
                For en As Integer = 1 To .Rows - 1

                    If .Cell(en, 1).Text <> "" And .Cell(en, 2).Text <> "" Then
                        bh = .Cell(en, 1).Text
                        z4 = .Cell(en, 2).Text
                        bh3 = bh3 + z4
                    End If

                Next
            End With

            Me.GroupBox4.Text = "会场座位 共" & bh3
            ' With nad False the current Chegzw items and checks are kept; rehc relies on this
            ' after marking the stored empty seats.
            If Not nad Then Return
            Chegzw.Items.Clear()
            For et As Integer = 1 To bh3
                Chegzw.Items.Add(et)

            Next


        Catch ex As Exception

        End Try

    End Sub

    Private Sub Grid3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid3.Load

    End Sub

    ''' <summary>
    ''' With Radihcn checked the venue name comes from an InputBox, otherwise from Comhc; an empty
    ''' name ends the save.
    ''' </summary>
    Private Sub Butbchc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butbchc.Click
        Dim hcname As String = ""
        Dim sqlstr As String
        Dim pd As Integer, pdn As String
        If Radihcn.Checked Then
            hcname = InputBox("请输入会场会：")
            If hcname = "" Then
                Exit Sub
            End If
        Else
            hcname = Comhc.Text
            If hcname = "" Then
                Exit Sub
            End If
        End If


        Dim bhsj, zwsj, zwcx, kzw, rzw, hclx As String
        bhsj = "" : zwsj = "" : zwcx = "F" : kzw = "" : rzw = "H" : hclx = "-1"
        With Grid3
            For en As Integer = 1 To .Rows - 1

                If .Cell(en, 1).Text <> "" And .Cell(en, 2).Text <> "" Then
                    ' A filled row's number must equal its grid row index. For example, rows
                    ' labelled 1, 2, 4 stop at the third row.
                    If en <> .Cell(en, 1).Text Then
                        MsgBox("会场排号不连续，请重新设置！")
                        Return
                    End If
                End If

            Next


            For en As Integer = 1 To .Rows - 1

                If .Cell(en, 1).Text <> "" And .Cell(en, 2).Text <> "" Then

                    bhsj = bhsj & .Cell(en, 1).Text & ","
                    zwsj = zwsj & .Cell(en, 2).Text & ","
                End If

            Next

            ' Nothing is saved when no row has both cells filled.
            If bhsj = "" Then Return
            If zwsj = "" Then Return
            bhsj = delast(bhsj, ",") : zwsj = delast(zwsj, ",")
            '开始计算座位
            For Each itm As Object In Chegzw.CheckedItems
                kzw = kzw & itm & ","

            Next
            If kzw <> "" Then
                kzw = delast(kzw, ",")
            Else
                kzw = "G"
            End If

            ' The Checr box and the left/right choice combine into four codes, A to D, which rehc
            ' maps back to the same controls.
            If Not Checr.Checked Then
                If Radileft.Checked Then
                    zwcx = "A"
                Else
                    zwcx = "B"
                End If

            Else
                If Radileft.Checked Then
                    zwcx = "C"
                Else
                    zwcx = "D"
                End If

            End If

            ' If no Radirz option is checked, rzw stays "H", and rehc then checks none of them.
            If Radirz1.Checked Then
                rzw = "A"
            End If

            If Radirz2.Checked Then
                rzw = "B"
            End If
            If Radirz3.Checked Then
                rzw = "C"
            End If
            ' The combo index is stored as text, and it is -1 when nothing is selected.
            hclx = Comhclx.SelectedIndex

            pd = 0
            pdn = "select count(会场名) from hctable where 会场名='" & Replace(hcname.Trim, "'", "''") & "'"
            sqlstr = "INSERT INTO hctable (会场名,排数,座数,空座,座序,入座,类型) VALUES ('" & Replace(hcname.Trim, "'", "''") & _
            "','" & Replace(bhsj.Trim, "'", "''") & _
            "','" & Replace(zwsj.Trim, "'", "''") & _
            "','" & Replace(kzw.Trim, "'", "''") & _
            "','" & zwcx.Trim & _
            "','" & rzw.Trim & _
            "','" & hclx.Trim & "')"

            Try
                ' In update mode pd stays 0, so the update always runs. The duplicate-name check
                ' applies only to inserts.
                If Radihc.Checked Then
                    sqlstr = "UPDATE hctable SET 排数='" & Replace(bhsj.Trim, "'", "''") & _
                    "',座数='" & Replace(zwsj.Trim, "'", "''") & _
                    "',空座='" & Replace(kzw.Trim, "'", "''") & _
                    "',座序='" & zwcx.Trim & _
                    "',入座='" & rzw.Trim & _
                    "',类型='" & hclx.Trim & "' where 会场名='" & Replace(hcname.Trim, "'", "''") & "'"

                Else
                    pd = ClassDB.GetScalars(pdn)
                End If

                If pd < 1 Then


                    Dim re As Integer
                    re = ClassDB.ExecuteNonQuery(sqlstr)
                    If re < 1 Then
                        MsgBox("保存失败！")
                        Return
                    Else
                        ' Reloads the venue combo boxes after a successful save.
                        adhc()
                    End If
                Else
                    MsgBox("保存中已有会场名：" & hcname)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try


        End With

    End Sub

    ''' <summary>
    ''' Loads the first matching venue row and rebuilds Grid3, Chegzw and the seat-order and seating
    ''' controls from its stored strings.
    ''' </summary>
    Private Sub rehc(ByVal hcm As String)
        Dim bhs As Integer
        Dim sql As String = "select [会场名],[排数],[座数],[座序],[空座],[入座],[类型] from hctable where 会场名='" & Replace(hcm, "'", "''") & "'"
        Dim bh, zw, zx, kz, rz, lx As String
        bh = "" : zw = "" : zx = "" : kz = "" : rz = "" : lx = ""
        Dim reader As OleDbDataReader = ClassDB.GetReader(sql)

        While reader.Read()
            If reader.Item(1).ToString() <> "" Then
                bh = reader.Item(1).ToString()
            End If


            If reader.Item(2).ToString() <> "" Then
                zw = reader.Item(2).ToString()
            End If

            If reader.Item(3).ToString() <> "" Then
                zx = reader.Item(3).ToString()
            End If

            If reader.Item(4).ToString() <> "" Then
                kz = reader.Item(4).ToString()
            End If

            If reader.Item(5).ToString() <> "" Then
                rz = reader.Item(5).ToString()
            End If

            If reader.Item(6).ToString() <> "" Then
                lx = reader.Item(6).ToString()
            End If


            Exit While
        End While
        reader.Close()
        bhs = 0
        Dim bha(), zwa() As String
        bha = bh.Split(",") : zwa = zw.Split(",")
        Dim kzwa() As String
        ' "G" or an empty value means no seat list to split.
        If kz <> "G" And kz <> "" Then
            kzwa = kz.Split(",")
        End If

        With Me.Grid3
            ' Keeps only the header row before the stored rows are added. Redraw is turned off
            ' during the bulk add and restored with a Refresh.
            .Rows = 1
            .AutoRedraw = False
            For en As Integer = bha.GetLowerBound(0) To bha.GetUpperBound(0)
                .AddItem(bha(en) + vbTab + zwa(en), True)
                ' The running sum of seats per row sets how many seats Chegzw will list.
                bhs = bhs + zwa(en)
            Next
            .AutoRedraw = True
            .Refresh()
        End With

        Me.Chegzw.Items.Clear()
        For et As Integer = 1 To bhs
            If kz <> "G" Then

                ' Seats are compared as strings through CStr. With kz "3,7", only seats 3 and 7
                ' are checked.
                If kzwa.Contains(CStr(et)) Then
                    Me.Chegzw.Items.Add(et, True)
                Else
                    Me.Chegzw.Items.Add(et, False)
                End If
            Else
                Me.Chegzw.Items.Add(et, False)
            End If
        Next

        ' Turns the stored seat-order code back into the left/right choice and the Checr state,
        ' the reverse of the mapping in Butbchc.
        If zx = "A" Then
            Me.Radileft.Checked = True
            Me.Checr.Checked = False
        End If
        If zx = "B" Then
            Me.Radiright.Checked = True
            Me.Checr.Checked = False
        End If
        If zx = "C" Then
            Me.Radileft.Checked = True
            Me.Checr.Checked = True
        End If
        If zx = "D" Then
            Me.Radiright.Checked = True
            Me.Checr.Checked = True
        End If

        If rz = "A" Then
            Me.Radirz1.Checked = True
        End If
        If rz = "B" Then
            Me.Radirz2.Checked = True
        End If
        If rz = "C" Then
            Me.Radirz3.Checked = True
        End If
        ' Val turns a stored empty type into index 0.
        Me.Comhclx.SelectedIndex = Val(lx)


        ' Passes False so the caption is updated while the empty-seat checks set above are kept.
        ctzws(False)
    End Sub




End Class
