Imports System.IO
Imports System.Reflection
Imports SQlite_Sample_Yahoo
Imports Xunit

' Drives Form1 as the program shows it: the message boxes it opens are answered by a timer.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The database file next to the program's assembly. SetCat and ReadCat use this file, and the
    ''' first test moves it aside so that the form fails to start.
    ''' </summary>
    Private ReadOnly dbFile As String = Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), "SQlite_Sample_Yahoo.db")
    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' The titles of the answered message boxes, in the order they were answered. This list is
    ''' never cleared, so a test that calls Answering more than once sees every title.
    ''' </summary>
    Private ReadOnly captions As New List(Of String)
    ''' <summary>
    ''' Each timer tick hands one queued answer to the current box, in first-in first-out order.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread and keeps ticking while a modal box runs its
    ''' own message loop. That lets it answer boxes while the action is blocked inside them.
    ''' </summary>
    Private WithEvents AnswerTimer As New Timer() With {.Interval = 50}

    ''' <summary>
    ''' Replaces the whole Cat table with the given rows. Each row is spliced into the SQL as
    ''' written, so text values must carry their own quotes. Passing no rows leaves the table empty.
    ''' </summary>
    Private Sub SetCat(ParamArray rows As String())
        Dim DB As New SQLite_NET(dbFile)
        DB.Open()
        DB.ExecuteNonQuery("DELETE FROM Cat")
        For Each row As String In rows
            DB.ExecuteNonQuery("INSERT INTO Cat VALUES (" & row & ")")
        Next
        DB.Close()
    End Sub

    Private Function ReadCat() As DataTable
        Dim DB As New SQLite_NET(dbFile)
        DB.Open()
        ' The rows are sorted by No so that row indices are stable. For example, the register test
        ' finds the new No 8 at index 2, after Nos 3 and 7.
        ReadCat = DB.ExecuteQuery("SELECT No,Name,Sex,Age,KindCd,Favorite FROM Cat ORDER BY No")
        DB.Close()
    End Function

    ' Runs the action with the message boxes' answers queued, then lets the form settle.
    Private Sub Answering(action As Action, ParamArray results As DialogResult())
        For Each r As DialogResult In results
            answers.Enqueue(r)
        Next
        ' The timer starts before the action because the action may block in a modal box until the
        ' timer answers it.
        AnswerTimer.Start()
        action()
        ' Pumps messages until every answer is used and the timer has stopped itself. The
        ' ten-second limit stops a missing box from hanging the test, and Assert.Empty then fails
        ' the test.
        Dim until As Date = Now.AddSeconds(10)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop While (answers.Count > 0 OrElse AnswerTimer.Enabled) AndAlso Now < until
        Assert.Empty(answers)
    End Sub

    Private Sub AnswerTimer_Tick(sender As Object, e As EventArgs) Handles AnswerTimer.Tick
        ' Any visible open form other than the form under test is taken to be the message box
        ' currently shown.
        Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot form AndAlso f.Visible)
        If box IsNot Nothing AndAlso answers.Count > 0 Then
            captions.Add(box.Text)
            ' Setting DialogResult closes a modally shown form, and its show call returns this
            ' value.
            box.DialogResult = answers.Dequeue()
        ElseIf box Is Nothing AndAlso answers.Count = 0 Then
            AnswerTimer.Stop()
        End If
    End Sub

    Private Sub Start(ParamArray results As DialogResult())
        ' Showing the form runs its start-up code, and any boxes that code opens are answered with
        ' the given results.
        Answering(AddressOf form.Show, results)
    End Sub

    Private Sub DoubleClickRow(index As Integer)
        ' The current cell is set only when the row exists, but the double click is still raised.
        ' This lets a test check the form with an empty grid.
        If index < form.DataGridView1.Rows.Count Then form.DataGridView1.CurrentCell = form.DataGridView1.Rows(index).Cells(0)
        ' OnDoubleClick is protected on Control, so reflection is used to raise DoubleClick
        ' without mouse input.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.DataGridView1, {EventArgs.Empty})
    End Sub

    Private Function Inputs() As String()
        ' The order matches the Cat columns No, Name, Sex, Age, KindCd, Favorite, so the result
        ' can be compared to a row's values.
        Return {form.TextBox_No.Text, form.TextBox_Name.Text, form.TextBox_Sex.Text, form.TextBox_Age.Text, form.TextBox_KindCd.Text, form.TextBox_Favorite.Text}
    End Function

    <Fact>
    Public Sub StartWithoutDatabaseReportsItAndEnds()
        ' Finally puts the file back even if Start throws, so the other tests still find the
        ' database.
        File.Move(dbFile, dbFile & ".away")
        Try
            Start(DialogResult.OK)
        Finally
            File.Move(dbFile & ".away", dbFile)
        End Try
        Assert.Equal({"Error"}, captions)
        Assert.False(form.Visible)
        Assert.Equal(0, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub StartListsEveryRowReadOnlyWithTheCount()
        SetCat("1,'Tama','F','2','01','fish'", "2,'Mike','M','5','02','milk'")
        Start()
        Assert.Empty(captions)
        Assert.Equal("2", form.Label_Count.Text)
        Assert.Equal(2, form.DataGridView1.Rows.Count)
        Assert.Equal("milk", form.DataGridView1.Rows(1).Cells("Favorite").Value)
        Assert.All(form.DataGridView1.Columns.Cast(Of DataGridViewColumn), Sub(c) Assert.True(c.ReadOnly))
    End Sub

    <Fact>
    Public Sub DoubleClickFillsTheInputsAndClearEmptiesThem()
        SetCat("1,'Tama','F','2','01','fish'", "2,'Mike','M','5','02','milk'")
        Start()
        DoubleClickRow(1)
        Assert.Equal({"2", "Mike", "M", "5", "02", "milk"}, Inputs())
        form.Button_Clear.PerformClick()
        Assert.All(Inputs(), Sub(text) Assert.Equal("", text))
    End Sub

    <Fact>
    Public Sub RegisterAddsTheNextNoKeepingQuotesUnlessAnsweredNo()
        ' Nos 3 and 7 leave a gap on purpose. The expected new No is 8, one above the largest, not
        ' the row count plus one, which would be 3.
        SetCat("3,'Tama','F','2','01','fish'", "7,'Mike','M','5','02','milk'")
        Start()
        ' The apostrophe checks that the saved name is quoted correctly in the SQL.
        form.TextBox_Name.Text = "O'Neil"
        form.TextBox_Sex.Text = "M"
        form.TextBox_Age.Text = "1"
        form.TextBox_KindCd.Text = "03"
        form.TextBox_Favorite.Text = "tuna"
        ' Answering No to the confirmation must save nothing and leave the inputs as typed.
        Answering(AddressOf form.Button_Save.PerformClick, DialogResult.No)
        Assert.Equal(2, ReadCat().Rows.Count)
        Assert.Equal("O'Neil", form.TextBox_Name.Text)

        Answering(AddressOf form.Button_Save.PerformClick, DialogResult.Yes, DialogResult.OK)
        Assert.Equal({"確認", "確認", "完了"}, captions)
        Dim added As DataRow = ReadCat().Rows(2)
        ' The saved No is expected back as a 64-bit integer, while the other columns come back as
        ' text.
        Assert.Equal({CObj(8L), "O'Neil", "M", "1", "03", "tuna"}, added.ItemArray)
        Assert.Equal("3", form.Label_Count.Text)
        Assert.All(Inputs(), Sub(text) Assert.Equal("", text))
    End Sub

    <Fact>
    Public Sub UpdateChangesThePickedRow()
        SetCat("1,'Tama','F','2','01','fish'", "2,'Mike','M','5','02','milk'")
        Start()
        DoubleClickRow(0)
        form.TextBox_Name.Text = "Kuro"
        Answering(AddressOf form.Button_Save.PerformClick, DialogResult.Yes, DialogResult.OK)
        Assert.Equal({"確認", "完了"}, captions)
        Assert.Equal({CObj(1L), "Kuro", "F", "2", "01", "fish"}, ReadCat().Rows(0).ItemArray)
        Assert.Equal("Kuro", form.DataGridView1.Rows(0).Cells("Name").Value)
        Assert.Equal("", form.TextBox_No.Text)
    End Sub

    <Fact>
    Public Sub DeleteNeedsAPickedRowAndEmptiesTheListAfterTheLast()
        SetCat("5,'Tama','F','2','01','fish'")
        Start()
        ' With no row picked, Delete is expected to show only an Error box and keep the row.
        Answering(AddressOf form.Button_Delete.PerformClick, DialogResult.OK)
        Assert.Equal({"Error"}, captions)
        Assert.Equal(1, ReadCat().Rows.Count)

        DoubleClickRow(0)
        Answering(AddressOf form.Button_Delete.PerformClick, DialogResult.Yes, DialogResult.OK)
        Assert.Equal({"Error", "確認", "完了"}, captions)
        Assert.Equal(0, ReadCat().Rows.Count)
        Assert.Equal("0", form.Label_Count.Text)
        Assert.Equal(0, form.DataGridView1.Rows.Count)
        ' The grid is now empty, so no cell is picked, and the double click must leave the inputs
        ' empty.
        DoubleClickRow(0)
        Assert.Equal("", form.TextBox_No.Text)
    End Sub

    <Fact>
    Public Sub InputIsYellowWhileFocusedAndWhiteAfter()
        SetCat()
        Start()
        ' The Name box is expected to have focus right after the form is shown.
        Assert.Equal(Color.Yellow, form.TextBox_Name.BackColor)
        form.TextBox_Sex.Focus()
        Assert.Equal(Color.White, form.TextBox_Name.BackColor)
        Assert.Equal(Color.Yellow, form.TextBox_Sex.BackColor)
    End Sub

    <Fact>
    Public Sub PlaceholderIsDrawnOnlyOnAnEmptyBox()
        SetCat()
        Start()
        Dim box As TextBoxEx = form.TextBox_Favorite
        box.Placeholder = "fish"
        ' The pixels are read from the screen, so the form must be visible and uncovered for the
        ' count to mean anything.
        Assert.True(HintPixels(box) > 0)
        box.Text = "x"
        Assert.Equal(0, HintPixels(box))
    End Sub

    ' Counts the pixels of the box on screen that have the hint's colour.
    Private Function HintPixels(box As TextBoxEx) As Integer
        box.Refresh()
        Application.DoEvents()
        Dim rect As Rectangle = box.RectangleToScreen(box.ClientRectangle)
        Dim count As Integer = 0
        Using shot As New Bitmap(rect.Width, rect.Height)
            Using g As Graphics = Graphics.FromImage(shot)
                g.CopyFromScreen(rect.Location, Point.Empty, rect.Size)
            End Using
            For x As Integer = 0 To rect.Width - 1
                For y As Integer = 0 To rect.Height - 1
                    ' Only exact matches to ControlDark are counted. The test needs just any hint
                    ' pixel, or none at all.
                    If shot.GetPixel(x, y).ToArgb() = SystemColors.ControlDark.ToArgb() Then count += 1
                Next
            Next
        End Using
        Return count
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is disposed before the form so that no late tick looks through the open forms.
        AnswerTimer.Dispose()
        form.Dispose()
    End Sub
End Class
