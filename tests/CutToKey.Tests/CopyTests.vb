''' <summary>
''' Checks ClsCopy and the size formatting of MdlFriend.GetSize. A copy runs on its own worker, so
''' each test waits with WaitIdle before looking at the files. A failing copy shows an "Erreur de
''' copie" box, which Answer clicks from another thread.
''' </summary>
Public Class CopyTests

  <Fact>
  Public Sub CopyMovesTheWholeFileIntoANewFolderKeepingItsDates()
    NewDir("/tmp/ctk-copy")
    Dim vBytes As Byte() = NewFile("/tmp/ctk-copy/src.bin", 5000)
    File.SetLastWriteTime("/tmp/ctk-copy/src.bin", New Date(2019, 5, 6, 7, 8, 9))
    Dim vCopy As New ClsCopy("/tmp/ctk-copy/src.bin", "/tmp/ctk-copy/new/dst.bin")
    WaitIdle()
    Assert.Equal(vBytes, File.ReadAllBytes("/tmp/ctk-copy/new/dst.bin"))
    Assert.Equal(New Date(2019, 5, 6, 7, 8, 9), File.GetLastWriteTime("/tmp/ctk-copy/new/dst.bin"))
    Assert.False(File.Exists("/tmp/ctk-copy/src.bin"))
    ' CopiedSize counts the bytes written, here all 5000.
    Assert.Equal(5000, vCopy.CopiedSize)
  End Sub

  <Fact>
  Public Sub AFailedCopyRemovesTheDestinationKeepsTheSourceAndSaysSo()
    NewDir("/tmp/ctk-copy")
    Directory.CreateDirectory("/tmp/ctk-full")
    ' A 1 MB tmpfs fills up long before the 3 GB source is written, so the copy fails partway.
    Run("mount", "-t tmpfs -o size=1m tmpfs /tmp/ctk-full")
    Try
      ' Larger than 2 GB, so that block sizes past Integer are reached too.
      NewSparseFile("/tmp/ctk-copy/big.bin", 3L * 1024 * 1024 * 1024)
      Dim vBox = Answer("Erreur de copie", "OK")
      Dim vCopy As New ClsCopy("/tmp/ctk-copy/big.bin", "/tmp/ctk-full/big.bin")
      ' Result blocks until the error box was found and its OK button clicked.
      Assert.True(vBox.Result)
      WaitIdle()
      Assert.True(vCopy.CopiedSize > 0)
      Assert.False(File.Exists("/tmp/ctk-full/big.bin"))
      Assert.True(File.Exists("/tmp/ctk-copy/big.bin"))
    Finally
      Run("umount", "/tmp/ctk-full")
    End Try
  End Sub

  <Fact>
  Public Sub AnEmptyPathNeverCopies()
    NewDir("/tmp/ctk-copy")
    NewFile("/tmp/ctk-copy/src.bin", 10)
    Dim vNoDst As New ClsCopy("/tmp/ctk-copy/src.bin", "")
    Dim vNoSrc As New ClsCopy("", "/tmp/ctk-copy/dst.bin")
    WaitIdle()
    Assert.True(File.Exists("/tmp/ctk-copy/src.bin"))
    Assert.False(File.Exists("/tmp/ctk-copy/dst.bin"))
  End Sub

  <Fact>
  Public Sub SizesAreFormattedWithTheirUnit()
    Assert.Equal("0 o", MdlFriend.GetSize(0))
    Assert.Equal("-5 o", MdlFriend.GetSize(-5))
    Assert.Equal("1023 o", MdlFriend.GetSize(1023))
    ' 1536 / 1024 = 1.5; the expected text is built with & so its decimal mark follows the current
    ' culture, matching GetSize.
    Assert.Equal(1.5 & " Ko", MdlFriend.GetSize(1536))
    Assert.Equal(2.25 & " Mo", MdlFriend.GetSize(2359296))
    Assert.Equal("3 Go", MdlFriend.GetSize(3L * 1024 * 1024 * 1024))
    ' 1024^5 bytes stays in To, the largest unit used here.
    Assert.Equal("1024 To", MdlFriend.GetSize(1024L * 1024 * 1024 * 1024 * 1024))
    NewDir("/tmp/ctk-copy")
    NewFile("/tmp/ctk-copy/f", 2048)
    Assert.Equal("(2 Ko) /tmp/ctk-copy/f", New ClsFile("/tmp/ctk-copy/f").ToString())
  End Sub
End Class
