<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
  Friend Function NewDir(ByVal pName As String) As String
    Dim vDir As String = Path.Combine(Path.GetTempPath(), "ctk-" & pName)
    If Directory.Exists(vDir) Then Directory.Delete(vDir, True)
    Directory.CreateDirectory(vDir)
    Return vDir
  End Function

  Friend Function Run(ByVal pFile As String, ByVal pArgs As String) As String
    Dim vInfo As New Diagnostics.ProcessStartInfo(pFile, pArgs)
    vInfo.UseShellExecute = False
    vInfo.RedirectStandardOutput = True
    Using vProc As Diagnostics.Process = Diagnostics.Process.Start(vInfo)
      Dim vOut As String = vProc.StandardOutput.ReadToEnd()
      vProc.WaitForExit()
      Return vOut.Trim()
    End Using
  End Function
End Module
