' Drives Form1 as a user does: a fresh copy of the database, the window shown, and modal dialogs answered in turn.
Public Module Ui

    Public Sub Fresh()
        Dim db As String = Path.Combine(Application.StartupPath, "seating.mdb")
        File.Delete(db)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pristine.mdb"), db)
    End Sub

    ' A fresh database with the given rows (constant SQL), then the main window.
    Public Function Start(ParamArray seed() As String) As seating.Form1
        Fresh()
        For Each sql As String In seed
            seating.ClassDB.ExecuteNonQuery(sql)
        Next
        Dim f As New seating.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Calls a control's protected On... method, as the user's mouse or key would.
    Public Sub Raise(c As Control, name As String, e As EventArgs)
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ' A left click on cell (r, c) of a grid.
    Public Sub Click(g As FlexCell.Grid, r As Integer, c As Integer)
        Dim x As Integer = 1, y As Integer = 1
        For i As Integer = 0 To c - 1 : x += g.Column(i).Width : Next
        For i As Integer = 0 To r - 1 : y += g.Row(i).Height : Next
        Raise(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    ' Runs the action; each modal dialog that opens meanwhile gets the next answer ("ok", "yes", "no",
    ' "cancel", or text typed into its text box and accepted). Returns the text each dialog showed.
    Public Function Modal(action As Action, ParamArray answers() As String) As List(Of String)
        Dim seen As New List(Of String)
        Dim done As New List(Of Form)
        For Each f As Form In Application.OpenForms
            done.Add(f)
        Next
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If done.Contains(f) OrElse Not f.Visible Then Continue For
                    done.Add(f)
                    seen.Add(Shown(f))
                    Reply(f, If(seen.Count <= answers.Length, answers(seen.Count - 1), "ok"))
                    Exit For
                Next
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Function Shown(f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim s As String = f.Text
        If fi IsNot Nothing Then s &= vbLf & CStr(fi.GetValue(f))
        For Each c As Control In All(f)
            If TypeOf c Is Label Then s &= vbLf & c.Text
        Next
        Return s
    End Function

    Private Function All(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each k As Control In c.Controls
            l.Add(k)
            l.AddRange(All(k))
        Next
        Return l
    End Function

    Private Sub Reply(f As Form, answer As String)
        Dim r As DialogResult
        If Not IsNumeric(answer) AndAlso [Enum].TryParse(answer, True, r) Then
            For Each c As Control In All(f)
                Dim b = TryCast(c, Button)
                If b IsNot Nothing AndAlso b.DialogResult = r Then b.PerformClick() : Return
            Next
            If r = DialogResult.OK AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() : Return
            f.DialogResult = r
            Return
        End If
        For Each c As Control In All(f)
            Dim cb = TryCast(c, ComboBox)
            If (TypeOf c Is TextBox OrElse (cb IsNot Nothing AndAlso cb.DropDownStyle <> ComboBoxStyle.DropDownList)) AndAlso c.Visible AndAlso c.Enabled Then
                c.Text = answer
                Exit For
            End If
        Next
        If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
    End Sub

End Module
