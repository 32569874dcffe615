' Stand-in for the FlexCell grid control: drawing, selecting, editing and the Excel export.
Namespace FlexCell
    Partial Public Class Grid
        Private WithEvents tb As New TextBox
        Private WithEvents cb As New ComboBox
        Private er As Integer = -1, ec As Integer
        Private fonts As New Dictionary(Of String, Font)

        ' Cell rectangle on screen; row 0 and column 0 stay put while the rest scrolls.
        Private Function rect(r As Integer, c As Integer, Optional r2 As Integer = 0, Optional c2 As Integer = 0) As Rectangle
            Dim x As Integer = cx(c) + If(c > 0, AutoScrollPosition.X, 0), y As Integer = cy(r) + If(r > 0, AutoScrollPosition.Y, 0)
            Return New Rectangle(x, y, cx(Math.Max(c, c2) + 1) - cx(c), cy(Math.Max(r, r2) + 1) - cy(r))
        End Function

        ' The font asked for: Mono may draw another, the export keeps this name.
        Private Function fkey(d As CellData) As String
            Return If(d.FontName = "", DefaultFont.OriginalFontName, d.FontName) & "|" & If(d.FontSize = 0, DefaultFont.Size, d.FontSize)
        End Function

        Private Function fnt(d As CellData) As Font
            Dim k As String = fkey(d)
            If Not fonts.ContainsKey(k) Then fonts(k) = New Font(k.Split("|"c)(0), CSng(k.Split("|"c)(1)))
            Return fonts(k)
        End Function

        Private Function align(r As Integer, c As Integer) As AlignmentEnum
            Return If(rws(r).cells(c).Align <> 0, rws(r).cells(c).Align, cls(c).Alignment)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not redr Then Return
            For pass As Integer = 0 To 2
                For r As Integer = 0 To Rows - 1
                    For c As Integer = 0 To Cols - 1
                        Dim p As New Point(c, r)
                        If If(r = 0, 2, If(c = 0, 1, 0)) <> pass Then Continue For
                        Dim m As Rectangle = merges.Find(Function(x) x.Contains(p))
                        If Not m.IsEmpty And (m.X <> c Or m.Y <> r) Then Continue For
                        Dim rc As Rectangle = If(m.IsEmpty, rect(r, c), rect(r, c, m.Bottom - 1, m.Right - 1))
                        If rc.Width > 0 And rc.Height > 0 And rc.IntersectsWith(e.ClipRectangle) Then paintcell(e.Graphics, r, c, rc)
                    Next
                Next
            Next
        End Sub

        Private Sub paintcell(g As Graphics, r As Integer, c As Integer, rc As Rectangle)
            Dim d As CellData = rws(r).cells(c)
            Dim bk As Color = If(r = 0 Or c = 0, SystemColors.Control, If(r = ar And c = ac, Color.LightSteelBlue, If(r Mod 2 = 1, BackColor1, BackColor2)))
            Using b As New SolidBrush(bk)
                g.FillRectangle(b, rc)
            End Using
            Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center}
            If align(r, c) = AlignmentEnum.CenterCenter Or r = 0 Or c = 0 Then sf.Alignment = StringAlignment.Center
            If Not d.Wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
            g.DrawString(Cell(r, c).Text, fnt(d), Brushes.Black, rc, sf)
            Using p As New Pen(GridColor)
                g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            If d.Border And EdgeEnum.FlexEdgeLeft Then g.DrawLine(Pens.Black, rc.Left, rc.Top, rc.Left, rc.Bottom - 1)
            If d.Border And EdgeEnum.FlexEdgeTop Then g.DrawLine(Pens.Black, rc.Left, rc.Top, rc.Right - 1, rc.Top)
            If d.Border And EdgeEnum.FlexEdgeRight Then g.DrawLine(Pens.Black, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            If d.Border And EdgeEnum.FlexEdgeBottom Then g.DrawLine(Pens.Black, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            If r = ar And c = ac And DisplayFocusRect Then ControlPaint.DrawFocusRectangle(g, rc)
        End Sub

        ' Moves the active cell: the edit is kept, LeaveCell comes first and EnterRow after a row change.
        Private Sub go(r As Integer, c As Integer)
            endedit(True)
            r = Math.Max(1, Math.Min(r, Rows - 1)) : c = Math.Max(1, Math.Min(c, Cols - 1))
            If r = ar And c = ac Or r >= Rows Or c >= Cols Then Return
            RaiseEvent LeaveCell(Me, New LeaveCellEventArgs)
            Dim nr As Boolean = r <> ar
            ar = r : ac = c
            If nr Then RaiseEvent EnterRow(Me, New EnterRowEventArgs)
            Dim rc As Rectangle = rect(r, c), top As Integer = rws(0).Height, left As Integer = cls(0).w
            Dim p As Point = New Point(-AutoScrollPosition.X, -AutoScrollPosition.Y)
            If rc.Bottom > ClientSize.Height Then p.Y += rc.Bottom - ClientSize.Height
            If rc.Top < top Then p.Y -= top - rc.Top
            If rc.Right > ClientSize.Width Then p.X += rc.Right - ClientSize.Width
            If rc.Left < left Then p.X -= left - rc.Left
            AutoScrollPosition = p
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            Dim r As Integer = 0, c As Integer = 0
            While r < Rows - 1 AndAlso cy(r + 1) + AutoScrollPosition.Y <= e.Y
                r += 1
            End While
            While c < Cols - 1 AndAlso cx(c + 1) + AutoScrollPosition.X <= e.X
                c += 1
            End While
            If r > 0 And c > 0 And e.Y >= cy(1) And e.X >= cx(1) Then go(r, c)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            startedit(Nothing)
        End Sub

        Protected Overrides Function IsInputKey(k As Keys) As Boolean
            Return k = Keys.Up Or k = Keys.Down Or k = Keys.Left Or k = Keys.Right Or MyBase.IsInputKey(k)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Up : go(ar - 1, ac)
                Case Keys.Down : go(ar + 1, ac)
                Case Keys.Left : go(ar, ac - 1)
                Case Keys.Right : go(ar, ac + 1)
                Case Keys.F2, Keys.Enter : startedit(Nothing)
            End Select
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not Char.IsControl(e.KeyChar) Then startedit(e.KeyChar)
        End Sub

        ' A ComboBox column gets its items from the ComboDropDown handler each time it opens.
        Private Sub startedit(k As String)
            If ar < 1 Or ac < 1 Or Not Enabled Then Return
            er = ar : ec = ac
            Dim ed As Control = tb
            If cls(ac).CellType = CellTypeEnum.ComboBox Then
                ed = cb
                cb.Items.Clear()
                RaiseEvent ComboDropDown(Me, New ComboDropDownEventArgs(ac))
            End If
            ed.Bounds = rect(ar, ac)
            ed.Font = fnt(rws(ar).cells(ac))
            ed.Text = If(k, Cell(ar, ac).Text)
            ed.Visible = True : ed.Focus()
            If ed Is tb Then tb.SelectionStart = tb.Text.Length Else cb.DroppedDown = True
        End Sub

        Private Sub endedit(save As Boolean)
            If er < 0 Then Return
            Dim r As Integer = er, t As String = If(tb.Visible, tb.Text, cb.Text)
            er = -1
            Focus()
            tb.Visible = False : cb.Visible = False
            If Not save Or t = Cell(r, ec).Text Then Return
            Try
                Cell(r, ec).Text = t
            Catch ex As Exception
                MsgBox(ex.Message) : Return
            End Try
            RaiseEvent CellChange(Me, New CellChangeEventArgs)
        End Sub

        Private Sub ed_KeyDown(s As Object, e As KeyEventArgs) Handles tb.KeyDown, cb.KeyDown
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then endedit(e.KeyCode = Keys.Enter) : e.Handled = True
        End Sub

        Private Sub ed_Leave(s As Object, e As EventArgs) Handles tb.LostFocus, cb.LostFocus
            If Not cb.DroppedDown Then endedit(True)
        End Sub

        Private Sub cb_SelectionChangeCommitted(s As Object, e As EventArgs) Handles cb.SelectionChangeCommitted
            cb.Text = cb.SelectedItem.ToString : endedit(True)
        End Sub

        ' The cells without the fixed row and column: grid cell (r, c) goes to sheet row r - 1, column c - 1.
        Public Sub ExportToExcel(file As String, sheet As String, a As Boolean, b As Boolean)
            Dim wb As New HSSFWorkbook, sh As ISheet = wb.CreateSheet(sheet)
            Dim st As New Dictionary(Of String, ICellStyle)
            For c As Integer = 1 To Cols - 1
                sh.SetColumnWidth(c - 1, Math.Min(cls(c).w * 256 \ 7, 255 * 256))
            Next
            For r As Integer = 1 To Rows - 1
                Dim xr As IRow = sh.CreateRow(r - 1)
                xr.HeightInPoints = rws(r).Height * 0.75F
                For c As Integer = 1 To Cols - 1
                    Dim d As CellData = rws(r).cells(c), f() As String = fkey(d).Split("|"c)
                    Dim k As String = fkey(d) & "|" & align(r, c) & "|" & d.Wrap & "|" & CInt(d.Border)
                    If Not st.ContainsKey(k) Then
                        Dim s As ICellStyle = wb.CreateCellStyle(), xf As IFont = wb.CreateFont()
                        xf.FontName = f(0) : xf.FontHeightInPoints = CDbl(f(1)) : s.SetFont(xf)
                        If align(r, c) = AlignmentEnum.CenterCenter Then s.Alignment = NPOI.SS.UserModel.HorizontalAlignment.Center
                        s.VerticalAlignment = VerticalAlignment.Center
                        s.WrapText = d.Wrap
                        If d.Border And EdgeEnum.FlexEdgeLeft Then s.BorderLeft = NPOI.SS.UserModel.BorderStyle.Thin
                        If d.Border And EdgeEnum.FlexEdgeTop Then s.BorderTop = NPOI.SS.UserModel.BorderStyle.Thin
                        If d.Border And EdgeEnum.FlexEdgeRight Then s.BorderRight = NPOI.SS.UserModel.BorderStyle.Thin
                        If d.Border And EdgeEnum.FlexEdgeBottom Then s.BorderBottom = NPOI.SS.UserModel.BorderStyle.Thin
                        st(k) = s
                    End If
                    Dim xc As ICell = xr.CreateCell(c - 1)
                    If d.Text <> "" Then xc.SetCellValue(d.Text)
                    xc.CellStyle = st(k)
                Next
            Next
            For Each m In merges
                If m.X > 0 And m.Y > 0 Then sh.AddMergedRegion(New CellRangeAddress(m.Y - 1, m.Bottom - 2, m.X - 1, m.Right - 2))
            Next
            Using fs As New IO.FileStream(file, IO.FileMode.Create)
                wb.Write(fs)
            End Using
        End Sub
    End Class
End Namespace
