Imports C1.Win.C1FlexGrid.Classic

' One test a job of fmAP102 (but cmdExit's End, which ends the process), through the form as
' the start joins it, against the database ap102_test that db/setup.sh makes.
Public Class JobTests
  Implements IDisposable

  ''' <summary>
  ''' The form under test, made by Open or by a test itself and disposed in Dispose.
  ''' </summary>
  Private fm As fmAP102
  ''' <summary>
  ''' The label texts of each dialog that AnswerDialog answers, joined with spaces, in the order the
  ''' dialogs opened.
  ''' </summary>
  Private ReadOnly Said As New List(Of String)
  ''' <summary>
  ''' The timer's ticks run inside a dialog's modal message loop, so it can answer a dialog while
  ''' the action that opened it is still blocked in ShowDialog.
  ''' </summary>
  Private ReadOnly Answerer As New Timer With {.Interval = 100}
  Private ReadOnly Answers As New Queue(Of DialogResult)

  ''' <summary>
  ''' This sets the globals that Main would set, with a fresh temporary log file and an error file
  ''' that does not exist yet, and empties both tables so each test starts from no rows.
  ''' </summary>
  Public Sub New()
    gUserID = "tester"
    gLOGFile = IO.Path.GetTempFileName()
    gERRFile = gLOGFile & ".err"
    goFC = New FitsConn("Server=localhost;Database=ap102_test;User ID=ap102;Password=ap102;CharSet=utf8mb4")
    goFC.Execute("Delete From Shift", 0)
    goFC.Execute("Delete From RptTimeSet", 0)
    AddHandler Answerer.Tick, AddressOf AnswerDialog
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    Answerer.Stop()
    If fm IsNot Nothing Then fm.Dispose()
  End Sub

  ''' <summary>
  ''' DoEvents lets the form's start-up work, such as filling the grids, run before the test asserts
  ''' on it.
  ''' </summary>
  Private Sub Open()
    fm = New fmAP102
    fm.Show()
    Application.DoEvents()
  End Sub

  ''' <summary>
  ''' Rows joins the first column of every row with commas; a null field gives "" through &amp; "",
  ''' and no rows give "".
  ''' </summary>
  Private Function Rows(ByVal sql As String) As String
    Dim rs As FitsRS = goFC.Execute(sql, 0)
    Dim out As New List(Of String)
    Do Until rs.EOF
      out.Add(rs.Item(0) & "")
      rs.MoveNext()
    Loop
    Return String.Join(",", out)
  End Function

  ''' <summary>
  ''' Rows 1 to Rows - 1 are the data rows, so the header is left out; a grid with only its header
  ''' gives Range(1, 0), which is empty and gives "".
  ''' </summary>
  Private Shared Function GridCol(ByVal fg As C1FlexGridClassic, ByVal col As Integer) As String
    Return String.Join(",", Enumerable.Range(1, fg.Rows - 1).Select(Function(r) fg.TextMatrix(r, col)))
  End Function

  ' The dialogs that the next action opens are answered in turn, and what each says is noted.
  Private Sub Answer(ByVal ParamArray results() As DialogResult)
    ' The answers must be queued before the action, because the action does not return until its
    ' dialogs close.
    For Each r As DialogResult In results
      Answers.Enqueue(r)
    Next
    Answerer.Start()
  End Sub

  ''' <summary>
  ''' Each tick answers at most one dialog, the first visible modal form other than fm, and setting
  ''' DialogResult closes it; a tick with no dialog open does nothing and waits for the next.
  ''' </summary>
  Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
    For Each f As Form In Application.OpenForms
      If f.Modal AndAlso f IsNot fm AndAlso f.Visible Then
        Said.Add(String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
        f.DialogResult = Answers.Dequeue()
        If Answers.Count = 0 Then Answerer.Stop()
        Exit For
      End If
    Next
  End Sub

  ' What a user's mouse does to a control, raised as WinForms raises it.
  Private Shared Sub Raise(ByVal ctl As Control, ByVal onEvent As String)
    ' Raise calls the control's protected On method by reflection, so the form's handlers run as
    ' if the user had clicked; it fits only methods that take a plain EventArgs.
    GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
  End Sub

  ' Types the text into a cell and leaves it; False when the cell does not open for editing.
  Private Shared Function EditCell(ByVal fg As C1FlexGridClassic, ByVal row As Integer, ByVal col As Integer, ByVal text As String) As Boolean
    ' BeginEdit acts on the current cell, so the cell is made current first; BeginEdit returns
    ' False for a read-only cell or when the grid's BeforeEdit handler cancels; EndEdit raises
    ' ValidateEdit, and a cancel there restores the old value.
    fg.CurrentCell = CType(fg, DataGridView).Rows(row - 1).Cells(col)
    If Not fg.BeginEdit(True) Then Return False
    fg.EditingControl.Text = text
    fg.EndEdit()
    Return True
  End Function

  <Fact>
  Public Sub StartShowsBothTablesInOrder()
    ' The rows are inserted out of order, so the ascending grid order shows the form sorts by
    ' ShiftID.
    goFC.Execute("Insert Into Shift (ShiftID, ShiftName) values (2, 'B'), (1, 'A')", 0)
    goFC.Execute("Insert Into RptTimeSet (ListNo, RptTimeName) values (5, 'Y'), (3, 'X')", 0)
    Open()
    Assert.Equal("1,2", GridCol(fm.fgShift, 1))
    Assert.Equal("A,B", GridCol(fm.fgShift, 2))
    Assert.Equal("3,5", GridCol(fm.fgRptTimeSet, 1))
    Assert.Equal("代號", fm.fgShift.TextMatrix(0, 1))
    Assert.True(fm.fgShift.ColHidden(0) And fm.fgRptTimeSet.ColHidden(0))
    Assert.Equal(Rows("Select RNo From Shift Order By ShiftID"), GridCol(fm.fgShift, 0))
    ' lblMode shows gUserID, and lblDate shows today in gCalendar's format.
    Assert.Equal({"AP102", Format(Now, "yyyy-MM-dd"), "tester", "U.211227"}, {fm.lblProgID.Text, fm.lblDate.Text, fm.lblMode.Text, fm.lblMsg.Text})
    Assert.Contains("AP102", fm.Text)
    Assert.Equal(2, fm.tabPage.TabPages.Count)
    Assert.False(fm.tabPage.TabPages.Contains(fm.pag3))
    Assert.Contains("AP102: U.211227", IO.File.ReadAllText(gLOGFile))
  End Sub

  <Fact>
  Public Sub AddShiftTakesNextID()
    Open()
    fm.cmdAdd1.PerformClick()
    ' On an empty table the first ID is 1; after the row is renumbered to 7, the next is 8, the
    ' largest ID plus one, not the row count plus one, which would give 2.
    Assert.Equal("1", Rows("Select ShiftID From Shift"))
    goFC.Execute("Update Shift Set ShiftID = 7", 0)
    fm.cmdAdd1.PerformClick()
    Assert.Equal("7,8", Rows("Select ShiftID From Shift Order By ShiftID"))
    Assert.Equal("班別 HH:MM HH:MM", Rows("Select Concat_WS(' ', ShiftName, TimeB, TimeE) From Shift Where ShiftID = 8"))
    Assert.Equal("7,8", GridCol(fm.fgShift, 1))
  End Sub

  <Fact>
  Public Sub EditShiftCell()
    goFC.Execute("Insert Into Shift (ShiftID, ShiftName, TimeB, TimeE) values (1, 'A', '08:00', '16:00')", 0)
    Open()
    ' A valid time is saved with no dialog, and column 7 then shows the UpdDate that the database
    ' holds.
    Assert.True(EditCell(fm.fgShift, 1, 3, "09:15"))
    Assert.Empty(Said)
    Assert.Equal("09:15", Rows("Select TimeB From Shift"))
    Assert.Equal(Rows("Select UpdDate From Shift"), fm.fgShift.TextMatrix(1, 7))
    Assert.NotEqual("", fm.fgShift.TextMatrix(1, 7))
    ' These are a one-digit hour, hour 24 and the placeholder: each opens one error dialog, and
    ' the cell goes back to 16:00.
    For Each bad As String In {"8:30", "24:00", "HH:MM"}
      Answer(DialogResult.OK)
      EditCell(fm.fgShift, 1, 4, bad)
      Assert.Equal("16:00", fm.fgShift.TextMatrix(1, 4))
    Next
    Assert.All(Said, Sub(s) Assert.Contains("時間格式錯誤", s))
    Assert.Equal(3, Said.Count)
    Answer(DialogResult.OK)
    ' An ID of 0 is refused with a dialog, and both the grid and the database keep ID 1.
    EditCell(fm.fgShift, 1, 1, "0")
    Assert.Equal("1", fm.fgShift.TextMatrix(1, 1))
    Assert.Equal("1 16:00", Rows("Select Concat_WS(' ', ShiftID, TimeE) From Shift"))
    ' Columns 6 and 7 do not open for editing, so EditCell returns False.
    Assert.False(EditCell(fm.fgShift, 1, 6, "x"))
    Assert.False(EditCell(fm.fgShift, 1, 7, "x"))
  End Sub

  <Fact>
  Public Sub DeleteSelectedShiftsAfterYes()
    goFC.Execute("Insert Into Shift (ShiftID) values (1), (2), (3)", 0)
    Open()
    ' Setting Row to 3 selects only grid row 3, and the next line adds grid row 2, so two rows are
    ' selected: No deletes nothing, and Yes deletes IDs 2 and 3.
    fm.fgShift.Row = 3
    CType(fm.fgShift, DataGridView).Rows(1).Selected = True
    Answer(DialogResult.No)
    fm.cmdDel1.PerformClick()
    Assert.Equal("1,2,3", Rows("Select ShiftID From Shift Order By ShiftID"))
    Answer(DialogResult.Yes)
    fm.cmdDel1.PerformClick()
    Assert.Equal("1", Rows("Select ShiftID From Shift"))
    Assert.Equal("1", GridCol(fm.fgShift, 1))
    Assert.Equal("共刪除資料筆數:2", fm.lblMsg.Text)
    Assert.All(Said, Sub(s) Assert.Equal("確定要刪除選取資料嗎?", s))
  End Sub

  <Fact>
  Public Sub AddTimeSlotTakesNextListNo()
    Open()
    fm.tabPage.SelectedTab = fm.pag2
    fm.cmdAdd2.PerformClick()
    Assert.Equal("1", Rows("Select ListNo From RptTimeSet"))
    ' The same largest-plus-one rule applies here: after renumbering to 4, the next ListNo is 5.
    goFC.Execute("Update RptTimeSet Set ListNo = 4", 0)
    fm.cmdAdd2.PerformClick()
    Assert.Equal("4,5", Rows("Select ListNo From RptTimeSet Order By ListNo"))
    Assert.Equal("4,5", GridCol(fm.fgRptTimeSet, 1))
    Assert.Equal("時段", fm.fgRptTimeSet.TextMatrix(2, 2))
  End Sub

  <Fact>
  Public Sub DeleteSelectedTimeSlot()
    goFC.Execute("Insert Into RptTimeSet (ListNo) values (1), (2)", 0)
    Open()
    fm.tabPage.SelectedTab = fm.pag2
    fm.fgRptTimeSet.Row = 2
    Answer(DialogResult.Yes)
    fm.cmdDel2.PerformClick()
    Assert.Equal("1", Rows("Select ListNo From RptTimeSet"))
    Assert.Equal("1", GridCol(fm.fgRptTimeSet, 1))
    Assert.Equal("共刪除資料筆數:1", fm.lblMsg.Text)
  End Sub

  <Fact>
  Public Sub EditTimeSlotCell()
    goFC.Execute("Insert Into RptTimeSet (ListNo, RptTimeName) values (1, 'X')", 0)
    Open()
    fm.tabPage.SelectedTab = fm.pag2
    Answer(DialogResult.OK)
    ' A non-numeric ListNo opens exactly one dialog and leaves the cell at 1.
    EditCell(fm.fgRptTimeSet, 1, 1, "abc")
    Assert.Equal({"此欄位必須輸入數值"}, Said)
    Assert.Equal("1", fm.fgRptTimeSet.TextMatrix(1, 1))
    EditCell(fm.fgRptTimeSet, 1, 2, "Z")
    Assert.Equal("1 Z", Rows("Select Concat_WS(' ', ListNo, RptTimeName) From RptTimeSet"))
    Assert.Equal(Rows("Select UpdDate From RptTimeSet"), fm.fgRptTimeSet.TextMatrix(1, 7))
  End Sub

  <Fact>
  Public Sub GridClickShowsFormatHint()
    Open()
    ' A click on either grid shows the same format hint, and a click on the message label clears
    ' it.
    Raise(fm.fgRptTimeSet, "OnClick")
    Assert.Equal("格式(5碼): HH:mm", fm.lblMsg.Text)
    Raise(fm.lblMsg, "OnClick")
    Assert.Equal("", fm.lblMsg.Text)
    Raise(fm.fgShift, "OnClick")
    Assert.Equal("格式(5碼): HH:mm", fm.lblMsg.Text)
  End Sub

  ' The tip that a ToolTip of the form's code gives the label (Mono keeps them in MouseEnter).
  Private Shared Function LastTip(ByVal lbl As Label) As String
    Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static
    ' ToolTip keeps its handler in the label's private event list, so it is found through the
    ' MouseEnter key; Last takes the most recently added ToolTip, whose tip is the one the label
    ' now shows.
    Dim events As ComponentModel.EventHandlerList = GetType(ComponentModel.Component).GetProperty("Events", flags).GetValue(lbl)
    Dim handler As [Delegate] = events(GetType(Control).GetField("MouseEnterEvent", flags).GetValue(Nothing))
    Return handler.GetInvocationList().Select(Function(d) d.Target).OfType(Of ToolTip)().Last().GetToolTip(lbl)
  End Function

  <Fact>
  Public Sub ProgramFileTimes()
    Open()
    ' Before the click the tip is App.UpdateDate, and after the click it is the executable's
    ' creation time as text.
    Assert.Equal(App.UpdateDate, LastTip(fm.lblProgID))
    Raise(fm.lblProgID, "OnClick")
    ' Under the test host the startup folder is the host's, not the one that holds AP102.exe.
    Dim exe As String = IO.Path.Combine(Application.StartupPath, "AP102.exe")
    Assert.Equal(CStr(IO.File.GetCreationTime(exe)), LastTip(fm.lblProgID))
  End Sub

  <Fact>
  Public Sub MissingFilesAndErrorFile()
    Open()
    ' Neither file exists now, since the test never writes the error file, so both double-clicks
    ' report a missing file.
    gLOGFile = gERRFile & ".missing"
    Raise(fm.lblDate, "OnDoubleClick")
    Assert.Equal("沒找到檔案:" & gLOGFile, fm.lblMsg.Text)
    Raise(fm.lblMode, "OnDoubleClick")
    Assert.Equal("沒找到檔案:" & gERRFile, fm.lblMsg.Text)
    ' Pointing goFC at a database that does not exist makes cmdAdd1's work fail, and the failure
    ' is written to the error file; the next test's constructor sets goFC again.
    goFC = New FitsConn("Server=localhost;Database=ap102_none;User ID=ap102;Password=ap102")
    fm.cmdAdd1.PerformClick()
    Assert.Contains("cmdAdd1_Click", IO.File.ReadAllText(gERRFile))
  End Sub

  <Fact>
  Public Sub ShowFormReturnsAfterExit()
    ' The form is not shown first: the timer clicks cmdExit once ShowForm's message loop is
    ' running, and the test checks the form is hidden after ShowForm returns.
    fm = New fmAP102
    Dim t As New Timer With {.Interval = 100}
    AddHandler t.Tick, Sub()
                         t.Stop()
                         fm.cmdExit.PerformClick()
                       End Sub
    t.Start()
    fm.ShowForm()
    Assert.False(fm.Visible)
  End Sub

  <Fact>
  Public Sub TestButtonTellsThirdOfMonth()
    Open()
    ' Three dialogs open in turn; the third names the part of the month, for example day 15, which
    ' is past 10 and at most 20, gives 中旬.
    Answer(DialogResult.OK, DialogResult.Yes, DialogResult.Yes)
    Raise(fm.Button1, "OnClick")
    Dim third As String = If(Today.Day <= 10, "上旬", If(Today.Day <= 20, "中旬", "下旬"))
    Assert.Equal({"", Format(Today, "dd"), "這是" & third & ":" & Format(Today, "dd")}, Said)
  End Sub
End Class
