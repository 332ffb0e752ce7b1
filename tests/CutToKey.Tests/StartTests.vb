''' <summary>
''' Starts CutToKey.exe under mono with TMPDIR pointing to a fresh folder so that its log lands
''' there, then waits for a new window titled "CutToKey V1.00" found through xdotool. The start line
''' must then be in that log, and the process is killed whatever the outcome.
''' </summary>
Public Class StartTests
  <Fact>
  Public Sub StartOpensMainWindowAndLog()
    Dim vTmp As String = Helpers.NewDir("/tmp/ctk-start")
    Dim vInfo As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CutToKey.exe") & """")
    vInfo.UseShellExecute = False
    vInfo.EnvironmentVariables("TMPDIR") = vTmp
    ' The windows of this run's own forms may linger, so only a new window counts.
    Dim vSearch As Func(Of String()) = Function() Helpers.Run("xdotool", "search --name ""^CutToKey V1.00""").Split(ControlChars.Lf)
    Dim vBefore As String() = vSearch()
    Using vProc As Diagnostics.Process = Diagnostics.Process.Start(vInfo)
      Try
        Dim vWindow As String() = {}
        ' Up to 100 polls of 200 ms each, about 20 seconds.
        For vI As Integer = 1 To 100
          Threading.Thread.Sleep(200)
          vWindow = vSearch().Except(vBefore).ToArray()
          If vWindow.Length > 0 Then Exit For
        Next
        Assert.NotEmpty(vWindow)
        Assert.Contains("Démarrage de CutToKey 1.00", File.ReadAllText(Path.Combine(vTmp, "CutToKey.log")))
      Finally
        vProc.Kill()
      End Try
    End Using
  End Sub
End Class
