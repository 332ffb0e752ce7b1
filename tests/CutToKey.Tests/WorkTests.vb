''' <summary>
''' Checks ClsWork, which lists the source folders, copies files largest first onto the destination
''' drives and ends once nothing is left that it can place. CopyStarts reads the copy order back
''' from the log, and the ClsCopy workers in the registry show which drives are in use at any
''' moment.
''' </summary>
Public Class WorkTests

  ''' <summary>
  ''' Keeps the log lines that start a copy and returns the text inside their first quotes, which is
  ''' the source path.
  ''' </summary>
  Private Shared Function CopyStarts(ByVal pLog As String) As String()
    Return pLog.Split(New Char() {ControlChars.Lf}).Where(Function(l) l.Contains("Démarrage du thread : Copie du fichier")).
      Select(Function(l) l.Split(""""c)(1)).ToArray()
  End Function

  <Fact>
  Public Sub BiggestFilesGoFirstAndEqualSizesStayApart()
    Dim vFrom As Long, vLog As String = OpenLog(vFrom)
    Dim vDrive As DriveInfo = MountDrive("/k7")
    NewDir("/s7")
    For Each vFile As String In New String() {"e100", "f100", "g100"}
      NewFile("/s7/" & vFile, 100)
    Next
    NewFile("/s7/sub/d101", 101)
    NewFile("/s7/a5000", 5000)
    Dim vWork As New ClsWork(New String() {"/s7"}, New DriveInfo() {vDrive}, 1)
    WaitIdle()
    Dim vOrder As String() = CopyStarts(ReadLog(vLog, vFrom))
    ' The 5000-byte file goes first, then the 101-byte file from the subfolder; the three 100-byte
    ' files follow in no checked order.
    Assert.Equal(New String() {"/s7/a5000", "/s7/sub/d101"}, vOrder.Take(2))
    Assert.Equal(5, vOrder.Length)
    Assert.Equal(5, Directory.GetFiles("/k7", "*", SearchOption.AllDirectories).Length)
  End Sub

  <Fact>
  Public Sub OneCopyPerDriveAndAtMostNbSimulCopy()
    For Each vNb As Integer In New Integer() {1, 3}
      Dim vDrives As DriveInfo() = {MountDrive("/k7"), MountDrive("/k8")}
      NewDir("/s7")
      For vI As Integer = 1 To 6
        NewFile("/s7/f" & vI, 1000 * vI)
      Next
      Dim vWork As New ClsWork(New String() {"/s7"}, vDrives, vNb)
      Dim vMax As Integer = 0
      Threading.Thread.Sleep(100)
      While ClsBaseThread.GetObjects(GetType(ClsBaseThread)).Count > 0
        ' The first three characters of a destination are its drive root, /k7 or /k8; a duplicate
        ' would mean two copies on one drive.
        Dim vRoots As String() = ClsBaseThread.GetObjects(Of ClsCopy)().Select(Function(c) c.Destination.Substring(0, 3)).ToArray()
        Assert.Equal(vRoots.Distinct().Count(), vRoots.Length)
        vMax = Math.Max(vMax, vRoots.Length)
        Threading.Thread.Sleep(5)
      End While
      ' With one copy allowed, at most one runs; with three allowed, the two drives cap it at two.
      Assert.Equal(Math.Min(vNb, 2), vMax)
      Assert.Empty(Directory.GetFiles("/s7"))
    Next
  End Sub

  <Fact>
  Public Sub AFileThatFitsNowhereStaysAndTheWorkEnds()
    Dim vDrive As DriveInfo = MountDrive("/k7")
    NewDir("/s7")
    ' The file is 1 GB more than the drive has free, so it can never fit.
    NewSparseFile("/s7/huge", vDrive.AvailableFreeSpace + 1024L * 1024 * 1024)
    NewFile("/s7/small", 10)
    Dim vWork As New ClsWork(New String() {"/s7"}, New DriveInfo() {vDrive}, 2)
    WaitIdle()
    Assert.True(File.Exists("/s7/huge"))
    Assert.False(File.Exists("/k7/huge"))
    Assert.True(File.Exists("/k7/small"))
  End Sub

  <Fact>
  Public Sub AnUnreadableFolderAsksWhetherToStop()
    For Each vReply As String In New String() {"Yes", "No"}
      NewDir("/s7")
      NewFile("/s7/files/a", 10)
      Dim vBox = Answer("Erreur listage", vReply)
      ' /s7/missing cannot be listed, so the "Erreur listage" box appears and Answer clicks
      ' vReply.
      Dim vWork As New ClsWork(New String() {"/s7/files", "/s7/missing"}, New DriveInfo() {MountDrive("/k7")}, 1)
      Assert.True(vBox.Result)
      WaitIdle()
      ' Yes stops the scan before any copy; No goes on with the other folders.
      Assert.Equal(vReply = "Yes", File.Exists("/s7/files/a"))
      Assert.Equal(vReply = "No", File.Exists("/k7/files/a"))
    Next
  End Sub
End Class
