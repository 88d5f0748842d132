Public Class frmMsg

    ''' <summary>
    ''' Shows the message psMsg until the user acknowledges it. pbBeep sounds a beep as it opens.
    ''' </summary>
    Public Sub ShowMsg(ByVal psMsg As String, ByVal psTitle As String, ByVal pbBeep As Boolean)
        lblMsg.Text = psMsg
        Me.Text = psTitle
        cmdOK.Text = _T("確定", "")
        If pbBeep Then Beep()
        Me.ShowDialog()
    End Sub

End Class
