' Lets a user view and edit two tables, Shift and RptTimeSet, each in its own grid on a tab page,
' and writes every change straight to the database through goFC. The constructor calls initForm,
' which fills both grids with SELECTs whose column order the FGShift_ and FGRptTime_ constants
' mirror. The Add buttons insert a row numbered one past the current maximum and reload the grid,
' the Delete buttons remove the selected rows by their hidden RNo, and the ValidateEdit handlers
' save each cell edit, checking times with IsHHMM, then show the stored UpdDate. msMODE, set only
' by ShowForm, decides whether Exit hides the form or ends the program. The status labels also
' open the log and error files on double-click.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Classic

Public Class fmAP102

    ''' <summary>
    ''' Shown in lblMsg and written to the log by initForm.
    ''' </summary>
    Private msVER_ID As String = "U.211227"

    ''' <summary>
    ''' Holds "MENU" only after ShowForm runs; otherwise it stays empty and cmdExit_Click ends the
    ''' whole program instead of hiding the form.
    ''' </summary>
    Private msMODE As String = ""
    ' The one tooltip of lblProgID: initForm makes it and lblProgID_Click changes its text.
    Private vtip As ToolTip


    ''' <summary>
    ''' Column positions in fgShift, in the same order as the SELECT in initForm and cmdAdd1_Click;
    ''' reordering that SELECT without changing these would send edits and deletes to the wrong
    ''' fields.
    ''' </summary>
    Private Const FGShift_RNo As Integer = 0
    Private Const FGShift_ShiftID As Integer = 1
    Private Const FGShift_ShiftName As Integer = 2
    Private Const FGShift_TimeB As Integer = 3
    Private Const FGShift_TimeE As Integer = 4
    Private Const FGShift_Remark As Integer = 5
    Private Const FGShift_FileDate As Integer = 6
    Private Const FGShift_UpdDate As Integer = 7

    ''' <summary>
    ''' Column positions in fgRptTimeSet, matching the SELECT order in initForm and cmdAdd2_Click.
    ''' </summary>
    Private Const FGRptTime_RNo As Integer = 0
    Private Const FGRptTime_ListNo As Integer = 1
    Private Const FGRptTime_RptTimeName As Integer = 2
    Private Const FGRptTime_TimeB As Integer = 3
    Private Const FGRptTime_TimeE As Integer = 4
    Private Const FGRptTime_Remark As Integer = 5
    Private Const FGRptTime_FileDate As Integer = 6
    Private Const FGRptTime_UpdDate As Integer = 7

    ''' <summary>
    ''' Setting the mode before ShowDialog matters: ShowDialog blocks until cmdExit_Click hides the
    ''' form, and that handler reads msMODE to choose Hide over End.
    ''' </summary>
    Public Sub ShowForm() ' By SelfMgr
        msMODE = "MENU" ' called from selfmgr
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs from the constructor, so both queries finish before the form is shown. On Error GoTo L1
    ''' followed by Resume Next means a failing step is reported by ErrorProc and setup carries on
    ''' with the next line rather than stopping.
    ''' </summary>
    Private Sub initForm()
        On Error GoTo L1

        ' The sizer stays off while captions and grids change size and is turned back on at the
        ' end of setup.
        C1SizerLight1.Enabled = False

        Me.Cursor = Cursors.WaitCursor
        DoEvents()

        ' Creating the tooltip with the components container ties its lifetime to the form's own
        ' components.
        vtip = New ToolTip(components)
        vtip.SetToolTip(Me.lblProgID, App.UpdateDate)
        Timer1.Interval = 1000
        Timer1.Enabled = True

        initCaption(Me, False)

        lblProgID.Text = App.EXEName
        lblDate.Text = Format(DateTime.Now, gCalendar)
        lblMode.Text = gUserID
        lblMsg.Text = msVER_ID
        WriteLog(App.EXEName & ": " & msVER_ID)
        Me.Text = ""
        initCaption(Me, False)

        pag1.Text = _T("班別", "")
        pag2.Text = _T("時段", "")
        pag3.Text = _T("設定", "")


        cmdExit.Text = _T("結束", "")

        Dim rs As FitsRS
        Dim vsqlstr As String

        '建立筆數別 grid
        vsqlstr = "Select RNo, ShiftID, ShiftName, TimeB, TimeE, Remark, FileDate, UpdDate From Shift "
        vsqlstr = vsqlstr & " Order By ShiftID "
        ' The second argument 0 is passed the same way by every Execute call in this form, whether
        ' for queries or for INSERT, UPDATE and DELETE statements.
        rs = goFC.Execute(vsqlstr, 0)
        ' The header holds eight pipe-separated names, one for each selected column, in the order
        ' of the FGShift_ constants.
        FGSetHeader(fgShift, _T("RNo|代號|名稱|起始時間|結束時間|備註說明|建檔日期|修改日期", ""))
        FGLoad(fgShift, rs)
        fgShift.AutoSize(0)
        fgShift.ColAlignment(FGShift_ShiftID) = C1.Win.C1FlexGrid.Classic.AlignmentSettings.flexAlignCenterCenter
        fgShift.ColWidth(FGShift_ShiftID) = 50
        fgShift.ColWidth(FGShift_ShiftName) = 100
        fgShift.ColWidth(FGShift_Remark) = 120
        ' RNo stays in the grid though hidden, because the delete and update statements find rows
        ' by it.
        fgShift.ColHidden(FGShift_RNo) = True
        fgShift.FixedCols = 1
        fgShift.Editable = True

        '建立類別 grid
        vsqlstr = " Select  RNo, ListNo, RptTimeName, TimeB, TimeE, Remark, FileDate, UpdDate FROM RPTTIMESET "
        vsqlstr = vsqlstr & " Order By ListNo "

        rs = goFC.Execute(vsqlstr, 0)
        FGSetHeader(fgRptTimeSet, _T("RNo|排序號|名稱|起始時間|結束時間|備註說明|建檔日期|修改日期", ""))
        FGLoad(fgRptTimeSet, rs)
        fgRptTimeSet.AutoSize(0)
        fgRptTimeSet.ColAlignment(FGRptTime_ListNo) = C1.Win.C1FlexGrid.Classic.AlignmentSettings.flexAlignCenterCenter
        fgRptTimeSet.ColHidden(FGRptTime_RNo) = True
        fgRptTimeSet.ColWidth(FGRptTime_ListNo) = 70
        fgRptTimeSet.ColWidth(FGRptTime_RptTimeName) = 100
        fgRptTimeSet.Editable = True
        ' List-box selection lets the user pick several rows; the delete handlers walk every row
        ' and test IsSelected.
        fgShift.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox
        fgRptTimeSet.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox

        ' The third page is removed at run time, so only the two grid pages are shown.
        tabPage.TabPages.Remove(pag3)

        RBottomForm(Me)

        '顯示目前User
        lblMode.Text = gUserID

        Me.Cursor = Cursors.Default
        DoEvents()
        C1SizerLight1.Enabled = True

        SetDispPM(Me)

