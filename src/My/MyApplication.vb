' Opens the log at startup; at shutdown it stops every worker, waiting without aborting, and then
' closes the log.
Namespace My

  Partial Friend Class MyApplication

    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
      ' The wait pumps messages while each worker ends, so the log stays open until all workers
      ' have left the list.
      Global.CutToKey.ClsBaseThread.StopAllThreads(True, True, False)
      LanvoZo.NHLog.NHLog.CloseLog(False, 0, "")
    End Sub

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
      LanvoZo.NHLog.NHLog.CreateLog("CutToKey", "1.00", "Version de distribution RELEASE")
    End Sub

    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
      LanvoZo.NHLog.NHLog.AddLog("Application", "Exception non gérée : {0}", e.Exception, LanvoZo.NHLog.NHLog.EPrio.CRIT)
      ' The program exits only if the user answers Yes, and the default button is No; an
      ' ObjectDisposedException never closes it.
      e.ExitApplication = Not TypeOf e.Exception Is ObjectDisposedException AndAlso MessageBox.Show("Exception non gérée dans l'application, voulez-vous arrêter le programme ?" & ControlChars.CrLf & e.Exception.ToString() & ControlChars.CrLf & "Si le problème persiste, envoyez la capture d'écran ou le fichier journal à l'auteur (author@mail.example Fr/En)", "CutToKey", MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = DialogResult.Yes
    End Sub

  End Class

End Namespace
