Public Class frmDate

    ' The date chosen by the last PickDate, in gCalendar's format.
    Public DatePicked As String = ""

    ''' <summary>
    ''' Lets the user pick a date on a calendar, starting at psDate (today when it is no date).
    ''' True when a date was chosen with OK; DatePicked then holds it.
    ''' </summary>
    Public Function PickDate(ByVal psDate As String, ByVal psTitle As String) As Boolean
        Me.Text = psTitle
        cmdOK.Text = _T("確定", "")
        cmdCancel.Text = _T("取消", "")
        calDate.SetDate(If(IsDate(psDate), CDate(psDate), Today))
        If Me.ShowDialog() <> DialogResult.OK Then Return False
        DatePicked = Format(calDate.SelectionStart, gCalendar)
        Return True
    End Function

End Class
