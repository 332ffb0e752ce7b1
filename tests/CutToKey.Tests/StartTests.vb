Public Class StartTests
  <Fact>
  Public Sub StartOpensMainWindowAndLog()
    Dim vTmp As String = Helpers.NewDir("/tmp/ctk-start")
    Dim vInfo As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CutToKey.exe") & """")
    vInfo.UseShellExecute = False
    vInfo.EnvironmentVariables("TMPDIR") = vTmp
    Using vProc As Diagnostics.Process = Diagnostics.Process.Start(vInfo)
      Try
        Dim vWindow As String = ""
        For vI As Integer = 1 To 100
          Threading.Thread.Sleep(200)
          vWindow = Helpers.Run("xdotool", "search --name ""^CutToKey V1.00""")
          If vWindow.Length > 0 Then Exit For
        Next
        Assert.NotEqual("", vWindow)
        Assert.Contains("Démarrage de CutToKey 1.00", File.ReadAllText(Path.Combine(vTmp, "CutToKey.log")))
      Finally
        vProc.Kill()
      End Try
    End Using
  End Sub
End Class
