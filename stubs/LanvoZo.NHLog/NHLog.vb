' Stand-in for the maker's LanvoZo.NHLog logging library, which no registry serves. It holds only
' the members CutToKey calls: each line (time, priority, source, message) is appended to
' <application>.log in the temp folder, under a lock so that worker threads may write at once.
Imports System.IO

Namespace LanvoZo.NHLog

  Public Module NHLog

    Public Enum EPrio
      Info
      Warning
      [Error]
      ERR
      CRIT
    End Enum

    Private ReadOnly mLock As New Object
    Private mWriter As StreamWriter

    ''' <summary>
    ''' Opens (appends to) the log file of the application and writes its start line.
    ''' </summary>
    Public Sub CreateLog(ByVal pApplication As String, ByVal pVersion As String, ByVal pComment As String)
      SyncLock mLock
        If mWriter Is Nothing Then
          mWriter = New StreamWriter(Path.Combine(Path.GetTempPath(), pApplication & ".log"), True)
          mWriter.AutoFlush = True
        End If
      End SyncLock
      AddLog("NHLog.CreateLog", "Démarrage de {0} {1} ({2})", pApplication, pVersion, pComment, EPrio.Info)
    End Sub

    ''' <summary>
    ''' Writes the stop line and closes the log file.
    ''' </summary>
    Public Sub CloseLog(ByVal pKeep As Boolean, ByVal pCode As Integer, ByVal pComment As String)
      AddLog("NHLog.CloseLog", "Arrêt (code {0}) {1}", pCode, pComment, EPrio.Info)
      SyncLock mLock
        If mWriter IsNot Nothing Then
          mWriter.Close()
          mWriter = Nothing
        End If
      End SyncLock
    End Sub

    ''' <summary>
    ''' A trailing EPrio among the arguments is the priority (Info by default); the others fill
    ''' the format.
    ''' </summary>
    Public Sub AddLog(ByVal pSource As String, ByVal pFormat As String, ByVal ParamArray pArgs() As Object)
      If pArgs.Length > 0 AndAlso TypeOf pArgs(pArgs.Length - 1) Is EPrio Then
        Dim vArgs(pArgs.Length - 2) As Object
        Array.Copy(pArgs, vArgs, vArgs.Length)
        AddLog(pSource, pFormat, vArgs, CType(pArgs(pArgs.Length - 1), EPrio))
      Else
        AddLog(pSource, pFormat, pArgs, EPrio.Info)
      End If
    End Sub

    Public Sub AddLog(ByVal pSource As String, ByVal pFormat As String, ByVal pArgs() As Object, ByVal pPrio As EPrio)
      Dim vLine As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & " [" & pPrio.ToString() & "] " &
                            pSource & " : " & String.Format(pFormat, pArgs)
      SyncLock mLock
        If mWriter IsNot Nothing Then mWriter.WriteLine(vLine)
      End SyncLock
    End Sub

  End Module

End Namespace
