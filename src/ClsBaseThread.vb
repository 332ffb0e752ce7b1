Imports System.Threading
Imports System.Collections.ObjectModel

''' <summary>
''' Base class for workers. The constructor starts the thread at once. Each running instance stays
''' in the shared list until its loop ends.
''' </summary>
Friend MustInherit Class ClsBaseThread

  Private mThread As Thread

  ''' <summary>
  ''' Shared by every worker. Each instance adds and removes itself from its own thread, so every
  ''' change and read holds its lock.
  ''' </summary>
  Private Shared msLstThread As New List(Of ClsBaseThread)

  ' Pour quitter
  Protected Shared msCanRun As Boolean = True
  ''' <summary>
  ''' mCanRun stops this instance only. msCanRun stops every instance.
  ''' </summary>
  Protected mCanRun As Boolean = True
  Protected mHurry As Boolean = False

  'Plan d'action des threads
  Protected MustOverride Sub ProSubThread()
  ''' <summary>
  ''' Return True to run ProSubThread again after the exception. This is honoured only while both
  ''' run flags are still set.
  ''' </summary>
  Protected MustOverride Function ProErrThread(ByVal pEx As Exception) As Boolean

#Region "Partage"
  'Gestion de la liste des threads en cours
  Private Shared Sub Add(ByVal pObj As ClsBaseThread)
    SyncLock msLstThread
      msLstThread.Add(pObj)
    End SyncLock
  End Sub

  Private Shared Sub Remove(ByVal pObj As ClsBaseThread)
    SyncLock msLstThread
      msLstThread.Remove(pObj)
    End SyncLock
  End Sub

  'Arrêter tous les threads
  Friend Shared Sub StopAllThreads(Optional ByVal pDefinitive As Boolean = True, Optional ByVal pWait As Boolean = False, Optional ByVal pHurry As Boolean = False)
    LanvoZo.NHLog.NHLog.AddLog("ClsBaseThread.StopAllThreads", "Params : Definitive {0}, Wait {1}, Hurry {2}", pDefinitive, pWait, pHurry)
    ' When pDefinitive is False the shared flag stays True, so only the per-instance flags stop
    ' the current workers.
    msCanRun = Not pDefinitive
    'Les queues dormantes seront réveillées par 
    'mCanRun == False ou msCanRun == False

    If pWait Then
      'En attente que tous les threads soient arrétés
      'Pour cela, StopThread change msLstThread
      Dim vFirst As ClsBaseThread = First()
      While vFirst IsNot Nothing
        Try
          ' This loop ends only once each worker has removed itself from the list. Exceptions are
          ' swallowed so the loop keeps trying.
          vFirst.StopThread(True, pHurry)
          Sleep(0)
        Catch ex As Exception
        End Try
        vFirst = First()
      End While
      Return
    End If

    'Copie temporaire de la liste afin de ne pas modifier la collection pendant l'itération
    Dim vCopy As New List(Of ClsBaseThread)()
    ' A copy is needed because workers remove themselves from the list while it is being walked.
    SyncLock msLstThread
      vCopy.AddRange(msLstThread)
    End SyncLock
    For Each vThread As ClsBaseThread In vCopy
      'Le thread va se supprimer lui-même de la liste
      vThread.StopThread(False)
    Next
  End Sub

  ''' <summary>
  ''' The first worker of the list, or Nothing once it is empty. The lock is not held while it is
  ''' stopped, since the worker needs it to leave the list.
  ''' </summary>
  Private Shared Function First() As ClsBaseThread
    SyncLock msLstThread
      Return If(msLstThread.Count > 0, msLstThread(0), Nothing)
    End SyncLock
  End Function

  Friend Shared Function GetObjects(ByVal pType As Type) As List(Of ClsBaseThread)
    Dim vLst As New List(Of ClsBaseThread)()

    SyncLock msLstThread
      For Each vThread As ClsBaseThread In msLstThread
        ' A null type gives an empty list.
        If pType IsNot Nothing AndAlso pType.IsInstanceOfType(vThread) Then
          vLst.Add(vThread)
        End If

      Next
    End SyncLock

    Return vLst
  End Function

  Friend Shared Function GetObjects(Of T As ClsBaseThread)() As List(Of T)
    Dim vLst As New List(Of T)()

    SyncLock msLstThread
      For Each vThread As ClsBaseThread In msLstThread
        If TypeOf vThread Is T Then
          vLst.Add(CType(vThread, T))
        End If

      Next
    End SyncLock

    Return vLst
  End Function

  Protected Shared Sub Sleep(ByVal pTime As Integer)
    Thread.Sleep(pTime)
  End Sub
#End Region


  ''' <summary>
  ''' The thread starts before derived constructors assign their fields. The 500 ms sleep comes
  ''' before the first call to ProSubThread.
  ''' </summary>
  Friend Sub New(ByVal pThreadName As String)
    'Démarrage
    mThread = New Thread(AddressOf SubThread)
    mThread.Name = pThreadName
    mThread.Start()
  End Sub

  'Fonction qui va dans une boucle infinie executer le sous thread,
  'en cas d'exception et boutton ok, on relance SubThread
  Private Sub SubThread()
    Dim vRestart As Boolean = False

    LanvoZo.NHLog.NHLog.AddLog("ClsBaseThread.SubThread", "Démarrage du thread : {0}", mThread.Name)
    'Ajout a la collection
    Add(Me)

    Do
      vRestart = False
      Try
        ' Every pass, including restarts, waits 500 ms before checking the flags.
        Thread.Sleep(500)
        If mCanRun And msCanRun Then
          'Exécution de la structure du thread
          ProSubThread()
        End If
      Catch ex As Exception
        ' An aborted worker goes on as any other, so it still leaves the list.
        If TypeOf ex Is ThreadAbortException Then Thread.ResetAbort()
        LanvoZo.NHLog.NHLog.AddLog("ClsBaseThread.SubThread", "Exception (1) du thread ""{0}"" : {1}", mThread.Name, ex)
        'Exécution du délégué sur le thread d'origine en cas d'erreur
        Try
          ' And is used rather than AndAlso, so ProErrThread is always called, even while
          ' stopping.
          If ProErrThread(ex) And msCanRun And mCanRun Then
            vRestart = True
          End If
        Catch ex2 As Exception
          LanvoZo.NHLog.NHLog.AddLog("ClsBaseThread.SubThread", "Exception (2) du thread ""{0}"" : {1}" & ControlChars.CrLf & "Origine : {2}", mThread.Name, ex2, ex, LanvoZo.NHLog.NHLog.EPrio.ERR)
        End Try
      End Try
    Loop While vRestart

    'Retrait de la collection
    Remove(Me)
    LanvoZo.NHLog.NHLog.AddLog("ClsBaseThread.SubThread", "arrêt du thread : {0}", mThread.Name)
    GC.Collect()
  End Sub

#Region "Partage"
  ''' <summary>
  ''' Only this instance's flag is cleared, so ProSubThread must poll it to stop. While waiting, UI
  ''' messages are pumped so a call from the form does not freeze it. With pHurry, a worker still
  ''' running after five seconds is aborted.
  ''' </summary>
  Friend Overridable Sub StopThread(Optional ByVal pWait As Boolean = False, Optional ByVal pHurry As Boolean = False)
    LanvoZo.NHLog.NHLog.AddLog("ClsBaseThread.StopThread", "Wait {0},Hurry {1}", pWait, pHurry)
    'Arrêt
    mHurry = pHurry
    mCanRun = False
    'Attente de la terminaison
    If pWait Then
      Dim vCount As Integer = Environment.TickCount
      While mThread IsNot Nothing AndAlso mThread.IsAlive
        If pHurry AndAlso Environment.TickCount - 5000 > vCount Then
          vCount = Environment.TickCount
          mThread.Abort()
          Sleep(10)
        Else
          Application.DoEvents()
          Sleep(100)
        End If
      End While
    End If
    GC.Collect()
  End Sub

  Friend ReadOnly Property IsRun() As Boolean
    Get
      Return mThread IsNot Nothing AndAlso mThread.IsAlive
    End Get
  End Property

  Public ReadOnly Property Name() As String
    Get
      Return mThread.Name
    End Get
  End Property
#End Region
End Class