L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("initForm")
        Resume Next
    End Sub


    ''' <summary>
    ''' When the form was not opened through ShowForm, End stops the entire application, not just
    ''' this form.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If msMODE = "MENU" Then
            Me.Hide()
        Else
            End
        End If
    End Sub
    Private Sub fmAP102_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub cmdViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo L1
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("cmdViewLog_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' Replaces the tooltip text set in initForm (App.UpdateDate) with the creation time of the
    ''' running assembly's file, found by joining the startup folder and the assembly's file name.
    ''' </summary>
    Private Sub lblProgID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProgID.Click
        On Error GoTo L1
        Dim pathString As String
        Dim s As String
        Dim fileName As String

        '相同資料夾
        pathString = Application.StartupPath
        s = System.Reflection.Assembly.GetExecutingAssembly.Location
        fileName = System.IO.Path.GetFileName(s)
        Dim finfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(pathString & "\" & fileName)
        vtip.SetToolTip(Me.lblProgID, finfo.CreationTime)
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("lblProgID_Click")
        Resume Next
    End Sub

    Private Sub pnlTop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTop.Paint
    End Sub


    ''' <summary>
    ''' Reloads the grid after the insert so that the new row appears with its RNo, which the INSERT
    ''' does not supply and the later edits and deletes depend on.
    ''' </summary>
    Private Sub cmdAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd1.Click
        On Error GoTo L1

        Dim rs As FitsRS
        Dim vShiftID As String
        vShiftID = ""
        ' The new ID is the largest ShiftID plus one, for example 7 becomes 8. An empty table (EOF
        ' or a NULL maximum) gives 1, and a maximum that is not a positive number gives an empty ID.
        vSQL = "select max(shiftID) as maxID FROM SHIFT"
        rs = goFC.Execute(vSQL, 0)
        If rs.EOF = True OrElse IsDBNull(rs.Item(0)) Then
            vShiftID = "1"
        Else
            vShiftID = rs.Item(0) & ""
            If Val(vShiftID) > 0 Then
                vShiftID = Val(vShiftID) + 1
            Else
                vShiftID = ""
            End If
        End If

        vSQL = "Insert Into Shift ( ShiftID , ShiftName , TimeB , TimeE ) values ('"
        vSQL = vSQL & vShiftID
        ' The times are stored as the placeholder 'HH:MM', which IsHHMM rejects because "HH" is
        ' not numeric, so the user has to type real times before the grid accepts any change to
        ' them.
        vSQL = vSQL & "' , " & QuotStr(_T("班別", ""), False) & ", 'HH:MM' , 'HH:MM' )"

        goFC.Execute(vSQL, 0)


        vSQL = "Select RNo, ShiftID, ShiftName, TimeB, TimeE, Remark, FileDate, UpdDate From Shift "
        vSQL = vSQL & " Order By ShiftID "

        rs = goFC.Execute(vSQL, 0)
        FGLoad(fgShift, rs)

L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("cmdAdd1_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' Deletes every selected row from both the Shift table and the grid after one confirmation,
    ''' then reports how many rows were removed.
    ''' </summary>
    Private Sub cmdDel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel1.Click
        On Error GoTo L1
        Dim msg As String
        Dim vrow1 As Integer
        Dim vrow As Integer
        Dim vi As Integer
        Dim vRNo As String
        Dim vFailed As Boolean

        vrow1 = fgShift.Row
        ' Row 0 is the header and -1 means no current row; in either case nothing is deleted and
        ' no prompt is shown.
        If vrow1 < 1 Then GoTo L0

        msg = ""
        msg &= _T("確定要刪除選取資料嗎?", "")
        If frmSure.ShowMsg(msg, "", True) = False Then GoTo L0
        vi = 0

        ' Walking from the bottom up keeps indexes valid: if rows 2 and 3 are selected, removing
        ' row 3 first leaves row 2 where it was.
        For vrow = fgShift.Rows - 1 To 1 Step -1
            If fgShift.IsSelected(vrow) Then
                vRNo = fgShift.Item(vrow, FGShift_RNo)
                vFailed = False
                ' A row without an RNo is removed from the grid only, but it still counts toward
                ' the total shown. A row whose delete fails (L1 sets vFailed) stays and is not
                ' counted.
                If vRNo <> "" Then
                    vSQL = "Delete From Shift Where RNo = " & Val(vRNo)
                    goFC.Execute(vSQL, 0)
                End If
                If Not vFailed Then
                    fgShift.RemoveItem(vrow)
                    vi = vi + 1
                End If
            End If
        Next
        msg = _T("共刪除資料筆數:", "") & vi
        DisplblMsg(lblMsg, msg, 0)

        ' The current row is reset and then restored to where it was if that row still exists,
        ' otherwise moved to the last row. With a header and four data rows (Rows = 5), vrow1 = 4,
        ' and two rows deleted, Rows becomes 3; since 4 < 2 is false, Row is set to 2. If every
        ' row is deleted, Row ends on the header, 0.
        fgShift.Row = 0
        If vrow1 < fgShift.Rows - 1 Then
            fgShift.Row = vrow1
        Else
            fgShift.Row = fgShift.Rows - 1

        End If
L0:
        On Error Resume Next
        ' Placed after L0 so that focus returns to the grid on every exit path, including a
        ' cancelled prompt.
        fgShift.Focus()
        Exit Sub
L1:
        ErrorProc("cmdDel1_Click")
        vFailed = True
        Resume Next

    End Sub

    ''' <summary>
    ''' Cancelling edits to the two date columns keeps them read-only; UpdDate is filled from the
    ''' database by the ValidateEdit handler.
    ''' </summary>
    Private Sub fgRptTimeSet_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgRptTimeSet.BeforeEdit
        On Error GoTo L1
        Select Case e.Col
            Case FGRptTime_FileDate, FGRptTime_UpdDate
                e.Cancel = True
        End Select

L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fgRptTimeSet_BeforeEdit")
        Resume Next
    End Sub

    Private Sub fgShift_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgShift.BeforeEdit
        On Error GoTo L1
        Select Case e.Col
            Case FGShift_FileDate, FGShift_UpdDate
                e.Cancel = True
        End Select

L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fgShift_BeforeEdit")
        Resume Next
    End Sub

    Private Sub fgShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgShift.Click
        lblMsg.Text = _T("格式(5碼): ", "") & "HH:mm"
    End Sub

    Private Sub fgShift_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgShift.DataSourceChanged

    End Sub

    ''' <summary>
    ''' Runs before the grid commits an edit. It sends EditText to the database as an UPDATE keyed
    ''' on the row's RNo, stamps updDate with goFC.GetDateString, then rereads the row to show the
    ''' stored UpdDate. Setting e.Cancel rejects the value, and jumping to L0 skips both the write
    ''' and the reread.
    ''' </summary>
    Private Sub fgShift_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fgShift.ValidateEdit
        On Error GoTo L1

        Dim vWhereCol As Integer = e.Col
        Dim vWhereRow As Integer = e.Row

        Dim vsNewVal As String
        vsNewVal = fgShift.EditText
        Dim vRno As String = fgShift.Item(e.Row, FGShift_RNo)
        ' Val turns an empty or non-numeric RNo into 0, so the WHERE clause always holds a number
        ' rather than empty text.
        vRno = CStr(Val(vRno))
        Dim vMsg As String

        Dim vSQL As String
        Dim vRs As FitsRS

        Select Case vWhereCol
            Case FGShift_RNo ' 0
            Case FGShift_ShiftID ' 1
                '檢查新值
                If Val(vsNewVal) <= 0 Then
                    vMsg = _T("此欄位必須輸入數值", "")
                    MsgBox(vMsg)
                    e.Cancel = True
                    GoTo L0

                End If
                ' update語法INSERTDATA
                vSQL = "update SHIFT set ShiftID =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno

                goFC.Execute(vSQL, 0)
            Case FGShift_ShiftName ' 2
                vSQL = "update SHIFT set ShiftName =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
            Case FGShift_TimeB ' 3
                If IsHHMM(vsNewVal) = False Then
                    vMsg = _T("時間格式錯誤", "") & vbCrLf & _T(" 格式為5碼: ", "") & "HH:mm"
                    frmMsg.ShowMsg(vMsg, "", False)
                    e.Cancel = True
                    GoTo L0
                End If
                vSQL = "update SHIFT set TimeB =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
            Case FGShift_TimeE ' 4
                If IsHHMM(vsNewVal) = False Then
                    vMsg = _T("時間格式錯誤", "") & vbCrLf & _T(" 格式為5碼: ", "") & "HH:mm"
                    frmMsg.ShowMsg(vMsg, "", False)
                    e.Cancel = True
                    GoTo L0
                End If
                vSQL = "update SHIFT set TimeE =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
            ' The two date columns write nothing; BeforeEdit already stops them from being edited.
            Case FGShift_FileDate '6
            Case FGShift_UpdDate '7
            Case FGShift_Remark '5
                vSQL = "update SHIFT set Remark =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
        End Select

        '重查日期's
        vSQL = "select * from SHIFT "
        vSQL = vSQL & " Where Rno = " & " " & vRno
        vRs = goFC.Execute(vSQL, 0)
        fgShift.TextMatrix(vWhereRow, FGShift_UpdDate) = vRs.Item("UpdDate")
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fgShift_ValidateEdit")
        Resume Next

    End Sub

    ''' <summary>
    ''' Asks for a date and reports which third of the month its day falls in. Characters 9–10 of
    ''' DatePicked are taken as the day, which fits a yyyy/MM/dd layout. For a day of "15", Val
    ''' gives 15, which falls in 11 To 20, so the middle-third message is shown. The raw day is
    ''' shown first in every case, and a day that Val reads as 0 matches no case, so no second
    ''' message appears.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If frmDate.PickDate("", "") = False Then
            Exit Sub
        End If

        Dim ls2Date As String
        ls2Date = frmDate.DatePicked

        '判斷 號數
        Dim ls2DayNo As String
        ls2DayNo = Mid(ls2Date, 9, 2)
        frmSure.ShowMsg(ls2DayNo, "", True)
        Select Case Val(ls2DayNo)
            Case 1 To 10
                frmSure.ShowMsg(_T("這是上旬", "") & ":" & ls2DayNo, "", True)
            Case 11 To 20
                frmSure.ShowMsg(_T("這是中旬", "") & ":" & ls2DayNo, "", True)
            Case 21 To 31
                frmSure.ShowMsg(_T("這是下旬", "") & ":" & ls2DayNo, "", True)
        End Select

    End Sub

    ''' <summary>
    ''' Follows the same steps as cmdAdd1_Click on RptTimeSet, with ListNo in place of ShiftID.
    ''' </summary>
    Private Sub cmdAdd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd2.Click
        On Error GoTo L1

        Dim rs As FitsRS
        Dim vListNo As String
        ' The rule matches cmdAdd1: the largest ListNo plus one, 1 for an empty table, and empty
        ' when the maximum is not positive.
        vSQL = "select max(ListNo) as maxID FROM RpttimeSet"
        rs = goFC.Execute(vSQL, 0)
        If rs.EOF = True OrElse IsDBNull(rs.Item(0)) Then
            vListNo = "1"
        Else
            vListNo = rs.Item(0) & ""
            If Val(vListNo) > 0 Then
                vListNo = Val(vListNo) + 1
            Else
                vListNo = ""
            End If
        End If

        vSQL = "Insert Into RptTimeSet ( ListNo , RptTimeName , TimeB , TimeE ) values ('"
        vSQL = vSQL & vListNo
        vSQL = vSQL & "' , " & QuotStr(_T("時段", ""), False) & ", 'HH:MM' , 'HH:MM' )"
        goFC.Execute(vSQL, 0)

        vSQL = " Select  RNo, ListNo, RptTimeName, TimeB, TimeE, Remark, FileDate, UpdDate FROM RPTTIMESET "
        vSQL = vSQL & " Order By ListNo "
        ' This call passes the SQL text to FGLoad, where cmdAdd1_Click passes a recordset.
        FGLoad(fgRptTimeSet, vSQL)
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("cmdAdd2_Click")
        Resume Next


    End Sub

    ''' <summary>
    ''' Mirrors cmdDel1_Click for RptTimeSet: deletion runs bottom-up, a failed delete leaves its
    ''' grid row in place, and the current row is restored the same way.
    ''' </summary>
    Private Sub cmdDel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel2.Click
        On Error GoTo L1
        Dim msg As String
        Dim vrow1 As Integer
        Dim vrow As Integer
        Dim vi As Integer
        Dim vRNo As String
        Dim vFailed As Boolean
        vrow1 = fgRptTimeSet.Row
        If vrow1 < 1 Then GoTo L0

        msg = ""
        msg &= _T("確定要刪除選取資料嗎?", "")
        If frmSure.ShowMsg(msg, "", True) = False Then GoTo L0
        vi = 0

        For vrow = fgRptTimeSet.Rows - 1 To 1 Step -1
            If fgRptTimeSet.IsSelected(vrow) Then
                vRNo = fgRptTimeSet.Item(vrow, FGRptTime_RNo)
                vFailed = False
                If vRNo <> "" Then
                    vSQL = "Delete From RptTimeSet Where RNo = " & Val(vRNo)
                    goFC.Execute(vSQL, 0)
                End If
                If Not vFailed Then
                    fgRptTimeSet.RemoveItem(vrow)
                    vi = vi + 1
                End If
            End If
        Next
        msg = _T("共刪除資料筆數:", "") & vi
        DisplblMsg(lblMsg, msg, 0)

        fgRptTimeSet.Row = 0
        If vrow1 < fgRptTimeSet.Rows - 1 Then
            fgRptTimeSet.Row = vrow1
        Else
            fgRptTimeSet.Row = fgRptTimeSet.Rows - 1
        End If
