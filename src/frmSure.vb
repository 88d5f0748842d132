Public Class frmSure

    ''' <summary>
    ''' Asks the question psMsg and waits for the answer: True for Yes, False for No. pbBeep
    ''' sounds a beep as the question opens.
    ''' </summary>
    Public Function ShowMsg(ByVal psMsg As String, ByVal psTitle As String, ByVal pbBeep As Boolean) As Boolean
        lblMsg.Text = psMsg
        Me.Text = psTitle
        cmdYes.Text = _T("是", "")
        cmdNo.Text = _T("否", "")
        If pbBeep Then Beep()
        Return Me.ShowDialog() = DialogResult.Yes
    End Function

End Class
