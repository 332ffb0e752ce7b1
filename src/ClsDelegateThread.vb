' Runs a caller's delegate as the body of a base worker, with an optional delegate for errors. The
' delegate receives this instance, so it can poll CanRun and Hurry to know when to stop.
Imports System.Threading

Friend NotInheritable Class ClsDelegateThread
  Inherits ClsBaseThread

  Public Sub New(ByVal pThreadName As String, ByVal pSubThread As ProcSubThread, Optional ByVal pErrThread As ErrThread = Nothing)
    MyBase.New(pThreadName)
    mSubThread = pSubThread
    mErrThread = pErrThread

    ' Without a body, the already started worker is stopped before the exception is thrown, so it
    ' leaves the list without running anything.
    If mSubThread Is Nothing Then
      StopThread(False, False)
      Throw New ArgumentException("Un paramètres a une valeur null (Nothing en Visual Basic)")
    End If
  End Sub

  'Description du fonctionnement des threads
  'Les classes utilisatrices (dont exemplaires) surchargent ProSubThread
  Public Delegate Sub ProcSubThread(ByVal pThread As ClsDelegateThread)
  Private mSubThread As ProcSubThread

  ' Erreur du thread (Thread.Start) 
  Public Delegate Function ErrThread(ByVal pThread As ClsDelegateThread, ByVal pEx As Exception) As Boolean
  Private mErrThread As ErrThread

  Protected Overrides Sub ProSubThread()
    mSubThread(Me)
  End Sub

  Protected Overrides Function ProErrThread(ByVal pEx As System.Exception) As Boolean
    ' With no handler, the error is logged and False means no restart; a handler's True restarts
    ' the worker only while both run flags are still set.
    If mErrThread Is Nothing Then
      LanvoZo.NHLog.NHLog.AddLog("ClsDelegateThread.ProErrThread", "Exception non gérée du thread ""{0}"" : {1}", Me.Name, pEx, LanvoZo.NHLog.NHLog.EPrio.ERR)
      Return False
    Else
      Return mErrThread(Me, pEx)
    End If
  End Function

  Public ReadOnly Property CanRun() As Boolean
    Get
      Return mCanRun And msCanRun
    End Get
  End Property

  Public ReadOnly Property Hurry() As Boolean
    Get
      Return mHurry
    End Get
  End Property
End Class
