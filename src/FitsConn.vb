Imports MySqlConnector

''' <summary>
''' The class of goFC: the program's database, MariaDB, reached with the connection string given.
''' </summary>
Public Class FitsConn
  Private msConnStr As String

  Public Sub New(ByVal psConnStr As String)
    msConnStr = psConnStr
  End Sub

  ' Runs a statement of any kind; the rows it returns, if any, come back as a FitsRS.
  ' pnTimeOut is in seconds, 0 for no limit.
  Public Function Execute(ByVal psSQL As String, ByVal pnTimeOut As Integer) As FitsRS
    Dim dt As New DataTable
    Using da As New MySqlDataAdapter(psSQL, msConnStr)
      da.SelectCommand.CommandTimeout = pnTimeOut
      da.Fill(dt)
    End Using
    Return New FitsRS(dt)
  End Function

  ' The SQL value for the database's present time.
  Public Function GetDateString() As String
    Return "Now()"
  End Function
End Class
