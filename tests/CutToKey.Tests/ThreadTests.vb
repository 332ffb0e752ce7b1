''' <summary>
''' Checks the worker threads. A ClsDelegateThread runs its delegate on a thread named after it,
''' reruns the delegate while its error handler returns True, and stays listed in the ClsBaseThread
''' registry until it ends. The stop tests cover a hurried stop that lets the worker leave by
''' itself, one that aborts a worker ignoring CanRun, and StopAllThreads for now or for good.
''' </summary>
Public Class ThreadTests

  ''' <summary>
  ''' Records its thread's name on start, waits for CanRun to turn False, then records "hurry" if
  ''' Hurry was set.
  ''' </summary>
  Private Shared Function Looping(ByVal pName As String, ByVal pRuns As List(Of String)) As ClsDelegateThread
    Return New ClsDelegateThread(pName, Sub(t)
                                          pRuns.Add(Threading.Thread.CurrentThread.Name)
                                          While t.CanRun
                                            Threading.Thread.Sleep(5)
                                          End While
                                          If t.Hurry Then pRuns.Add("hurry")
                                        End Sub)
  End Function

  <Fact>
  Public Sub DelegateRunsOnItsNamedThreadAgainWhileTheHandlerSaysSo()
    ' These are the handler's replies: True runs the failing delegate again and False ends it,
    ' hence two runs.
    Dim vRuns As New List(Of String), vReplies As New Queue(Of Boolean)({True, False})
    Dim vThread As New ClsDelegateThread("essai", Sub(t)
                                                    vRuns.Add(Threading.Thread.CurrentThread.Name)
                                                    Throw New InvalidOperationException()
                                                  End Sub,
                                         Function(t, ex) vReplies.Dequeue())
    WaitIdle()
    Assert.Equal(New String() {"essai", "essai"}, vRuns)

    Dim vParams As New List(Of Integer)
    Dim vTyped As New ClsDelegateThread(Of Integer)("typé", Sub(t, p)
                                                             vParams.Add(p)
                                                             Throw New InvalidOperationException()
                                                           End Sub, 42)
    WaitIdle()
    Assert.Equal(New Integer() {42}, vParams) ' no handler: logged and ended
  End Sub

  <Fact>
  Public Sub ANothingDelegateIsRefused()
    ' A Nothing delegate is refused by the constructor; WaitIdle then shows that nothing was left
    ' listed.
    Assert.Throws(Of ArgumentException)(Function() New ClsDelegateThread("vide", Nothing))
    Assert.Throws(Of ArgumentException)(Function() New ClsDelegateThread(Of Integer)("vide", Nothing, 1))
    WaitIdle()
  End Sub

  <Fact>
  Public Sub StopThreadInAHurryLetsTheWorkerLeaveByItself()
    Dim vRuns As New List(Of String)
    Dim vThread As ClsDelegateThread = Looping("pressé", vRuns)
    Threading.Thread.Sleep(700)
    ' Returns only once the worker has left, since the list is empty right after; the worker saw
    ' Hurry.
    vThread.StopThread(True, True)
    Assert.Empty(ClsBaseThread.GetObjects(GetType(ClsBaseThread)))
    Assert.Equal(New String() {"pressé", "hurry"}, vRuns)
  End Sub

  <Fact>
  Public Sub StopThreadInAHurryAbortsAWorkerThatIgnoresCanRunAfterFiveSeconds()
    Dim vErrors As New List(Of Exception)
    Dim vThread As New ClsDelegateThread("sourd", Sub(t)
                                                    Do
                                                      Threading.Thread.Sleep(5)
                                                    Loop
                                                  End Sub,
                                         Function(t, ex)
                                           vErrors.Add(ex)
                                           Return True
                                         End Function)
    Threading.Thread.Sleep(700)
    Dim vWatch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    vThread.StopThread(True, True)
    ' The stop waits about five seconds, then aborts; the abort reaches the handler as a
    ' ThreadAbortException.
    Assert.InRange(vWatch.ElapsedMilliseconds, 4900, 8000)
    Assert.IsType(Of Threading.ThreadAbortException)(vErrors.Single())
    Assert.Empty(ClsBaseThread.GetObjects(GetType(ClsBaseThread)))
    ' A second hurried stop of every thread must not hang after the abort; it runs on a task
    ' bounded to 10 seconds.
    Assert.True(Threading.Tasks.Task.Run(Sub() ClsBaseThread.StopAllThreads(True, True)).Wait(10000), "the quit hangs")
    ClsBaseThread.StopAllThreads(False)
  End Sub

  <Fact>
  Public Sub StopAllThreadsStopsTheWorkersForNowOrForGood()
    Dim vRuns As New List(Of String)
    Dim vFirst As ClsDelegateThread = Looping("un", vRuns), vTyped As New ClsDelegateThread(Of Integer)("deux", Sub(t, p) Threading.Thread.Sleep(2000), 0)
    Threading.Thread.Sleep(700)
    ' GetObjects(GetType(ClsDelegateThread)) returns vFirst alone, the generic overload returns
    ' the typed thread, and Nothing returns none.
    Assert.Same(vFirst, ClsBaseThread.GetObjects(GetType(ClsDelegateThread)).Single())
    Assert.Same(vTyped, ClsBaseThread.GetObjects(Of ClsDelegateThread(Of Integer))().Single())
    Assert.Empty(ClsBaseThread.GetObjects(Nothing))
    ' This is a stop for now: a new Looping thread still starts and runs afterwards.
    ClsBaseThread.StopAllThreads(False)
    WaitIdle()
    Dim vSecond As ClsDelegateThread = Looping("deux", vRuns)
    Threading.Thread.Sleep(700)
    Assert.True(vSecond.IsRun)
    ' This is a stop for good: "trois" is created but never records a run.
    ClsBaseThread.StopAllThreads(True, True)
    Assert.Empty(ClsBaseThread.GetObjects(GetType(ClsBaseThread)))
    Looping("trois", vRuns)
    WaitIdle()
    ClsBaseThread.StopAllThreads(False)
    ' Only "un" and the second "deux" ran the Looping body, and neither stop added "hurry".
    Assert.Equal(New String() {"un", "deux"}, vRuns)
  End Sub
End Class
