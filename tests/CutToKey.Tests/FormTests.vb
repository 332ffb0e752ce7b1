''' <summary>
''' Drives the main form FrmPrinc as a user would. Private controls are reached by reflection
''' through Member and CallMember, buttons are pressed with PerformClick, and Application.DoEvents
''' pumps the messages their handlers post. Shown, PickDrive, AddSource and Started build the form
''' up step by step, ending with a move under way on freshly mounted drives. Modal windows block the
''' click that opens them, so OnForm is set up first and acts on them from another thread.
''' </summary>
Public Class FormTests

  ''' <summary>
  ''' DoEvents lets the load and show handlers finish before a test touches the controls.
  ''' </summary>
  Private Shared Function Shown() As FrmPrinc
    Dim vFrm As New FrmPrinc()
    vFrm.Show()
    Application.DoEvents()
    Return vFrm
  End Function

  Private Shared Sub PickDrive(ByVal pFrm As FrmPrinc, ByVal pRoot As String)
    Dim vCmb As ComboBox = Member(Of ComboBox)(pFrm, "CmbDrives")
    ' Opening and closing the list makes the form read the drives again, so a drive mounted after
    ' the form opened becomes selectable; First throws if pRoot is still not listed.
    vCmb.DroppedDown = True
    vCmb.DroppedDown = False
    vCmb.SelectedItem = vCmb.Items.Cast(Of DriveInfo)().First(Function(d) d.Name = pRoot)
  End Sub

  Private Shared Sub AddSource(ByVal pFrm As FrmPrinc, ByVal pDir As String)
    Member(Of TextBox)(pFrm, "TxtPath").Text = pDir
    Member(Of Button)(pFrm, "CmdSrcAdd").PerformClick()
  End Sub

  ''' <summary>
  ''' The form with /s7 as its source and pRoots as its drives, once "Démarrer" is clicked.
  ''' </summary>
  Private Shared Function Started(ByVal pNb As Integer, ByVal ParamArray pRoots() As String) As FrmPrinc
    ' Each root is mounted afresh, and so is empty, before it is picked and added.
    Dim vFrm As FrmPrinc = Shown()
    AddSource(vFrm, "/s7")
    For Each vRoot As String In pRoots
      MountDrive(vRoot)
      PickDrive(vFrm, vRoot)
      Member(Of Button)(vFrm, "CmdDrvAdd").PerformClick()
    Next
    vFrm.UDNbCpy.Value = pNb
    Member(Of Button)(vFrm, "CmdStart").PerformClick()
    Return vFrm
  End Function

  <Fact>
  Public Sub SourceFoldersArePickedAddedOnceRemovedAndDeleted()
    ' These two folders differ only in case, and Linux keeps them apart.
    Dim vDir As String = NewDir("/tmp/ctk-case"), vUpper As String = NewDir("/tmp/CTK-CASE")
    Using vFrm As FrmPrinc = Shown()
      Dim vTxt As TextBox = Member(Of TextBox)(vFrm, "TxtPath"), vLst As ListBox = Member(Of ListBox)(vFrm, "LstSrc")
      Dim vAdd As Button = Member(Of Button)(vFrm, "CmdSrcAdd")
      Assert.False(vAdd.Enabled) ' the default "c:\" does not exist here
      ' The folder dialog is modal and blocks the click below, so the watcher that sets vDir and
      ' accepts must already be running.
      Dim vPick = OnForm("Browse For Folder", Sub(f)
                                                Member(Of FolderBrowserDialog)(vFrm, "DiagDir").SelectedPath = vDir
                                                f.AcceptButton.PerformClick()
                                              End Sub)
      Member(Of Button)(vFrm, "CmdBrowse").PerformClick()
      Assert.True(vPick.Result)
      Assert.Equal(vDir, vTxt.Text)
      vAdd.PerformClick()
      vTxt.Text = vUpper
      Assert.False(vAdd.Enabled) ' the same folder, case aside
      vTxt.Text = vDir & "/missing"
      ' A folder that does not exist cannot be added either.
      Assert.False(vAdd.Enabled)
      vTxt.Text = "/tmp"
      vAdd.PerformClick()
      Assert.Equal(New String() {vDir, "/tmp"}, vLst.Items.Cast(Of String)())

      vTxt.Text = vUpper
      ' CmdSrcDel drops the selected entry and leaves the typed text as it is.
      vLst.SelectedIndex = 0
      Member(Of Button)(vFrm, "CmdSrcDel").PerformClick()
      Assert.Equal(New String() {"/tmp"}, vLst.Items.Cast(Of String)())
      Assert.Equal(vUpper, vTxt.Text)
      vLst.SelectedIndex = 0
      ' CmdSrcRmv drops the selected entry and puts its path back in TxtPath.
      Member(Of Button)(vFrm, "CmdSrcRmv").PerformClick()
      Assert.Empty(vLst.Items)
      Assert.Equal("/tmp", vTxt.Text)
    End Using
  End Sub

  <Fact>
  Public Sub DestinationDrivesAreListedAfreshAddedOnceAndRemoved()
    Using vFrm As FrmPrinc = Shown()
      Dim vDrive As DriveInfo = MountDrive("/k7") ' mounted after the form opened
      Dim vLst As ListBox = Member(Of ListBox)(vFrm, "LstDest"), vAdd As Button = Member(Of Button)(vFrm, "CmdDrvAdd")
      PickDrive(vFrm, "/k7")
      Assert.True(vAdd.Enabled)
      vAdd.PerformClick()
      ' Each entry shows the root, the free space formatted by GetSize and the volume label,
      ' separated by spaces.
      Assert.Equal("/k7 " & MdlFriend.GetSize(vDrive.AvailableFreeSpace) & " " & vDrive.VolumeLabel, vLst.Items(0).ToString())
      PickDrive(vFrm, "/k7")
      Assert.False(vAdd.Enabled)
      vLst.SelectedIndex = 0
      Member(Of Button)(vFrm, "CmdDrvRmv").PerformClick()
      Assert.Empty(vLst.Items)
    End Using
  End Sub

  <Fact>
  Public Sub StartNeedsSourcesAndDrivesAndDrivesCompareByRoot()
    Dim vDrive As DriveInfo = MountDrive("/k7")
    Using vFrm As FrmPrinc = Shown()
      Dim vStart As Button = Member(Of Button)(vFrm, "CmdStart")
      AddSource(vFrm, "/tmp")
      Assert.False(vStart.Enabled)
      PickDrive(vFrm, "/k7")
      Member(Of Button)(vFrm, "CmdDrvAdd").PerformClick()
      Assert.True(vStart.Enabled)
      Member(Of ListBox)(vFrm, "LstSrc").Items.Clear()
      ' Control recomputes the button states after the list was cleared without going through the
      ' form.
      CallMember(vFrm, "Control")
      Assert.False(vStart.Enabled)

      ' Destination entries compare equal to a DriveInfo or to another entry with the same root,
      ' but not to a plain string holding that root.
      Dim vItem As Object = Member(Of ListBox)(vFrm, "LstDest").Items(0)
      Dim vRoot As DriveInfo = DriveInfo.GetDrives().First(Function(d) d.Name = "/")
      Assert.True(vItem.Equals(vDrive))
      Assert.False(vItem.Equals(vRoot))
      Assert.True(vItem.Equals(Activator.CreateInstance(vItem.GetType(), vDrive)))
      Assert.False(vItem.Equals(Activator.CreateInstance(vItem.GetType(), vRoot)))
      Assert.False(vItem.Equals("/k7"))
    End Using
  End Sub

  <Fact>
  Public Sub CalcTimeGivesTheTimeLeft()
    Using vFrm As New FrmPrinc()
      ' With 30000 ms spent on 25 of 100, the other 75 need 90000 ms, shown as 01:30.
      Assert.Equal("01:30", CallMember(vFrm, "CalcTime", 30000, 25L, 100L))
      ' Spending 86401000 ms on 50 of 100 leaves another 86401 s, which is one day and one second,
      ' shown with the day count before the comma.
      Assert.Equal("1,00:00:01", CallMember(vFrm, "CalcTime", 86401000, 50L, 100L))
      ' Nothing left gives an empty text; nothing done yet gives Erreur, since no rate can be
      ' drawn from it.
      Assert.Equal("", CallMember(vFrm, "CalcTime", 30000, 100L, 100L))
      Assert.Equal("Erreur", CallMember(vFrm, "CalcTime", 30000, 0L, 100L))
    End Using
  End Sub

  <Fact>
  Public Sub MoveStartsFromTheForm()
    NewDir("/s7")
    Dim vFiles As New Dictionary(Of String, Byte())
    For Each vName As String In New String() {"/photos/a.jpg", "/photos/2020/b.jpg", "/docs/c.txt"}
      ' The sizes are 3000, 10000 and 17000 bytes as Count grows; NewFile seeds Random with the
      ' size, so the contents differ too.
      vFiles(vName) = NewFile("/s7" & vName, 3000 + vFiles.Count * 7000)
      File.SetLastWriteTime("/s7" & vName, New Date(2020, 1, 2, 3, 4, 5))
    Next
    Using vFrm As FrmPrinc = Started(2, "/k7", "/k8")
      WaitIdle()
    End Using
    For Each vName As String In vFiles.Keys
      Assert.False(File.Exists("/s7" & vName))
      ' With two drives and two copies at once, each file may land on either drive.
      Dim vDst As String = If(File.Exists("/k7" & vName), "/k7", "/k8") & vName
      Assert.Equal(vFiles(vName), File.ReadAllBytes(vDst))
      Assert.Equal(New Date(2020, 1, 2, 3, 4, 5), File.GetLastWriteTime(vDst))
    Next
  End Sub

  <Fact>
  Public Sub ProgressRefreshesWhileWorkRunsAndButtonsFollow()
    NewDir("/s7")
    For vI As Integer = 1 To 4
      NewFile("/s7/f" & vI, vI * 1000)
    Next
    Using vFrm As FrmPrinc = Started(1, "/k7")
      Dim vAnim As CtlAnim = Member(Of CtlAnim)(vFrm, "Anim"), vCopy As ListView = Member(Of ListView)(vFrm, "LVCopy")
      Dim vSeen As Integer = 0
      Dim vEnd As Date = Date.Now.AddSeconds(30)
      Do
        Application.DoEvents()
        Threading.Thread.Sleep(20)
        If vCopy.Items.Count > 0 AndAlso vAnim.ImageType = CtlAnim.EAnim.Copy Then
          ' The biggest file waiting is the next one below the file being copied.
          Dim vK As Integer = CInt(vCopy.Items(0).Text.Substring(5))
          Assert.Equal("/", vCopy.Items(0).SubItems(1).Text)
          Assert.Equal(vK - 1, vFrm.LstFile.Items.Count)
          If vK > 1 Then Assert.Equal("(" & MdlFriend.GetSize((vK - 1) * 1000) & ") /s7/f" & (vK - 1), vFrm.LstFile.Items(0).ToString())
          Assert.Equal("&Arrêter", Member(Of Button)(vFrm, "CmdStart").Text)
          ' While work runs, selecting a source or a drive must not enable their removal buttons.
          Member(Of ListBox)(vFrm, "LstSrc").SelectedIndex = 0
          Member(Of ListBox)(vFrm, "LstDest").SelectedIndex = 0
          Assert.False(Member(Of Button)(vFrm, "CmdSrcDel").Enabled Or Member(Of Button)(vFrm, "CmdDrvRmv").Enabled)
          vSeen += 1
        End If
      Loop Until ClsBaseThread.GetObjects(GetType(ClsBaseThread)).Count = 0 OrElse Date.Now > vEnd
      ' Gives the form time to learn that the work ended, then pumps its messages before checking
      ' that it went back to rest.
      Threading.Thread.Sleep(800)
      Application.DoEvents()
      Assert.True(vSeen > 0)
      Assert.Equal(CtlAnim.EAnim.Aucun, vAnim.ImageType)
      Assert.Empty(vCopy.Items)
      Assert.Equal("&Démarrer", Member(Of Button)(vFrm, "CmdStart").Text)
    End Using
  End Sub

  <Fact>
  Public Sub StopLetsTheCopiesUnderWayFinishAndTheCountChangesWhileWorkRuns()
    NewDir("/s7")
    For vI As Integer = 1 To 6
      ' Sparse files of about 150 MB take long to copy yet use no disk room until written; the
      ' extra vI bytes give each file a distinct size for the check below.
      NewSparseFile("/s7/f" & vI, 150000000 + vI)
    Next
    Using vFrm As FrmPrinc = Started(1, "/k7", "/k8")
      Dim vEnd As Date = Date.Now.AddSeconds(10)
      ' Waits for the first copy, raises the count to 2, then waits for the second copy, all
      ' within 10 seconds.
      For Each vCount As Integer In New Integer() {1, 2}
        While ClsBaseThread.GetObjects(Of ClsCopy)().Count < vCount
          Assert.True(Date.Now < vEnd)
          Application.DoEvents()
        End While
        vFrm.UDNbCpy.Value = 2
      Next
      Threading.Thread.Sleep(700)
      Dim vBusy As String() = ClsBaseThread.GetObjects(Of ClsCopy)().Select(Function(c) c.Source).ToArray()
      Assert.Equal(2, vBusy.Length)
      ' The button now reads Arrêter; stopping lets the two copies finish and starts no other.
      Member(Of Button)(vFrm, "CmdStart").PerformClick()
      WaitIdle()
      CallMember(vFrm, "Control")
      Assert.Equal("&Démarrer", Member(Of Button)(vFrm, "CmdStart").Text)
      Assert.True(Member(Of Button)(vFrm, "CmdStart").Enabled)
      For Each vSrc As String In vBusy
        Assert.False(File.Exists(vSrc))
        Dim vDst As String = If(File.Exists("/k7" & vSrc.Substring(3)), "/k7", "/k8") & vSrc.Substring(3)
        ' Substring(5) of "/s7/fN" gives N, so each finished copy must hold its full 150000000 + N
        ' bytes.
        Assert.Equal(150000000L + CLng(vSrc.Substring(5)), New FileInfo(vDst).Length)
      Next
      Assert.Equal(4, Directory.GetFiles("/s7").Length)
    End Using
  End Sub

  <Fact>
  Public Sub AboutShowsCopiesAndCloses()
    Using vFrm As FrmPrinc = Shown()
      Dim vText As String = Nothing, vClip As String = Nothing
      ' The About box is modal, so its text is read, copied to the clipboard and the box closed
      ' from the watcher.
      Dim vAbout = OnForm("A propos", Sub(f)
                                        vText = Member(Of TextBox)(f, "Txt").Text
                                        Member(Of Button)(f, "CmdCopy").PerformClick()
                                        vClip = Clipboard.GetText()
                                        Member(Of Button)(f, "CmdClose").PerformClick()
                                      End Sub)
      Member(Of Button)(vFrm, "CmdAbout").PerformClick()
      Assert.True(vAbout.Result)
      Assert.Equal(Global.CutToKey.My.Resources.ReadMe, vText)
      Assert.Contains("CutToKey", vText)
      Assert.Equal(vText, vClip)
    End Using
  End Sub
End Class
