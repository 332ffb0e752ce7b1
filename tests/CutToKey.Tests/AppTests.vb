''' <summary>
''' Checks the application's startup, shutdown and unhandled-exception handlers, which are invoked
''' by reflection on a fresh MyApplication. Each test first calls OpenLog, which runs the startup
''' handler and records the log's length, then reads only the text written after that point. The
''' shutdown test needs a worker that lingers after being told to stop. The move test traces a
''' one-file ClsWork, and the exception test answers the message box through Answer.
''' </summary>
Public Class AppTests

  <Fact>
  Public Sub QuitStopsAndWaitsForEveryWorkerThenClosesTheLog()
    Dim vFrom As Long, vLog As String = OpenLog(vFrom)
    ' The worker keeps running 300 ms after CanRun turns False, so the shutdown only passes if it
    ' waits for the thread instead of just signalling it.
    Dim vWorker As New ClsDelegateThread("travail", Sub(t)
                                                      While t.CanRun
                                                        Threading.Thread.Sleep(5)
                                                      End While
                                                      Threading.Thread.Sleep(300)
                                                    End Sub)
    Threading.Thread.Sleep(700)
    Try
      CallMember(New Global.CutToKey.My.MyApplication(), "MyApplication_Shutdown", Nothing, EventArgs.Empty)
      Assert.False(vWorker.IsRun)
      Assert.Empty(ClsBaseThread.GetObjects(GetType(ClsBaseThread)))
      ' NHLog drops lines once its writer is closed, so this line must not show and the CloseLog
      ' line stays last.
      LanvoZo.NHLog.NHLog.AddLog("AppTests", "après la fermeture")
      Dim vText As String = ReadLog(vLog, vFrom).TrimEnd()
      Assert.Contains("arrêt du thread : travail", vText)
      Assert.Contains("NHLog.CloseLog", vText.Split(ControlChars.Lf).Last())
    Finally
      ' Stops any worker left by a failed assertion so that it cannot run on into the next test.
      ClsBaseThread.StopAllThreads(False)
    End Try
  End Sub

  <Fact>
  Public Sub EachStepOfAMoveIsLogged()
    Dim vFrom As Long, vLog As String = OpenLog(vFrom)
    NewDir("/s7")
    NewFile("/s7/a", 10)
    Dim vWork As New ClsWork(New String() {"/s7"}, New DriveInfo() {MountDrive("/k7")}, 1)
    WaitIdle()
    Dim vText As String = ReadLog(vLog, vFrom)
    For Each vStep As String In New String() {"[Info] ThreadWork : Sources : /s7", "[Info] ThreadWork : Destinations : /k7 ",
                                              "Démarrage du thread : Copie du fichier ""/s7/a"" vers ""/k7/a""",
                                              "arrêt du thread : Thread de travail"}
      Assert.Contains(vStep, vText)
    Next
  End Sub

  <Fact>
  Public Sub AnUnhandledExceptionIsLoggedAndAsksWhetherToQuit()
    Dim vFrom As Long, vLog As String = OpenLog(vFrom)
    Dim vApp As New Global.CutToKey.My.MyApplication()
    Dim vAsk = Function(pEx As Exception) As Boolean
                 Dim vArgs As New ApplicationServices.UnhandledExceptionEventArgs(True, pEx) ' as the runtime raises it
                 CallMember(vApp, "MyApplication_UnhandledException", Nothing, vArgs)
                 Return vArgs.ExitApplication
               End Function
    Dim vBox = Answer("CutToKey", "Yes")
    Assert.False(vAsk(New ObjectDisposedException("fenêtre"))) ' no box: one would be answered Yes
    Assert.True(vAsk(New InvalidOperationException("panne")))
    ' Result blocks until the box was found and clicked.
    Assert.True(vBox.Result)
    Assert.Contains("[CRIT] Application : Exception non gérée : System.InvalidOperationException: panne", ReadLog(vLog, vFrom))

    vBox = Answer("CutToKey", "No")
    Assert.False(vAsk(New InvalidOperationException("panne")))
    Assert.True(vBox.Result)
  End Sub
End Class
