' Stand-in for the commercial C1 FlexGrid Classic grid, built on WinForms' DataGridView.
' Only the members that AP102 calls. Row 0 is the header row (the column captions); data rows
' are 1 to Rows - 1, and columns keep their own numbers.
Imports System.ComponentModel

Namespace C1.Win.C1FlexGrid

  Public Enum VisualStyle
    Office2010Blue
  End Enum

  Public Class RowColEventArgs
    Inherits CancelEventArgs
    Public ReadOnly Row As Integer
    Public ReadOnly Col As Integer
    Public Sub New(ByVal row As Integer, ByVal col As Integer)
      Me.Row = row
      Me.Col = col
    End Sub
  End Class

  Public Class ValidateEditEventArgs
    Inherits RowColEventArgs
    Public Sub New(ByVal row As Integer, ByVal col As Integer)
      MyBase.New(row, col)
    End Sub
  End Class

End Namespace

Namespace C1.Win.C1FlexGrid.Classic

  Public Enum AlignmentSettings
    flexAlignCenterCenter
  End Enum

  Public Enum SelModeSettings
    flexSelectionListBox
  End Enum

  Public Enum ExplorerBarSettings
    flexExNone
  End Enum

  Public Class C1FlexGridClassic
    Inherits DataGridView

    Public Event BeforeEdit(ByVal sender As Object, ByVal e As RowColEventArgs)
    Public Event ValidateEdit(ByVal sender As Object, ByVal e As ValidateEditEventArgs)

    Private msEditText As String = ""
    Private moOldValue As Object
    Private mbRestore As Boolean
    Private meSelMode As SelModeSettings

    ' Appearance settings of the designer, kept as set.
    Public Property ColumnInfo As String
    Public Property ExplorerBar As ExplorerBarSettings
    Public Property ExtendLastCol As Boolean
    ''' <summary>
    ''' FixedCols is only stored here and freezes no column, unlike C1FlexGrid Classic, where the
    ''' fixed columns stay in place while the others scroll.
    ''' </summary>
    Public Property FixedCols As Integer
    Public Property GridColorFixed As Color
    Public Property NodeClosedPicture As Image
    Public Property NodeOpenPicture As Image
    Public Property OutlineCol As Integer
    Public Property StyleInfo As String
    Public Property TreeColor As Color
    Public Property VisualStyle As VisualStyle

    Public Sub New()
      AllowUserToAddRows = False
      AllowUserToDeleteRows = False
      RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' In this stub RowHeightMin sets the template height, which affects only rows added later,
    ''' unlike C1FlexGrid Classic, where it is a minimum height for all rows.
    ''' </summary>
    Public Property RowHeightMin As Integer
      Get
        Return RowTemplate.Height
      End Get
      Set(ByVal value As Integer)
        RowTemplate.Height = value
      End Set
    End Property

    ' flexSelectionListBox: whole rows, several at once.
    Public Shadows Property SelectionMode As SelModeSettings
      Get
        Return meSelMode
      End Get
      Set(ByVal value As SelModeSettings)
        ' Any value gives whole-row, multi-row selection in this stub; C1FlexGrid Classic selects
        ' according to the mode it is given.
        meSelMode = value
        MyBase.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        MultiSelect = True
      End Set
    End Property

    Public Property Editable As Boolean
      Get
        Return Not [ReadOnly]
      End Get
      Set(ByVal value As Boolean)
        [ReadOnly] = Not value
      End Set
    End Property

    ' The row count, header row included.
    Public Shadows Property Rows As Integer
      Get
        Return MyBase.Rows.Count + 1
      End Get
      Set(ByVal value As Integer)
        Do While MyBase.Rows.Count > value - 1
          MyBase.Rows.RemoveAt(MyBase.Rows.Count - 1)
        Loop
        If value - 1 > MyBase.Rows.Count Then MyBase.Rows.Add(value - 1 - MyBase.Rows.Count)
      End Set
    End Property

    Public Property Cols As Integer
      Get
        Return ColumnCount
      End Get
      Set(ByVal value As Integer)
        ColumnCount = value
        For Each c As DataGridViewColumn In Columns
          c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
      End Set
    End Property

    ' The current row, which a move makes the only selected row; 0 when there is none.
    Public Property Row As Integer
      Get
        If CurrentCell Is Nothing Then Return 0
        Return CurrentCell.RowIndex + 1
      End Get
      Set(ByVal value As Integer)
        ClearSelection()
        If value < 1 Then
          CurrentCell = Nothing
        Else
          CurrentCell = MyBase.Rows(value - 1).Cells(FirstDisplayedColumn())
          MyBase.Rows(value - 1).Selected = True
        End If
      End Set
    End Property

    Private Function FirstDisplayedColumn() As Integer
      For Each c As DataGridViewColumn In Columns
        If c.Visible Then Return c.Index
      Next
      Return 0
    End Function

    Public Shadows Property Item(ByVal row As Integer, ByVal col As Integer) As Object
      Get
        If row = 0 Then Return Columns(col).HeaderText
        Return MyBase.Rows(row - 1).Cells(col).Value
      End Get
      Set(ByVal value As Object)
        If row = 0 Then
          Columns(col).HeaderText = value
        Else
          MyBase.Rows(row - 1).Cells(col).Value = value
        End If
      End Set
    End Property

    Public Property TextMatrix(ByVal row As Integer, ByVal col As Integer) As String
      Get
        Return Item(row, col) & ""
      End Get
      Set(ByVal value As String)
        Item(row, col) = value
      End Set
    End Property

    Public Property ColWidth(ByVal col As Integer) As Integer
      Get
        Return Columns(col).Width
      End Get
      Set(ByVal value As Integer)
        Columns(col).Width = value
      End Set
    End Property

    Public Property ColHidden(ByVal col As Integer) As Boolean
      Get
        Return Not Columns(col).Visible
      End Get
      Set(ByVal value As Boolean)
        Columns(col).Visible = Not value
      End Set
    End Property

    ''' <summary>
    ''' The argument is ignored in this stub, so every column set this way is centred both ways,
    ''' unlike C1FlexGrid Classic, which applies the alignment it is given.
    ''' </summary>
    Public WriteOnly Property ColAlignment(ByVal col As Integer) As AlignmentSettings
      Set(ByVal value As AlignmentSettings)
        Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
      End Set
    End Property

    Public Shadows Sub AutoSize(ByVal col As Integer)
      AutoResizeColumn(col)
    End Sub

    ' The other rows keep their selection, which DataGridView moves with the current row.
    Public Sub RemoveItem(ByVal row As Integer)
      Dim sel(SelectedRows.Count - 1) As DataGridViewRow
      SelectedRows.CopyTo(sel, 0)
      MyBase.Rows.RemoveAt(row - 1)
      ClearSelection()
      For Each r As DataGridViewRow In sel
        If r.DataGridView IsNot Nothing Then r.Selected = True
      Next
    End Sub

    Public Function IsSelected(ByVal row As Integer) As Boolean
      Return MyBase.Rows(row - 1).Selected
    End Function

    ' The text being edited, while ValidateEdit runs.
    Public ReadOnly Property EditText As String
      Get
        Return msEditText
      End Get
    End Property

    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
      Dim args As New RowColEventArgs(e.RowIndex + 1, e.ColumnIndex)
      RaiseEvent BeforeEdit(Me, args)
      e.Cancel = args.Cancel
      moOldValue = MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
      MyBase.OnCellBeginEdit(e)
    End Sub

    ' Raised only when a cell leaves its editor; Cancel puts the old value back.
    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
      If IsCurrentCellInEditMode Then
        msEditText = e.FormattedValue & ""
        Dim args As New ValidateEditEventArgs(e.RowIndex + 1, e.ColumnIndex)
        RaiseEvent ValidateEdit(Me, args)
        mbRestore = args.Cancel
      End If
      MyBase.OnCellValidating(e)
    End Sub

    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
      If mbRestore Then MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = moOldValue
      mbRestore = False
      MyBase.OnCellEndEdit(e)
    End Sub

  End Class

End Namespace
