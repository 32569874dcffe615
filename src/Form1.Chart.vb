' Loads a venue's seating layout from the hctable table into form state, deletes venues on
' request, and prints up to two seating charts on one page. rehct reads one venue row and fills
' the row array thc, the totals tpais and tzws, the empty-seat list tgzw and the direction flags.
' The first chart in the print handler is drawn from that state together with tcx and tcx1. The
' second chart is built from Grid3, the radio buttons and the Checx, Checx1 and Chegzw lists. Both
' charts place each row's seats from the centre outward, alternating sides, and fill them with
' names in list order. When Chexcel is checked, each printed seat of the second chart is also
' recorded in exdata.
Imports System.Drawing.Printing


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub rehct(ByVal hcm As String)

        ' Single quotes in the venue name are doubled so that the name stays inside its SQL string
        ' literal.
        Dim str As String = "select [会场名],[排数],[座数],[座序],[空座],[入座],[类型] from hctable where 会场名='" & Replace(hcm, "'", "''") & "'"
        Dim rpp As String = ""
        Dim rzw As String = ""
        Dim rpx As String = ""
        Dim rkz As String = ""
        Dim rrz As String = ""
        Dim rlx As String = ""
        Dim dr As OleDb.OleDbDataReader
        dr = ClassDB.GetReader(str)

        ' Only the first matching row is read. With no match, every field stays empty.
        If dr.Read Then
            If dr.Item(1).ToString <> "" Then rpp = dr.Item(1).ToString
            If dr.Item(2).ToString <> "" Then rzw = dr.Item(2).ToString
            If dr.Item(3).ToString <> "" Then rpx = dr.Item(3).ToString
            If dr.Item(4).ToString <> "" Then rkz = dr.Item(4).ToString
            If dr.Item(5).ToString <> "" Then rrz = dr.Item(5).ToString
            If dr.Item(6).ToString <> "" Then rlx = dr.Item(6).ToString
        End If
        dr.Close()

        Dim m As Integer = 0
        ' 排数 and 座数 are parallel comma-separated lists, where entry i of each describes row i+1.
        ' 座数 needs at least as many entries as 排数, or the loop below indexes past its end.
        Dim thcpp() As String = rpp.Split(",")
        Dim thczs() As String = rzw.Split(",")
        Dim thckz() As String = Nothing
        Dim i, j As Integer

        ' "G" or an empty value means the venue has no empty seats, and thckz stays Nothing.
        If rkz <> "G" And rkz <> "" Then
            thckz = rkz.Split(",")
        End If

        ' Slot 0 is left unset so that the first index equals the row number. Column 0 holds the
        ' row label and column 1 the seat count. For example, "1,2,3" with "20,22,24" gives
        ' thc(1..3) = (1,20),(2,22),(3,24), tpais = 3 and tzws = 66.
        ReDim thc(0 To thcpp.GetUpperBound(0) + 1, 0 To 1)
        tpais = 0
        tzws = 0

        For i = thcpp.GetLowerBound(0) To thcpp.GetUpperBound(0)
            thc(i + 1, 0) = thcpp(i)
            thc(i + 1, 1) = thczs(i)
            ' The seat-count text is converted to a number implicitly here, so a non-numeric entry
            ' fails at this line.
            m = m + thczs(i)
            tpais = tpais + 1
        Next
        tzws = m

        ' The list is cleared first so that the previous venue's empty seats do not carry over.
        ' Its entries are whole-venue seat numbers, which the print handler compares against m.
        tgzw.Clear()
        If thckz IsNot Nothing Then
            For j = thckz.GetLowerBound(0) To thckz.GetUpperBound(0)
                tgzw.Add(CInt(thckz(j)))
            Next
        End If
        ' Any other code leaves tzhleft as it was set for the previous venue. The same holds for
        ' tlx. Each seating order sets both trz1 and trz3.
        If rpx = "A" Then tzhleft = True
        If rpx = "B" Then tzhleft = False
        If rpx = "C" Then tzhleft = True
        If rpx = "D" Then tzhleft = False
        ' In a single-line If, the statements after the colon are also conditional, so each code
        ' sets both flags together.
        If rrz = "A" Then trz1 = True : trz3 = False
        If rrz = "B" Then trz1 = False : trz3 = False
        If rrz = "C" Then trz3 = True : trz1 = False
        ' tlx is only ever set to True here. Any other type value leaves it unchanged.
        If rlx = "0" Or rlx = "" Then tlx = True

    End Sub

    Private Sub Comhc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comhc.SelectedIndexChanged
        ' Each new selection reloads the venue by its trimmed name.
        rehc(Comhc.Text.Trim)
    End Sub

    Private Sub Butdelhc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butdelhc.Click
        Dim str As String
        Dim a As Integer
        If MsgBox("你确定要删除出席表 " & Comhc.Text & " 吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Removes every hctable row carrying this venue name, with quotes doubled as in rehct.
            str = "delete from hctable where 会场名='" & Replace(Comhc.Text, "'", "''") & "'"
            a = ClassDB.ExecuteNonQuery(str)
            ' Zero affected rows, for example when the name is no longer stored, counts as a
            ' failure, and adhc is then not called.
            If a < 1 Then
                MsgBox("删除失败！")
                Exit Sub
            End If
            adhc()
        End If
    End Sub

    ''' <summary>
    ''' Draws the titles, then the optional first chart from the rehct state, then the second chart
    ''' from the grid and lists. The second chart is placed below the first one when both are drawn.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim pdczs As Integer = 0
        Dim yhbz As Integer = 70
        Dim ytgd As Integer = 26
        Dim xkq As Integer = 50
        Dim ykeq As Integer = 430
        Dim kyy As Integer = 1
        Dim ksjzw As Integer = 0

        Dim dmkq, k, m, sr, z, nzdw, zdws1, m1 As Integer
        Dim qry, cw, qzdm, nhym As String
        Dim tgcz As Boolean
        Dim x1, y1 As Single
        Dim dpt1, dpt2 As Boolean
        Dim xzw1, pdxzw1(,) As Integer
        Dim ctg As Single
        Dim pageht As Single
        Dim xzw2, sze, xzwjsr, xzwkssr As Integer
        Dim cfv As Boolean
        Dim pp2 As Boolean
        Dim pageht1 As Single
        Dim x0, y0, lx, tfzw As Integer
        Dim qc2, qc3, qc4 As String
        Dim dz1, dz2, xm2 As Boolean
        Dim qc5 As Integer
        Dim qrsj As DataRow
        Dim fm0 As Font
        Dim pdh, i As Integer

        qry = "1"
        sze = 0
        m = 0
        x0 = 0
        y0 = 0
        qzdm = "1"
        lx = 0
        tfzw = 0
        cw = "AAA"
        y1 = 0
        x1 = 0
        kyy = 1
        ctg = 10000000000
        m1 = 0
        sr = 0
        k = -1
        tgcz = False

        fm0 = fm
        Dim ppnu As Integer

        exdata.Clear()

        ' jg is the gap between boxes and between rows. nzdw is the aisle width that is added
        ' between the two middle seats.
        jg = nudjg.Value
        nzdw = nudzdw.Value

        PageSetupDialog1.PageSettings = PrintDocument1.DefaultPageSettings

        Dim pagesetup1 As PageSettings = PageSetupDialog1.PageSettings
        ' pageht is the horizontal extent of the printed page: the paper width in portrait and the
        ' paper height in landscape. All centring below uses pageht / 2.
        If pagesetup1.Landscape = False Then
            pageht = pagesetup1.PaperSize.Width
        Else
            pageht = pagesetup1.PaperSize.Height
        End If
        pagesetup1 = Nothing

        dmkq = 0
        If Chezdw.Checked Then
            dmkq = nzdw
        Else
            dmkq = 0
        End If

        nhym = Labt1nr.Text

        Dim sftext As SizeF = e.Graphics.MeasureString(Texhym.Text, fbti)
        Dim sfnh As SizeF = e.Graphics.MeasureString(nhym, fbti1)
        ' Both title rectangles are built even when a title is not drawn, so the seat area always
        ' starts below the space the titles would take.
        Dim rftext As RectangleF = New RectangleF((pageht - sftext.Width) / 2, bth, sftext.Width, sftext.Height)
        Dim rfnh As RectangleF = New RectangleF((pageht - sfnh.Width) / 2, sftext.Height + bt1h, sfnh.Width, sfnh.Height)

        If Chebt1.Checked Then
            e.Graphics.DrawString(Texhym.Text, fbti, bbti, rftext)
        End If
        If Chebt2.Checked Then
            e.Graphics.DrawString(nhym, fbti1, bbti1, rfnh)
        End If

        ' pageht1 is the top edge of the seat area; bttozs is the space left below the second
        ' title.
        pageht1 = rfnh.Y + bttozs

        ykeq = pageht1

        If Chezxt.Checked And Comcx1.Text <> "" And Comhc1.Text <> "" Then

            ' dpt1 is fixed False here, so k = 1 and this chart is built upward, with row 1 at the
            ' bottom.
            dpt1 = False

            dpt2 = tzhleft
            cfv = trz3
            pp2 = trz1


            If dpt1 Then
                k = -1
            Else
                k = 1
                pp2 = Not pp2
            End If

            ' Row 1 starts at the lowest position. For example, with pageht1 = 200, tpais = 3, h =
            ' 40 and jg = 10, rows 1, 2 and 3 are at y = 300, 250 and 200.
            ytgd = pageht1 + (tpais - 1) * (h + jg)

            ykeq = pageht1 + (tpais - 1) * (h + jg)
            ' tky keeps the y of this chart's lowest row so that the second chart can be placed
            ' under it.
            tky = pageht1 + (tpais - 1) * (h + jg)

            For pdh = 1 To tpais

                ' sr is the number of seats in the earlier rows. For row 1 it adds slot 0, which
                ' rehct leaves unset.
                sr = sr + thc(pdh - 1, 1)
                ' An even row has no centre seat, so its first box sits just left or just right of
                ' the page centre, depending on the side flags. sze is the first seat's number,
                ' and dpt2 decides which middle seat gets the lower number.
                If thc(pdh, 1) Mod 2 = 0 Then
                    If pp2 Or cfv Then
                        xkq = pageht / 2 - w - jg / 2
                        If dpt2 Then
                            sze = thc(pdh, 1) / 2 + sr
                        Else
                            sze = thc(pdh, 1) / 2 + 1 + sr
                        End If
                    Else
                        xkq = pageht / 2 + jg / 2
                        If dpt2 Then
                            sze = thc(pdh, 1) / 2 + 1 + sr
                        Else
                            sze = thc(pdh, 1) / 2 + sr
                        End If
                    End If
                Else
                    ' An odd row starts with its middle seat centred. For example, 7 seats with sr
                    ' = 0 gives sze = 4.
                    sze = (thc(pdh, 1) - 1) / 2 + 1 + sr
                    xkq = (pageht - w) / 2
                End If
                yhbz = xkq

                ' After the first seat, seats alternate right and left outward. For example, with
                ' 5 seats, dpt2 True and pp2 False, seats are placed in the order 3, 4, 2, 5, 1,
                ' so numbers rise left to right and names fill the middle first.
                For ppnu = 1 To thc(pdh, 1)
                    If ppnu = 1 Then
                        yhbz = xkq

                        x1 = xkq
                        y1 = xkq

                        If thc(pdh, 1) Mod 2 = 0 Then
                            pp2 = Not pp2
                        End If

                        x0 = sze
                        y0 = sze
                        m = sze
                    Else

                        If pp2 = False Then
                            x1 = x1 + w + jg
                            yhbz = x1
                            If dpt2 Then
                                x0 = x0 + 1
                            Else
                                x0 = x0 - 1
                            End If
                            m = x0
                        Else
                            y1 = y1 - w - jg
                            yhbz = y1
                            If dpt2 Then
                                y0 = y0 - 1
                            Else
                                y0 = y0 + 1
                            End If
                            m = y0
                        End If

                        pp2 = Not pp2
                    End If

                    ' With cfv set, the name index follows the seat number (seat m takes entry
                    ' m-1) instead of the running placement order.
                    If cfv Then
                        tfzw = m - 1
                    End If

                    ' Each tcx entry fills tcx1(tfzw) consecutive placed seats. kyy counts how
                    ' many it has used, and the index advances when kyy reaches that count. Seats
                    ' listed in tgzw stay blank and use no name.
                    If tfzw < tcx.Count Then
                        If Not tgzw.Contains(m) Then
                            ksjzw = tcx1(tfzw)

                            cw = tcx(tfzw).ToString
                            If kyy >= ksjzw Then
                                tfzw = tfzw + 1
                                kyy = 1
                            Else
                                kyy = kyy + 1
                            End If

                            ' lx is the attendance number: the seat number under cfv, otherwise a
                            ' running count of filled seats.
                            If cfv Then
                                lx = m
                            Else
                                lx = lx + 1
                            End If

                            qry = lx.ToString

                        Else
                            cw = ""
                            qry = ""

                        End If
                    Else
                        cw = ""
                        qry = ""
                    End If

                    qzdm = m.ToString

                    Dim sfqry As SizeF = e.Graphics.MeasureString(qry, fh)
                    Dim sfqrysj As SizeF = e.Graphics.MeasureString(qzdm, fh)
                    Dim sfcw As SizeF = e.Graphics.MeasureString(cw, fm)

                    ' Each box holds the seat number at the top left, the attendance number
                    ' right-aligned at the top, and the name centred below that number's text
                    ' height.
                    Dim rc As Rectangle = New Rectangle(yhbz, ytgd, w, h)
                    Dim rqrysj As RectangleF = New RectangleF(yhbz, ytgd, w, h)
                    Dim rqry As RectangleF = New RectangleF(yhbz + (w - sfqry.Width), ytgd, w, h)
                    Dim rkssj As RectangleF = New RectangleF(yhbz + (w - sfqrysj.Width), ytgd, w, h)
                    Dim rcw As RectangleF = New RectangleF(yhbz + (w - sfcw.Width) / 2, ytgd + sfqry.Height, w, h)

                    e.Graphics.DrawRectangle(mypen, rc)
                    If Chezh.Checked Then
                        e.Graphics.DrawString(qzdm, fhx, b2, rqrysj)
                    End If
                    If Cherzh.Checked Then
                        e.Graphics.DrawString(qry, fh, b1, rqry)
                    End If

                    e.Graphics.DrawString(cw, fm, b, rcw)
                    m1 = m1 + 1
                    ' ctg is the leftmost box x seen so far on this page. It is not reset per row
                    ' or per chart, and the row label is placed to the left of it.
                    If yhbz < ctg Then
                        ctg = yhbz
                    End If
                Next

                Dim sfkc As SizeF = e.Graphics.MeasureString(pdh & "排", fm)
                Dim rkc As RectangleF = New RectangleF(ctg - sfkc.Width - 5, ytgd + sfkc.Height / 2, sfkc.Width, sfkc.Height)
                e.Graphics.DrawString(pdh & "排", fm, b, rkc)
                ' Moves to the next row. With k = 1 each row is h + jg higher than the one before.
                ytgd = ykeq - (jg + h) * pdh * k
            Next

            tgcz = True
        End If

        ' Counters are reset for the second chart. kyy, m1 and ctg are not reset, so they continue
        ' from the first chart.
        qry = "1"
        sze = 0
        m = 0
        x0 = 0
        y0 = 0
        qzdm = "1"
        lx = 0
        tfzw = 0
        cw = "AAA"
        tfzw = 0
        sr = 0


        ' The first venue type builds the chart downward (k = -1, row 1 at the top); any other
        ' type builds it upward.
        If Comhclx.SelectedIndex = 0 Then
            dpt1 = True
        Else
            dpt1 = False
        End If

        ' Every filled grid row must carry its own grid index as its row number, with no blank row
        ' before it. Otherwise the page ends here with only what was already drawn.
        For pdh = 1 To Grid3.Rows - 1
            If Grid3.Cell(pdh, 1).Text <> "" And Grid3.Cell(pdh, 2).Text <> "" Then
                If pdh <> Grid3.Cell(pdh, 1).Text Or pdh <> pdczs + 1 Then
                    MsgBox("会场排号不连续，请重新设置！")
                    Exit Sub
                End If
                pdczs = pdczs + 1
            End If
        Next
        ' Both arrays are indexed by row number 1..pdczs, with slot 0 unset as in thc.
        ReDim pdxzw1(0 To pdczs, 0 To 1)
        ReDim hccc(0 To pdczs, 0 To 1)

        ' Any filled row whose seat text differs from row 1 turns the aisle off; blank rows are
        ' passed over.
        xdws = True
        zdws1 = Grid3.Cell(1, 2).Text
        For i = 1 To Grid3.Rows - 1
            If Grid3.Cell(i, 2).Text <> "" AndAlso zdws1 <> Grid3.Cell(i, 2).Text Then
                xdws = False
                Exit For
            End If
        Next

        ' Column 1 equals the grid index after the check above, so it can be used directly as the
        ' array index.
        For i = 1 To Grid3.Rows - 1
            If Grid3.Cell(i, 1).Text <> "" And Grid3.Cell(i, 2).Text <> "" Then
                pdxzw1(Grid3.Cell(i, 1).Text, 0) = Grid3.Cell(i, 1).Text
                pdxzw1(Grid3.Cell(i, 1).Text, 1) = Grid3.Cell(i, 2).Text
                hccc(Grid3.Cell(i, 1).Text, 0) = Grid3.Cell(i, 1).Text
                hccc(Grid3.Cell(i, 1).Text, 1) = Grid3.Cell(i, 2).Text
            End If
        Next

        dpt2 = Radileft.Checked
        cfv = Radirz3.Checked
        pp2 = Radirz1.Checked

        If dpt1 Then
            k = -1
        Else
            k = 1
            pp2 = Not pp2
        End If

        ' When the first chart was drawn, this chart starts three box heights below that chart's
        ' lowest row (tky). Built upward, its row 1 goes that far below so its last row is there.
        If tgcz Then
            ytgd = tky + 3 * h
            ykeq = tky + 3 * h
            If Not dpt1 Then ytgd = ytgd + (pdczs - 1) * (h + jg) : ykeq = ytgd
        Else
            ' When there is no first chart, a downward chart starts at pageht1. An upward chart
            ' puts row 1 low enough that its last row ends at pageht1.
            If dpt1 Then
                ytgd = ykeq
            Else
                ytgd = pageht1 + (pdczs - 1) * (h + jg)
                ykeq = pageht1 + (pdczs - 1) * (h + jg)
            End If

        End If

        xzw1 = 0
        xzw2 = 0
        xzwkssr = 0
        xzwjsr = 0
        z = 0
        qc5 = 0
        qc3 = ""
        qc4 = ""
        dz2 = False
        qc2 = ""
        xm2 = False
        dz1 = False

        For pdh = 1 To pdczs
            xzw1 = 0
            xzw2 = 0
            ' The side flag is reset from Radirz1 on every row, so the toggle made before the loop
            ' does not reach the rows.
            pp2 = Radirz1.Checked
            sr = sr + pdxzw1(pdh - 1, 1)
            ' xzw1 counts the seats placed on the left half and xzw2 those on the right half.
            ' xzwkssr and xzwjsr are the sizes of the left and right halves. For even rows both
            ' halves are n/2.
            If pdxzw1(pdh, 1) Mod 2 = 0 Then
                If pp2 Or cfv Then
                    ' The aisle is split evenly across the centre. For example, with pageht = 800,
                    ' w = 60, jg = 10 and dmkq = 40, the left box spans 315–375 and the right box
                    ' starts at 425, leaving 50 = jg + nzdw on both sides of 400.
                    xkq = pageht / 2 - w - jg / 2 - dmkq / 2
                    xzw1 = 1
                    If dpt2 Then
                        sze = pdxzw1(pdh, 1) / 2 + sr
                    Else
                        sze = pdxzw1(pdh, 1) / 2 + 1 + sr
                    End If
                Else
                    xkq = pageht / 2 + jg / 2 + dmkq / 2
                    xzw2 = 1
                    If dpt2 Then
                        sze = pdxzw1(pdh, 1) / 2 + 1 + sr
                    Else
                        sze = pdxzw1(pdh, 1) / 2 + sr
                    End If
                End If
                xzwkssr = pdxzw1(pdh, 1) / 2
                xzwjsr = pdxzw1(pdh, 1) / 2
            Else
                sze = (pdxzw1(pdh, 1) - 1) / 2 + 1 + sr

                xkq = (pageht - w) / 2
                ' An odd row's centre seat counts toward the left half when pp2 is set, otherwise
                ' toward the right half, and that half is one seat larger.
                If pp2 Then
                    xzwkssr = (pdxzw1(pdh, 1) - 1) / 2 + 1
                    xzwjsr = (pdxzw1(pdh, 1) - 1) / 2
                    xzw1 = 1
                Else
                    xzwjsr = (pdxzw1(pdh, 1) - 1) / 2 + 1
                    xzwkssr = (pdxzw1(pdh, 1) - 1) / 2
                    xzw2 = 1
                End If
            End If

            yhbz = xkq
            dz1 = False
            xm2 = False

            For ppnu = 1 To pdxzw1(pdh, 1)
                If ppnu = 1 Then
                    yhbz = xkq

                    x1 = xkq
                    y1 = xkq

                    x0 = sze
                    y0 = sze
                    m = sze
                Else

                    If pp2 = False Then
                        If ppnu = 2 Then
                            ' The aisle gap is added only on the first step across the centre, and
                            ' only when the row is even, every grid row has the same seat count,
                            ' and Chezdw is checked.
                            If pdxzw1(pdh, 1) Mod 2 = 0 And xdws And Chezdw.Checked Then
                                x1 = x1 + w + jg + nzdw
                            Else
                                x1 = x1 + w + jg
                            End If
                        Else
                            x1 = x1 + w + jg
                        End If
                        yhbz = x1
                        If dpt2 Then
                            x0 = x0 + 1
                        Else
                            x0 = x0 - 1
                        End If
                        m = x0
                    Else
                        If ppnu = 2 Then
                            If pdxzw1(pdh, 1) Mod 2 = 0 And xdws And Chezdw.Checked Then
                                y1 = y1 - w - jg - nzdw
                            Else
                                y1 = y1 - w - jg
                            End If
                        Else
                            y1 = y1 - w - jg
                        End If
                        yhbz = y1
                        If dpt2 Then
                            y0 = y0 - 1
                        Else
                            y0 = y0 + 1
                        End If
                        m = y0
                    End If
                    If pp2 Then
                        xzw1 = xzw1 + 1
                    Else
                        xzw2 = xzw2 + 1
                    End If
                End If

                If cfv Then
                    tfzw = m - 1
                End If

                ' dz2 means the previous row ended with an entry split across a half-row edge. Its
                ' leftover seats (z for qc3, qc5 for qc4) are filled first in this row. By default
                ' the left leftovers go first; when Radirz2 is checked, the right leftovers go
                ' first.
                If dz2 Then
                    If Not Chegzw.CheckedItems.Contains(m) Then
                        If Radirz2.Checked = False Then

                            If z > 0 Then

                                cw = qc3
                                z = z - 1
                                qc2 = qc3
                                If cfv Then
                                    lx = m
                                Else
                                    lx = lx + 1
                                End If
                                qry = lx.ToString

                            Else
                                qc2 = qc4
                                If qc5 > 0 Then
                                    cw = qc4
                                    qc5 = qc5 - 1
                                    qc2 = qc4
                                    If cfv Then
                                        lx = m
                                    Else
                                        lx = lx + 1
                                    End If
                                    qry = lx.ToString
                                End If
                            End If

                        Else
                            If qc5 > 0 Then
                                qc5 = qc5 - 1
                                qc2 = qc4
                                cw = qc4
                                If cfv Then
                                    lx = m
                                Else
                                    lx = lx + 1
                                End If
                                qry = lx.ToString
                            Else

                                qc2 = qc3
                                If z > 0 Then
                                    cw = qc3
                                    z = z - 1
                                    qc2 = qc3
                                    If cfv Then
                                        lx = m
                                    Else
                                        lx = lx + 1
                                    End If
                                    qry = lx.ToString
                                End If
                            End If


                        End If

                    Else
                        cw = ""
                        qry = ""
                    End If

                    ' Once both leftover counts reach zero, normal filling resumes at the next
                    ' list entry.
                    If z = 0 And qc5 = 0 Then
                        dz2 = False
                        tfzw = tfzw + 1
                        If tfzw < Checx.Items.Count Then
                            qc2 = Checx.Items.Item(tfzw).ToString
                        End If
                        kyy = 1
                    End If
                Else
                    ' Checx1 gives how many seats each Checx entry fills, and seats checked in
                    ' Chegzw stay blank. qc2 is set to cw while the entry still has seats left.
                    ' When the entry is used up, qc2 takes a later item or, past the end of the
                    ' list, the row and position joined as text.
                    If tfzw < Checx.Items.Count Then
                        If Not Chegzw.CheckedItems.Contains(m) Then
                            ksjzw = Checx1.Items.Item(tfzw)
                            cw = Checx.Items.Item(tfzw).ToString
                            If kyy >= ksjzw Then
                                tfzw = tfzw + 1
                                kyy = 1
                                If tfzw + 1 < Checx.Items.Count Then
                                    qc2 = Checx.Items.Item(tfzw + 1).ToString
                                Else
                                    qc2 = pdh & ppnu
                                End If
                            Else
                                kyy = kyy + 1
                                qc2 = cw
                            End If

                            If cfv Then
                                lx = m
                            Else
                                lx = lx + 1
                            End If

                            qry = lx.ToString
                            If cw = "" Then
                                qry = ""
                            End If
                        Else
                            cw = ""
                            qry = ""
                        End If
                    Else
                        cw = ""
                        qry = ""
                    End If
                End If


                ' When the left half is full while an entry is still unfinished, the remainder is
                ' carried to the next row. For example, a 3-seat entry that has used 1 seat has
                ' kyy = 2, so z = 3 - (2-1) = 2. The index moves on so that the right half
                ' continues with the next entry.
                If xzw1 = xzwkssr Then
                    If ppnu < pdxzw1(pdh, 1) And cw = qc2 Then
                        tfzw = tfzw + 1
                    End If
                    If cw = qc2 Then
                        z = ksjzw - (kyy - 1)
                    End If
                    qc3 = cw
                    xzw1 = 0
                    kyy = 1
                    dz1 = True
                End If

                ' The right half mirrors the left half: its unfinished entry's leftover count goes
                ' to qc5 and its name to qc4.
                If xzw2 = xzwjsr Then
                    If ppnu < pdxzw1(pdh, 1) And cw = qc2 Then
                        tfzw = tfzw + 1
                    End If
                    If cw = qc2 Then
                        qc5 = ksjzw - (kyy - 1)
                    End If
                    qc4 = cw
                    xzw2 = 0
                    kyy = 1
                    xm2 = True
                End If

                ' Once a half is full, all remaining seats go to the other side. Otherwise the
                ' side flips only when cw differs from qc2, so a multi-seat entry stays together
                ' on one side.
                If ppnu = 1 Then
                    If pdxzw1(pdh, 1) Mod 2 = 0 Then
                        pp2 = Not pp2
                    End If
                Else
                    If ppnu < pdxzw1(pdh, 1) Then
                        If dz1 Then
                            pp2 = False
                        Else
                            If xm2 Then
                                pp2 = True
                            Else
                                If cw <> qc2 Then
                                    pp2 = Not pp2
                                End If
                            End If
                        End If
                    End If
                End If

                qzdm = m.ToString


                Dim centerFormat = New StringFormat(StringFormatFlags.NoClip)
                centerFormat.Alignment = StringAlignment.Center
                centerFormat.LineAlignment = StringAlignment.Center

                Dim sfkssj As SizeF = e.Graphics.MeasureString(qry, fh)
                Dim sfqzdm As SizeF = e.Graphics.MeasureString(qzdm, fh)
                Dim sfcw As SizeF = e.Graphics.MeasureString(cw, fm, w, centerFormat)
                ' A name that wraps taller than the box is retried at most 1, then 2 points
                ' smaller than fm0.
                If Cheztatuo.Checked Then
                    If sfcw.Height > h Then
                        fm = New Font(fm0.Name, fm0.Size - 1)
                        sfcw = e.Graphics.MeasureString(cw, fm, w, centerFormat)
                        If sfcw.Height > h Then
                            fm.Dispose() : fm = New Font(fm0.Name, fm0.Size - 2)
                            sfcw = e.Graphics.MeasureString(cw, fm, w, centerFormat)
                        End If
                    End If
                End If

                Dim sfxwh As SizeF = e.Graphics.MeasureString(qzdm & "座", fm)

                Dim rc As Rectangle = New Rectangle(yhbz, ytgd, w, h)
                Dim yh As Single = ytgd + sfkssj.Height + 2

                ' With neither number shown, the name is centred vertically in the box instead of
                ' sitting below the numbers.
                If Chezh.Checked = False And Cherzh.Checked = False Then
                    yh = ytgd + (rc.Height - sfcw.Height) / 2 + 2
                End If

                ' Row fields: running seat count on the page, name, row, position in the row, and
                ' the font actually used, which may be a shrunk one.
                If Chexcel.Checked = True Then
                    qrsj = exdata.NewRow
                    qrsj(0) = m1
                    qrsj(1) = cw
                    qrsj(2) = pdh

                    ' The in-row position is the seat number less the seats of the earlier rows
                    ' (sr). For example, seat 47 in row 3 after rows of 20 seats gives 7.
                    qrsj(3) = Val(qzdm - sr)

                    qrsj(4) = fm.Name
                    qrsj(5) = fm.Size

                    exdata.Rows.Add(qrsj)
                End If

                Dim rqrysj As RectangleF = New RectangleF(yhbz, ytgd, w, h)
                Dim rkssj As RectangleF = New RectangleF(yhbz + (w - sfkssj.Width), ytgd, w, h)
                Dim rcw As RectangleF = New RectangleF(yhbz + (w - sfcw.Width) / 2, yh, sfcw.Width, sfcw.Height)
                Dim rxws As RectangleF = New RectangleF(yhbz + (w - sfxwh.Width) / 2, ytgd - 5 - sfxwh.Height / 2, sfxwh.Width, sfxwh.Height)
                If Chezh.Checked Then
                    e.Graphics.DrawString(qzdm, fhx, b2, rqrysj)
                End If
                If Cherzh.Checked Then
                    e.Graphics.DrawString(qry, fh, b1, rkssj)
                End If

                e.Graphics.DrawRectangle(mypen, rc)
                e.Graphics.DrawString(cw, fm, b, rcw, centerFormat)
                ' Seat labels are drawn only above row 1, 5 units above the box's top edge.
                If Chelh.Checked Then
                    If pdh = 1 Then
                        e.Graphics.DrawString(qzdm & "座", fm, b, rxws)
                    End If
                End If

                m1 = m1 + 1
                If yhbz < ctg Then
                    ctg = yhbz
                End If

                ' The temporary shrunk font is disposed and fm is restored, so each seat starts
                ' again from the base font.
                centerFormat.Dispose()
                If fm IsNot fm0 Then fm.Dispose()
                fm = fm0

            Next


            Dim sfkc As SizeF = e.Graphics.MeasureString(pdh & "排", fm)
            Dim rkc As RectangleF = New RectangleF(ctg - sfkc.Width - 5, ytgd + sfkc.Height / 2, sfkc.Width, sfkc.Height)
            e.Graphics.DrawString(pdh & "排", fm, b, rkc)
            ' With k = -1 the next row goes h + jg lower; with k = 1 it goes h + jg higher.
            ytgd = ykeq - (jg + h) * pdh * k
            ' Leftover seats from either half switch the next row into carry-over mode.
            If z > 0 Or qc5 > 0 Then
                dz2 = True
            End If
        Next

    End Sub


End Class