L0:
        On Error Resume Next
        fgRptTimeSet.Focus()
        Exit Sub
L1:
        ErrorProc("cmdDel2_Click")
        vFailed = True
        Resume Next

    End Sub

    ''' <summary>
    ''' Mirrors fgShift_ValidateEdit for RptTimeSet; the only difference is that a bad ListNo is
    ''' reported through frmMsg instead of MsgBox.
    ''' </summary>
    Private Sub fgRptTimeSet_ValidateEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.ValidateEditEventArgs) Handles fgRptTimeSet.ValidateEdit

        On Error GoTo L1

        Dim vWhereCol As Integer = e.Col
        Dim vWhereRow As Integer = e.Row

        Dim vsNewVal As String
        vsNewVal = fgRptTimeSet.EditText
        Dim vRno As String = fgRptTimeSet.Item(e.Row, FGRptTime_RNo)
        vRno = CStr(Val(vRno))
        Dim msgerr As String

        Dim vSQL As String
        Dim vRs As FitsRS


        Select Case vWhereCol
            Case FGRptTime_RNo ' 0
            Case FGRptTime_ListNo ' 1
                '檢查新值
                If Val(vsNewVal) <= 0 Then
                    msgerr = _T("此欄位必須輸入數值", "")
                    frmMsg.ShowMsg(msgerr, "", False)
                    e.Cancel = True
                    GoTo L0

                End If
                ' update語法INSERTDATA
                vSQL = "update RptTimeSet set ListNo =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno

                goFC.Execute(vSQL, 0)
            Case FGRptTime_RptTimeName ' 2
                vSQL = "update RptTimeSet set RptTimeName =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
            Case FGRptTime_TimeB ' 3
                If IsHHMM(vsNewVal) = False Then
                    msgerr = _T("時間格式錯誤", "") & vbCrLf & _T(" 格式為5碼: ", "") & "HH:mm"
                    frmMsg.ShowMsg(msgerr, "", False)
                    e.Cancel = True
                    GoTo L0
                End If
                vSQL = "update RptTimeSet set TimeB =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
            Case FGRptTime_TimeE ' 4
                If IsHHMM(vsNewVal) = False Then
                    msgerr = _T("時間格式錯誤", "") & vbCrLf & _T(" 格式為5碼: ", "") & "HH:mm"
                    frmMsg.ShowMsg(msgerr, "", False)
                    e.Cancel = True
                    GoTo L0
                End If
                vSQL = "update RptTimeSet set TimeE =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
            Case FGRptTime_Remark '5
                vSQL = "update RptTimeSet set Remark =  " + bmBase.QuotStr(vsNewVal, False)
                vSQL = vSQL & " , updDate " & " = " & goFC.GetDateString
                vSQL = vSQL & " Where Rno = " & " " & vRno
                goFC.Execute(vSQL, 0)
            Case FGRptTime_FileDate '6
            Case FGRptTime_UpdDate '7
        End Select

        '重查日期's
        vSQL = "select * from RptTimeSet "
        vSQL = vSQL & " Where Rno = " & " " & vRno
        vRs = goFC.Execute(vSQL, 0)
        fgRptTimeSet.Item(vWhereRow, FGRptTime_UpdDate) = vRs.Item("UpdDate")
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fgRptTimeSet_ValidateEdit")
        Resume Next

    End Sub

    ''' <summary>
    ''' Accepts only 24-hour "HH:mm" text of exactly five characters. "08:30" passes; "8:30" fails
    ''' on length, "24:00" because the hour is above 23, "12:60" because the minutes are above 59,
    ''' and "12.30" because the third character is not a colon. The result starts as False, and
    ''' every failed check jumps to L0 with it unchanged.
    ''' </summary>
    Private Function IsHHMM(ByRef psText As String) As Boolean
        On Error GoTo L1
        Dim vs As String
        IsHHMM = False
        Select Case psText.Length
            Case 5
                vs = Mid(psText, 1, 2)
                '檢查是否 numeric
                If IsNumeric(vs) = False Then GoTo L0
                '檢查range
                If Val(vs) < 0 Or Val(vs) > 23 Then GoTo L0
                If Mid(psText, 3, 1) <> ":" Then GoTo L0

                vs = Mid(psText, 4, 2)
                '檢查是否 numeric
                If IsNumeric(vs) = False Then GoTo L0
                '檢查range
                If Val(vs) < 0 Or Val(vs) > 59 Then GoTo L0

                IsHHMM = True

        End Select

