' Moves one file on its own worker thread: the source is copied in blocks to the destination,
' given the source's write and creation times, then deleted. The base constructor starts the
' thread and ProSubThread runs once. Any failure closes both streams and is rethrown, so the base
' loop hands it to ProErrThread, which removes the partial destination and returns False, so the
' worker is not restarted. The worker writes the size and progress fields, and the properties read
' them from other threads.
Imports System.IO

Friend Class ClsCopy
  Inherits ClsBaseThread

  ' Récupérés dès le constructeur
  Private mSrc As String = ""
  Private mDst As String = ""

  ' Récupérés pendant la procédure
  Private mTotalSize As Long
  Private mCopiedSize As Long
  Private mStart As Integer

  Public Sub New(ByVal pSrc As String, ByVal pDst As String)
    MyBase.New("Copie du fichier """ & pSrc & """ vers """ & pDst & """")
    mSrc = pSrc
    mDst = pDst

    ' An empty path clears this worker's flag, so the thread already started by the base
    ' constructor never runs the copy.
    If mSrc.Length = 0 Or mDst.Length = 0 Then
      StopThread(False)
    End If
  End Sub

  Protected Overrides Sub ProSubThread()
    ' Attente des paramètres
    While (mSrc.Length = 0 Or mDst.Length = 0) And mCanRun And msCanRun
      Sleep(10)
    End While

    ' Si toujours démarré
    If mCanRun And msCanRun Then
      Dim vSrcFile As FileStream = Nothing, vDstFile As FileStream = Nothing

      Try
        'Ouverture en lecture
        vSrcFile = File.Open(mSrc, FileMode.Open, FileAccess.Read)
        'Vérification existence répertoire
        If Not Directory.Exists(Path.GetDirectoryName(mDst)) Then
          Directory.CreateDirectory(Path.GetDirectoryName(mDst))
        End If
        'Ouverture en écriture
        vDstFile = File.Open(mDst, FileMode.Create, FileAccess.Write)

        'Préparation parallèle
        mTotalSize = vSrcFile.Length
        mCopiedSize = 0
        mStart = Environment.TickCount

        'Lecture/écriture
        Dim vBuffer() As Byte = New Byte(2048 - 1) {}
        Dim vCopied As Long = 0
        Dim vBlock As Integer = 2048
        While vCopied < vSrcFile.Length
          ' Each block is the smaller of the last block and what remains, so it only shrinks: a
          ' 5000-byte file copies as 2048, 2048 and 904 bytes, and the buffer is reallocated once,
          ' for the last block.
          vBlock = CInt(MdlFriend.Min(vBlock, vSrcFile.Length - vCopied))
          If vBuffer.Length <> vBlock Then
            vBuffer = New Byte(vBlock - 1) {}
          End If
          Dim vRead As Integer = vSrcFile.Read(vBuffer, 0, vBlock)
          vDstFile.Write(vBuffer, 0, vRead)
          vDstFile.Flush()

          vCopied += vRead
          mCopiedSize = vCopied
        End While

        ' Close"s"
        vSrcFile.Close()
        vSrcFile = Nothing
        vDstFile.Close()
        vDstFile = Nothing

        'Préserve les dates originales
        File.SetLastWriteTime(mDst, File.GetLastWriteTime(mSrc))
        File.SetCreationTime(mDst, File.GetCreationTime(mSrc))

        'Suppression original
        File.Delete(mSrc)

      Catch ex As Exception
        'Close"s"
        If vSrcFile IsNot Nothing Then
          vSrcFile.Close()
        End If
        If vDstFile IsNot Nothing Then
          vDstFile.Close()
        End If
        Throw ex
      End Try
    End If
  End Sub

  Protected Overrides Function ProErrThread(ByVal pEx As System.Exception) As Boolean
    If File.Exists(mDst) Then
      File.Delete(mDst)
    End If

    LanvoZo.NHLog.NHLog.AddLog("ThreadCopy", "Name : ""{0}"", Source ""{1}"" Dest ""{2}"" exception : {3}", New Object() {Name, mSrc, mDst, pEx}, LanvoZo.NHLog.NHLog.EPrio.ERR)
    If Not TypeOf (pEx) Is System.Threading.ThreadAbortException Then
      MessageBox.Show("Erreur lors de la copie du fichier """ & mSrc & """ : " & pEx.Message, "Erreur de copie", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If
    Return False
  End Function

  Public ReadOnly Property Source() As String
    Get
      Return mSrc
    End Get
  End Property

  Public ReadOnly Property Destination() As String
    Get
      Return mDst
    End Get
  End Property

  ''' <summary>
  ''' TimeElapsed and TotalSize never fall below 1, so a caller may divide by them; an empty file
  ''' reports a TotalSize of 1.
  ''' </summary>
  Public ReadOnly Property TimeElapsed() As Integer
    Get
      Return MdlFriend.Max(1, Environment.TickCount - mStart)
    End Get
  End Property
  Public ReadOnly Property TotalSize() As Long
    Get
      Return MdlFriend.Max(1L, mTotalSize)
    End Get
  End Property
  Public ReadOnly Property CopiedSize() As Long
    Get
      Return mCopiedSize
    End Get
  End Property
End Class
