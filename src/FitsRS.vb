''' <summary>
''' The record set that goFC.Execute returns: the rows of a statement, read from the first on.
''' </summary>
Public Class FitsRS
  Private mTable As DataTable
  Private mPos As Integer

  Public Sub New(ByVal table As DataTable)
    mTable = table
  End Sub

  Public ReadOnly Property EOF() As Boolean
    Get
      Return mPos >= mTable.Rows.Count
    End Get
  End Property

  ' A field of the current row, by number or name; dates read as yyyy-MM-dd HH:mm:ss.
  Default Public ReadOnly Property Item(ByVal index As Object) As Object
    Get
      Dim v As Object = mTable.Rows(mPos)(index)
      If TypeOf v Is Date Then Return Format(v, "yyyy-MM-dd HH:mm:ss")
      Return v
    End Get
  End Property

  Public Sub MoveNext()
    mPos += 1
  End Sub
End Class
