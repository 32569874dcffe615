' Stand-in for the FlexCell grid control: an owner-drawn grid with only the members seating uses.
Namespace FlexCell

    Public Enum AlignmentEnum
        FlexAlignGeneral = 0
        CenterCenter = 1
        FlexAlignCenterCenter = 1
    End Enum

    Public Enum CellTypeEnum
        TextBox = 0
        ComboBox = 1
    End Enum

    <Flags> Public Enum EdgeEnum
        FlexEdgeLeft = 1
        FlexEdgeTop = 2
        FlexEdgeRight = 4
        FlexEdgeBottom = 8
        FlexEdgeInsideVertical = 16
        FlexEdgeInsideHorizontal = 32
    End Enum

    Public Enum LineStyleEnum
        FlexLineNone = 0
        FlexLineSingle = 1
    End Enum

    Public Enum ResizeEnum
        resizeNone = 0
        resizeBoth = 3
    End Enum

    Public Enum ScrollBarsEnum
        ssNone = 0
        ssBoth = 3
    End Enum

    Friend Class CellData
        Public Text As String = ""
        Public Wrap As Boolean
        Public Align As AlignmentEnum
        Public FontName As String = ""
        Public FontSize As Single
        Public Border As EdgeEnum
    End Class

    Public Class Column
        Friend g As Grid
        Friend w As Integer = 70
        Public Alignment As AlignmentEnum
        Public CellType As CellTypeEnum
        Public Property Width As Integer
            Get
                Return w
            End Get
            Set(value As Integer)
                w = value : g.redraw()
            End Set
        End Property
    End Class

    Public Class Row
        Friend g As Grid
        Friend h As Integer = -1
        Friend cells As New List(Of CellData)
        Public Property Height As Integer
            Get
                Return If(h < 0, g.DefaultRowHeight, h)
            End Get
            Set(value As Integer)
                h = value : g.redraw()
            End Set
        End Property
    End Class

    Public Class Cell
        Private g As Grid
        Public ReadOnly Row, Col As Integer
        Friend Sub New(gr As Grid, r As Integer, c As Integer)
            g = gr : Row = r : Col = c
        End Sub
        Friend ReadOnly Property d As CellData
            Get
                Return g.rws(Row).cells(Col)
            End Get
        End Property
        Public Property Text As String
            Get
                If Col = 0 And Row > 0 And g.DisplayRowNumber Then Return CStr(Row)
                Return d.Text
            End Get
            Set(value As String)
                g.settext(Row, Col, value)
            End Set
        End Property
        Public Property WrapText As Boolean
            Get
                Return d.Wrap
            End Get
            Set(value As Boolean)
                d.Wrap = value : g.redraw()
            End Set
        End Property
    End Class

    Public Class Range
        Private g As Grid
        Private r1, c1, r2, c2 As Integer
        Friend Sub New(gr As Grid, a As Integer, b As Integer, c As Integer, d As Integer)
            g = gr : r1 = a : c1 = b : r2 = c : c2 = d
        End Sub
        Private Sub apply(f As Action(Of CellData, Integer, Integer))
            For r As Integer = r1 To r2
                For c As Integer = c1 To c2
                    f(g.rws(r).cells(c), r, c)
                Next
            Next
            g.redraw()
        End Sub
        Public WriteOnly Property Alignment As AlignmentEnum
            Set(v As AlignmentEnum)
                apply(Sub(d, r, c) d.Align = v)
            End Set
        End Property
        Public WriteOnly Property FontName As String
            Set(v As String)
                apply(Sub(d, r, c) d.FontName = v)
            End Set
        End Property
        Public WriteOnly Property FontSize As Single
            Set(v As Single)
                apply(Sub(d, r, c) d.FontSize = v)
            End Set
        End Property
        Public WriteOnly Property WrapText As Boolean
            Set(v As Boolean)
                apply(Sub(d, r, c) d.Wrap = v)
            End Set
        End Property
        Public Sub Merge()
            Dim m As New Rectangle(c1, r1, c2 - c1 + 1, r2 - r1 + 1)
            g.merges.RemoveAll(Function(x) x.IntersectsWith(m))
            g.merges.Add(m) : g.redraw()
        End Sub
        ' Each cell keeps the sides it has a line on; the edges given pick them from the range.
        Public WriteOnly Property Borders(e As EdgeEnum) As LineStyleEnum
            Set(v As LineStyleEnum)
                apply(Sub(d, r, c)
                         Dim s As EdgeEnum = 0
                         If (e And EdgeEnum.FlexEdgeLeft) And c = c1 Or (e And EdgeEnum.FlexEdgeInsideVertical) And c > c1 Then s = s Or EdgeEnum.FlexEdgeLeft
                         If (e And EdgeEnum.FlexEdgeRight) And c = c2 Or (e And EdgeEnum.FlexEdgeInsideVertical) And c < c2 Then s = s Or EdgeEnum.FlexEdgeRight
                         If (e And EdgeEnum.FlexEdgeTop) And r = r1 Or (e And EdgeEnum.FlexEdgeInsideHorizontal) And r > r1 Then s = s Or EdgeEnum.FlexEdgeTop
                         If (e And EdgeEnum.FlexEdgeBottom) And r = r2 Or (e And EdgeEnum.FlexEdgeInsideHorizontal) And r < r2 Then s = s Or EdgeEnum.FlexEdgeBottom
                         d.Border = If(v = LineStyleEnum.FlexLineNone, d.Border And Not s, d.Border Or s)
                     End Sub)
            End Set
        End Property
    End Class

    Partial Public Class Grid
        Inherits ScrollableControl

        Public Class CellChangeEventArgs
            Inherits EventArgs
        End Class
        Public Class ComboDropDownEventArgs
            Inherits EventArgs
            Public ReadOnly Col As Integer
            Friend Sub New(c As Integer)
                Col = c
            End Sub
        End Class
        Public Class EnterRowEventArgs
            Inherits EventArgs
        End Class
        Public Class LeaveCellEventArgs
            Inherits EventArgs
        End Class

        Public Event CellChange(Sender As Object, e As CellChangeEventArgs)
        Public Event ComboDropDown(Sender As Object, e As ComboDropDownEventArgs)
        Public Event EnterRow(Sender As Object, e As EnterRowEventArgs)
        Public Event LeaveCell(Sender As Object, e As LeaveCellEventArgs)
        Public Event Load As EventHandler

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        Public Property CheckedImage As Bitmap
        Public Property UncheckedImage As Bitmap
        Public Shadows Property DefaultFont As Font = New Font("宋体", 9)
        Public Property DisplayRowNumber As Boolean
        Public Property DisplayRowArrow As Boolean
        Public Property AllowUserSort As Boolean
        Public Property NullText As String = ""
        Public Property GridColor As Color = Color.Silver
        Public Property BackColor1 As Color = Color.White
        Public Property BackColor2 As Color = Color.White
        Public Property CellBorderColor As Color
        Public Property DisplayFocusRect As Boolean = True
        ''' <summary>
        ''' AllowUserResizing, like AllowUserSort and DisplayRowArrow, is only stored in this stub,
        ''' so the user can never drag, sort or see a row arrow; FlexCell acts on these settings.
        ''' </summary>
        Public Property AllowUserResizing As ResizeEnum = ResizeEnum.resizeBoth
        Public Property DisplayClientBorder As Boolean = True

        Friend rws As New List(Of Row)
        Private cls As New List(Of Column)
        Friend merges As New List(Of Rectangle)
        Private ar, ac As Integer
        Private cx(), cy() As Integer
        Private redr As Boolean = True
        Private defh As Integer = 20
        Private dv As DataView
        Private lm As CurrencyManager
        Private sb As ScrollBarsEnum = ScrollBarsEnum.ssBoth

        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
            BackColor = Color.White
            Controls.Add(tb) : Controls.Add(cb)
            tb.Visible = False : cb.Visible = False
            Cols = 5 : Rows = 10
        End Sub

        Public Property Rows As Integer
            Get
                Return rws.Count
            End Get
            Set(value As Integer)
                While rws.Count > value
                    rws.RemoveAt(rws.Count - 1)
                End While
                While rws.Count < value
                    Dim w As New Row With {.g = Me}
                    For c As Integer = 1 To cls.Count
                        w.cells.Add(New CellData)
                    Next
                    rws.Add(w)
                End While
                fix()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return cls.Count
            End Get
            Set(value As Integer)
                While cls.Count > value
                    cls.RemoveAt(cls.Count - 1)
                    For Each w In rws
                        w.cells.RemoveAt(w.cells.Count - 1)
                    Next
                End While
                While cls.Count < value
                    cls.Add(New Column With {.g = Me})
                    For Each w In rws
                        w.cells.Add(New CellData)
                    Next
                End While
                fix()
            End Set
        End Property

        Private Sub fix()
            ar = Math.Max(Math.Min(ar, Rows - 1), Math.Min(1, Rows - 1))
            ac = Math.Max(Math.Min(ac, Cols - 1), Math.Min(1, Cols - 1))
            merges.RemoveAll(Function(m) m.Bottom > Rows Or m.Right > Cols)
            redraw()
        End Sub

        Public Property DefaultRowHeight As Integer
            Get
                Return defh
            End Get
            Set(value As Integer)
                defh = value : redraw()
            End Set
        End Property

        Public Property AutoRedraw As Boolean
            Get
                Return redr
            End Get
            Set(value As Boolean)
                redr = value : redraw()
            End Set
        End Property

        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim p As CreateParams = MyBase.CreateParams
                If DisplayClientBorder Then p.Style = p.Style Or &H800000
                Return p
            End Get
        End Property

        Public Property ScrollBars As ScrollBarsEnum
            Get
                Return sb
            End Get
            Set(value As ScrollBarsEnum)
                sb = value : AutoScroll = value <> ScrollBarsEnum.ssNone
            End Set
        End Property

        Public Function Cell(r As Integer, c As Integer) As Cell
            Return New Cell(Me, r, c)
        End Function

        Public Function Column(c As Integer) As Column
            Return cls(c)
        End Function

        Public Function Row(r As Integer) As Row
            Return rws(r)
        End Function

        Public Function Range(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Range
            Return New Range(Me, r1, c1, r2, c2)
        End Function

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return New Cell(Me, ar, ac)
            End Get
        End Property

        Public Function ComboBox(c As Integer) As ComboBox
            Return cb
        End Function

        Public ReadOnly Property ListManager As CurrencyManager
            Get
                Return lm
            End Get
        End Property

        ''' <summary>
        ''' The redraw argument is ignored in this stub, and each added row repaints through the
        ''' Rows setter unless AutoRedraw is off; FlexCell's AddItem holds back repainting when
        ''' redraw is False.
        ''' </summary>
        Public Sub AddItem(text As String, redraw As Boolean)
            Rows += 1
            Dim p() As String = text.Split(ControlChars.Tab)
            For i As Integer = 0 To Math.Min(p.Length, Cols - 1) - 1
                rws(Rows - 1).cells(i + 1).Text = p(i)
            Next
        End Sub

        Public Sub InsertRow(r As Integer, n As Integer)
            For i As Integer = 1 To n
                Dim w As New Row With {.g = Me}
                For c As Integer = 1 To Cols
                    w.cells.Add(New CellData)
                Next
                rws.Insert(r, w)
            Next
            merges = merges.ConvertAll(Function(m) If(m.Top >= r, New Rectangle(m.X, m.Y + n, m.Width, m.Height), If(m.Bottom > r, New Rectangle(m.X, m.Y, m.Width, m.Height + n), m)))
            redraw()
        End Sub

        Public Sub InsertCol(c As Integer, n As Integer)
            For i As Integer = 1 To n
                cls.Insert(c, New Column With {.g = Me})
                For Each w In rws
                    w.cells.Insert(c, New CellData)
                Next
            Next
            merges = merges.ConvertAll(Function(m) If(m.Left >= c, New Rectangle(m.X + n, m.Y, m.Width, m.Height), If(m.Right > c, New Rectangle(m.X, m.Y, m.Width + n, m.Height), m)))
            redraw()
        End Sub

        Public Sub SetDataBinding(t As DataTable)
            If dv IsNot Nothing Then RemoveHandler dv.ListChanged, AddressOf reload
            dv = t.DefaultView
            lm = CType(BindingContext(dv), CurrencyManager)
            AddHandler dv.ListChanged, AddressOf reload
            reload(Nothing, Nothing)
        End Sub

        Private Sub reload(s As Object, e As EventArgs)
            Rows = dv.Count + 1 : Cols = dv.Table.Columns.Count + 1
            For c As Integer = 1 To Cols - 1
                rws(0).cells(c).Text = dv.Table.Columns(c - 1).ColumnName
                For r As Integer = 1 To Rows - 1
                    Dim v As Object = dv(r - 1)(c - 1)
                    rws(r).cells(c).Text = If(IsDBNull(v), NullText, v.ToString)
                Next
            Next
        End Sub

        Friend Sub settext(r As Integer, c As Integer, t As String)
            If dv IsNot Nothing And r > 0 And c > 0 Then
                dv(r - 1).Row(c - 1) = If(t = "", CObj(DBNull.Value), t)
            Else
                rws(r).cells(c).Text = t : redraw()
            End If
        End Sub

        Friend Sub redraw()
            If Not redr Then Return
            ReDim cx(Cols), cy(Rows)
            For i As Integer = 0 To Cols - 1
                cx(i + 1) = cx(i) + cls(i).w
            Next
            For i As Integer = 0 To Rows - 1
                cy(i + 1) = cy(i) + rws(i).Height
            Next
            AutoScrollMinSize = New Size(cx(Cols), cy(Rows))
            Invalidate()
        End Sub
    End Class
End Namespace
