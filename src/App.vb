''' <summary>
''' Shared read-only properties report the program's startup folder, assembly name, version, title,
''' the last-write time of its executable, and whether another copy is running; UpdateDate and
''' PrevInstance both build on Path and EXEName.
''' </summary>
Friend Class App
#Region " Ürünün adını vs. veren Properties "
  Shared ReadOnly Property Path() As String
    Get
      Return System.Windows.Forms.Application.StartupPath
    End Get
  End Property

  Shared ReadOnly Property EXEName() As String
    Get
      Return My.Application.Info.AssemblyName
    End Get
  End Property

  Shared ReadOnly Property Version() As String
    Get
      Return My.Application.Info.Version.ToString
    End Get
  End Property

  Shared ReadOnly Property Title() As String
    Get
      Return My.Application.Info.Title
    End Get
  End Property

  Shared ReadOnly Property UpdateDate() As String
    Get
      ' Assumes the executable file is named after the assembly with an .exe extension.
      Dim exeFullPath As String = Path + "\" + EXEName + ".exe"
      Dim fi As New System.IO.FileInfo(exeFullPath)
      Return Format(fi.LastWriteTime, "yyyy-MM-dd HH:mm:ss")
    End Get
  End Property

  Shared ReadOnly Property PrevInstance() As Boolean
    Get
      Dim procName As String = EXEName
      ' The process name is given without extension, and the result includes the current process
      ' itself.
      Dim procs() As Process = Process.GetProcessesByName(procName)
      Dim copies As Integer = procs.Length
      ' Under Mono the other copies go by the runtime's name, mono-sgen, and have the program
      ' file among their modules.
      For Each p As Process In Process.GetProcessesByName("mono-sgen")
        For Each m As ProcessModule In p.Modules
          If m.ModuleName = procName & ".exe" Then copies += 1
        Next
      Next
      ' The count includes this process (directly or through mono-sgen), so only a total above one
      ' means another copy.
      If copies > 1 Then
        Return True
      Else
        Return False
      End If
    End Get
  End Property


#End Region
End Class

''' <summary>
''' Carries only a message text, passed to the base exception through the constructor.
''' </summary>
Friend Class CommException
  Inherits System.ApplicationException

  Public Sub New(ByVal Reason As String)
    MyBase.New(Reason)
  End Sub

End Class