L0:
        On Error Resume Next
        Exit Function
L1:
        ErrorProc("IsHHMM")
        Resume Next

    End Function

    Private Sub tabPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabPage.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clicking the message label clears it.
    ''' </summary>
    Private Sub lblMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMsg.Click
        lblMsg.Text = ""

    End Sub

    ''' <summary>
    ''' initForm runs here, right after InitializeComponent, because it needs the designer's
    ''' controls to exist; the database is therefore queried when the form is constructed, not when
    ''' it is shown.
    ''' </summary>
    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        initForm()

    End Sub

    Private Sub lblDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.Click

    End Sub

    ''' <summary>
    ''' Opens the log file named by gLOGFile when it exists; otherwise the missing path is shown in
    ''' lblMsg.
    ''' </summary>
    Private Sub lblDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDate.DoubleClick
        On Error GoTo L1
        Dim msg As String

        msg = ""

        If FileExists(gLOGFile) Then
            OpenTxtFile(gLOGFile)

        Else
            msg = _T("沒找到檔案:", "") & gLOGFile
            DisplblMsg(lblMsg, msg, 0)

        End If
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("lblDate_DoubleClick")
        Resume Next
    End Sub

    ''' <summary>
    ''' Does the same as lblDate_DoubleClick, but for the error file gERRFile.
    ''' </summary>
    Private Sub lblMode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMode.DoubleClick
        On Error GoTo L1
        Dim msg As String

        msg = ""

        If FileExists(gERRFile) Then
            OpenTxtFile(gERRFile)

        Else
            msg = _T("沒找到檔案:", "") & gERRFile
            DisplblMsg(lblMsg, msg, 0)

        End If
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("lblMode_DoubleClick")
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows the same time-format hint as fgShift_Click, but inside the usual error handler.
    ''' </summary>
    Private Sub fgRptTimeSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgRptTimeSet.Click
        On Error GoTo L1
        lblMsg.Text = _T("格式(5碼): ", "") & "HH:mm"

L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fgRptTimeSet_Click")
        Resume Next

    End Sub
End Class
