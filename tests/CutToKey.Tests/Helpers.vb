Imports System.Reflection
Imports System.Threading.Tasks

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
  Private Const cFlags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

  Friend Function NewDir(ByVal pDir As String) As String
    If Directory.Exists(pDir) Then Directory.Delete(pDir, True)
    Directory.CreateDirectory(pDir)
    Return pDir
  End Function

  Friend Function NewFile(ByVal pFile As String, ByVal pSize As Integer) As Byte()
    Dim vBytes(pSize - 1) As Byte
    Call New Random(pSize).NextBytes(vBytes)
    Directory.CreateDirectory(Path.GetDirectoryName(pFile))
    File.WriteAllBytes(pFile, vBytes)
    Return vBytes
  End Function

  ''' <summary>
  ''' A file of pSize bytes that takes no room on the disk until written.
  ''' </summary>
  Friend Sub NewSparseFile(ByVal pFile As String, ByVal pSize As Long)
    Using vSparse As New FileStream(pFile, FileMode.Create)
      vSparse.SetLength(pSize)
    End Using
  End Sub

  Friend Function Run(ByVal pFile As String, ByVal pArgs As String) As String
    Dim vInfo As New Diagnostics.ProcessStartInfo(pFile, pArgs)
    vInfo.UseShellExecute = False
    vInfo.RedirectStandardOutput = True
    vInfo.RedirectStandardError = True
    Using vProc As Diagnostics.Process = Diagnostics.Process.Start(vInfo)
      Dim vOut As String = vProc.StandardOutput.ReadToEnd()
      vProc.WaitForExit()
      Return vOut.Trim()
    End Using
  End Function

  ''' <summary>
  ''' A fresh, empty drive on the three-character mount point pRoot ("/k7"): Mono lists bind mounts
  ''' as drives.
  ''' </summary>
  Friend Function MountDrive(ByVal pRoot As String) As DriveInfo
    Run("umount", pRoot)
    Directory.CreateDirectory(pRoot)
    Run("mount", "--bind " & NewDir("/tmp/ctk-drive" & pRoot.Substring(1)) & " " & pRoot)
    Return DriveInfo.GetDrives().First(Function(d) d.Name = pRoot)
  End Function

  ''' <summary>
  ''' Waits until every worker has left the list, pumping the messages of this thread's forms.
  ''' </summary>
  Friend Sub WaitIdle(Optional ByVal pSeconds As Integer = 60)
    Dim vEnd As Date = Date.Now.AddSeconds(pSeconds)
    Threading.Thread.Sleep(200)
    While ClsBaseThread.GetObjects(GetType(ClsBaseThread)).Count > 0
      Assert.True(Date.Now < vEnd, "workers still running")
      Application.DoEvents()
      Threading.Thread.Sleep(20)
    End While
  End Sub

  ''' <summary>
  ''' Runs pAction on the thread of the first form titled pTitle once it opens; True if it did.
  ''' </summary>
  Friend Function OnForm(ByVal pTitle As String, ByVal pAction As Action(Of Form)) As Task(Of Boolean)
    Return Task.Run(Function()
                      For vI As Integer = 1 To 400
                        For Each vForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                          If vForm.Text = pTitle Then
                            vForm.Invoke(pAction, vForm)
                            Return True
                          End If
                        Next
                        Threading.Thread.Sleep(50)
                      Next
                      Return False
                    End Function)
  End Function

  ''' <summary>
  ''' Clicks the button pButton ("Yes", "No", "OK") of the message box titled pTitle.
  ''' </summary>
  Friend Function Answer(ByVal pTitle As String, ByVal pButton As String) As Task(Of Boolean)
    Return OnForm(pTitle, Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = pButton).PerformClick())
  End Function

  Friend Function Member(Of T)(ByVal pObj As Object, ByVal pName As String) As T
    Return CType(pObj.GetType().GetProperty(pName, cFlags).GetValue(pObj), T)
  End Function

  Friend Function CallMember(ByVal pObj As Object, ByVal pName As String, ByVal ParamArray pArgs() As Object) As Object
    Return pObj.GetType().GetMethod(pName, cFlags).Invoke(pObj, pArgs)
  End Function

  ''' <summary>
  ''' Opens the log as the program's start does; returns its path and current length.
  ''' </summary>
  Friend Function OpenLog(ByRef pLength As Long) As String
    Dim vApp As New Global.CutToKey.My.MyApplication()
    CallMember(vApp, "MyApplication_Startup", vApp, New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {})))
    Dim vLog As String = Path.Combine(Path.GetTempPath(), "CutToKey.log")
    pLength = New FileInfo(vLog).Length
    Return vLog
  End Function

  Friend Function ReadLog(ByVal pLog As String, ByVal pFrom As Long) As String
    Using vStream As New FileStream(pLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
      vStream.Position = pFrom
      Return New StreamReader(vStream).ReadToEnd()
    End Using
  End Function
End Module
