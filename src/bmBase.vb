Imports C1.Win.C1FlexGrid.Classic

''' <summary>
''' Globals and helpers that the program's forms share.
''' </summary>
Public Module bmBase
  Public goFC As FitsConn
  Public vSQL As String
  Public gUserID As String = ""
  Public gCalendar As String = "yyyy-MM-dd"
  Public gLOGFile As String = ""
  Public gERRFile As String = ""

  ' The text in the language psLang; only the program's own language ("") ships.
  Public Function _T(ByVal psText As String, ByVal psLang As String) As String
    Return psText
  End Function

  ' The window caption: the program's name and title, with its version when pbVersion is set.
  Public Sub initCaption(ByVal frm As Form, ByVal pbVersion As Boolean)
    frm.Text = App.EXEName & " " & _T(App.Title, "") & If(pbVersion, " " & App.Version, "")
  End Sub

  ' Puts the form in the bottom right corner of the screen's working area.
  Public Sub RBottomForm(ByVal frm As Form)
    Dim wa As Rectangle = Screen.GetWorkingArea(frm)
    frm.StartPosition = FormStartPosition.Manual
    frm.Location = New Point(wa.Right - frm.Width, wa.Bottom - frm.Height)
  End Sub

  ' Fits the form into the screen's working area where the screen is smaller than the form.
  Public Sub SetDispPM(ByVal frm As Form)
    Dim wa As Rectangle = Screen.GetWorkingArea(frm)
    frm.Bounds = Rectangle.Intersect(frm.Bounds, wa)
  End Sub

  Public Sub DoEvents()
    Application.DoEvents()
  End Sub

  Private Sub AppendLine(ByVal psFile As String, ByVal psText As String)
    IO.File.AppendAllText(psFile, Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & psText & vbCrLf)
  End Sub

  Public Sub WriteLog(ByVal psMsg As String)
    AppendLine(gLOGFile, psMsg)
  End Sub

  ' Writes the pending error, with the procedure it happened in, to the error file.
  Public Sub ErrorProc(ByVal psProc As String)
    AppendLine(gERRFile, App.EXEName & " " & psProc & ": " & Err.Number & " " & Err.Description)
  End Sub

  ' Makes the grid's columns from captions separated by "|", with no data rows.
  Public Sub FGSetHeader(ByVal fg As C1FlexGridClassic, ByVal psCaps As String)
    Dim caps() As String = Split(psCaps, "|")
    fg.Rows = 1
    fg.Cols = caps.Length
    For i As Integer = 0 To caps.Length - 1
      fg.TextMatrix(0, i) = caps(i)
    Next
  End Sub

  ' Fills the grid's data rows with the record set's rows; the header row stays.
  Public Sub FGLoad(ByVal fg As C1FlexGridClassic, ByVal rs As FitsRS)
    fg.Rows = 1
    Do Until rs.EOF
      fg.Rows = fg.Rows + 1
      For i As Integer = 0 To fg.Cols - 1
        fg.TextMatrix(fg.Rows - 1, i) = rs.Item(i) & ""
      Next
      rs.MoveNext()
    Loop
  End Sub

  Public Sub FGLoad(ByVal fg As C1FlexGridClassic, ByVal psSQL As String)
    FGLoad(fg, goFC.Execute(psSQL, 0))
  End Sub

  ' Shows a message in the label; a kind other than 0 shows it in red, as a warning.
  Public Sub DisplblMsg(ByVal lbl As Label, ByVal psMsg As String, ByVal pnKind As Integer)
    lbl.ForeColor = If(pnKind = 0, SystemColors.ControlText, Color.Red)
    lbl.Text = psMsg
  End Sub

  Public Function FileExists(ByVal psPath As String) As Boolean
    Return IO.File.Exists(psPath)
  End Function

  ' Opens the text file with the system's viewer; Mono's shell opens no files, so xdg-open does.
  Public Sub OpenTxtFile(ByVal psPath As String)
    If Environment.OSVersion.Platform = PlatformID.Unix Then
      Process.Start("xdg-open", """" & psPath & """")
    Else
      Process.Start(psPath)
    End If
  End Sub

  ' The text as a quoted SQL literal, quotes doubled; with pbNullIfEmpty an empty text is NULL.
  Public Function QuotStr(ByVal psText As String, ByVal pbNullIfEmpty As Boolean) As String
    If pbNullIfEmpty AndAlso psText = "" Then Return "NULL"
    Return "'" & Replace(psText, "'", "''") & "'"
  End Function

  ' The program's start: one copy at a time, then the user, log and error files and database.
  Public Sub Main()
    If App.PrevInstance Then
      MsgBox(_T("程式已在執行中", ""))
      Exit Sub
    End If
    gUserID = Environment.UserName
    gLOGFile = IO.Path.Combine(App.Path, App.EXEName & ".log")
    gERRFile = IO.Path.Combine(App.Path, App.EXEName & ".err")
    goFC = New FitsConn(Configuration.ConfigurationManager.ConnectionStrings("AP102").ConnectionString)
    Application.Run(New fmAP102)
  End Sub
End Module
