' Lets the user choose destination drives and source folders, start or stop a background copy job,
' and watch its progress on a timer. Most handlers end by calling Control, which sets which
' buttons are enabled from the list contents and from whether any ClsWork or ClsCopy objects
' exist, as returned by ClsBaseThread.GetObjects. Destination drives are wrapped in ClsDrive so
' the list box shows live drive details and can detect duplicates. CmdStart builds a ClsWork from
' both lists and the copy-count spinner. TRefresh_Tick reads the first ClsWork's file list and
' every ClsCopy to fill the file list and progress view.
Imports System.IO.DriveInfo
Imports System.IO


Friend Class FrmPrinc

#Region "Imbriques"
    ''' <summary>
    ''' Wraps a DriveInfo so LstDest displays it through ToString and compares it through Equals by
    ''' root path.
    ''' </summary>
    Private Class ClsDrive

#Region "Variables"

        Private mDrive As DriveInfo


#End Region

#Region "Construction"

        Public Sub New(ByVal pDrive As DriveInfo)

            mDrive = pDrive

        End Sub

#End Region

#Region "Proprietes"

        Public ReadOnly Property Drive() As DriveInfo

            Get
                Return mDrive
            End Get

        End Property

#End Region

#Region "Override"
        ''' <summary>
        ''' When the drive is ready, shows root, free space formatted by GetSize, and volume label.
        ''' Any exception while reading those properties is caught and its message is shown instead,
        ''' so the list still gets an entry.
        ''' </summary>
        Public Overrides Function ToString() As String

            Try
                If mDrive.IsReady Then
                    Return mDrive.RootDirectory.FullName & " " & _
                            GetSize(mDrive.AvailableFreeSpace) & " " & _
                            mDrive.VolumeLabel
                Else
                    Return mDrive.RootDirectory.FullName & " " & "Non prêt"
                End If
            Catch ex As Exception
                Return mDrive.RootDirectory.FullName & " " & ex.Message
            End Try
        End Function

        ''' <summary>
        ''' Accepts either a raw DriveInfo or another ClsDrive, so Control can compare the combo's
        ''' DriveInfo selection against LstDest entries. Root names are compared with case-sensitive
        ''' string equality.
        ''' </summary>
        Public Overrides Function Equals(ByVal obj As Object) As Boolean

            If TypeOf obj Is DriveInfo Then
                Return mDrive.RootDirectory.FullName = DirectCast(obj, DriveInfo).RootDirectory.FullName
            ElseIf TypeOf obj Is ClsDrive Then
                Return mDrive.RootDirectory.FullName = DirectCast(obj, ClsDrive).mDrive.RootDirectory.FullName
            End If

            Return False
        End Function
#End Region

    End Class

#End Region

#Region "Controles fenetre"

    ''' <summary>
    ''' Rebuilds the combo each time it opens so drives attached since the last time appear;
    ''' clearing also drops the previous selection.
    ''' </summary>
    Private Sub CmbDrives_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDrives.DropDown

        CmbDrives.Items.Clear()
        CmbDrives.Items.AddRange(My.Computer.FileSystem.Drives.ToArray)
        Control()

    End Sub

    Private Sub CmbDrives_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDrives.SelectedIndexChanged
        Control()

    End Sub

    Private Sub CmdDrvAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDrvAdd.Click

        If CmbDrives.SelectedItem IsNot Nothing Then

            LstDest.Items.Add(New ClsDrive(DirectCast(CmbDrives.SelectedItem, DriveInfo)))

        End If

        ' The drive just added is now in LstDest, so adding it again must be refused; Control
        ' recomputes the same result.
        CmdDrvAdd.Enabled = False

        Control()

    End Sub

    Private Sub LstDest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstDest.SelectedIndexChanged

        Control()

    End Sub

    ''' <summary>
    ''' Keeps a selection at the same position after removal, or on the new last item when the last
    ''' one was removed; e.g. with 3 items and index 2 removed, the count becomes 2 and the index
    ''' becomes 1.
    ''' </summary>
    Private Sub CmdDrvRmv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDrvRmv.Click

        Dim wObj As Object
        Dim wIndex As Integer

        wObj = LstDest.SelectedItem
        wIndex = LstDest.SelectedIndex

        LstDest.Items.Remove(wObj)

        If LstDest.Items.Count = 0 Then Exit Sub


        If wIndex >= LstDest.Items.Count Then
            wIndex -= 1
        End If

        LstDest.SelectedIndex = wIndex

        Control()

    End Sub


    ''' <summary>
    ''' The dialog opens at the current text. Cancel leaves it unchanged; OK writes the path back,
    ''' which raises TextChanged and so runs Control.
    ''' </summary>
    Private Sub CmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBrowse.Click

        DiagDir.SelectedPath = TxtPath.Text

        If DiagDir.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        TxtPath.Text = DiagDir.SelectedPath

    End Sub

    Private Sub TxtPath_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPath.TextChanged
        Control()
    End Sub

    Private Sub LstSrc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstSrc.SelectedIndexChanged

        Control()
    End Sub

    Private Sub CmdSrcAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSrcAdd.Click

        LstSrc.Items.Add(TxtPath.Text)
        Control()

    End Sub

    ''' <summary>
    ''' Unlike CmdSrcDel, this puts the removed path back into TxtPath so it can be edited and added
    ''' again.
    ''' </summary>
    Private Sub CmdSrcRmv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSrcRmv.Click

        Dim wObj As Object
        Dim wIndex As Integer

        wObj = LstSrc.SelectedItem
        wIndex = LstSrc.SelectedIndex

        LstSrc.Items.Remove(wObj)

        TxtPath.Text = wObj.ToString

        If LstSrc.Items.Count = 0 Then Exit Sub

        If wIndex >= LstSrc.Items.Count Then wIndex -= 1

        LstSrc.SelectedIndex = wIndex

        Control()

    End Sub

    Private Sub CmdSrcDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSrcDel.Click

        Dim wObj As Object
        Dim wIndex As Integer

        wObj = LstSrc.SelectedItem
        wIndex = LstSrc.SelectedIndex

        LstSrc.Items.Remove(wObj)

        If LstSrc.Items.Count = 0 Then Exit Sub
        If wIndex >= LstSrc.Items.Count Then wIndex -= 1
        LstSrc.SelectedIndex = wIndex

        Control()

    End Sub

    Private Sub CmdAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdAbout.Click

        Dim wFrm As New FrmAbout

        wFrm.ShowDialog(Me)
        wFrm.Dispose()

    End Sub

#End Region

#Region "Control"
    ''' <summary>
    ''' The form counts as idle only when no ClsWork and no ClsCopy exist. Start requires both lists
    ''' to be non-empty and then is enabled either when idle (to start) or while a ClsWork exists
    ''' (to stop). When copies remain after the work is gone, Start stays disabled.
    ''' </summary>
    Private Sub Control()

        Dim wIdle As Boolean
        Dim wWork As List(Of ClsWork) = ClsBaseThread.GetObjects(Of ClsWork)()
        Dim wLst As List(Of ClsCopy) = ClsBaseThread.GetObjects(Of ClsCopy)()
        Dim wCanAdd As Boolean
        Dim wObj As Object
        Dim wI As Integer

        wIdle = wWork.Count = 0 And wLst.Count = 0
        CmdStart.Enabled = LstDest.Items.Count > 0 And _
                            LstSrc.Items.Count > 0 And _
                            (wIdle Or wWork.Count > 0)
        CmdStart.Text = MdlFriend.IIf(wWork.Count > 0, "&Arrêter", "&Démarrer")

        ' A drive can be added only when one is selected, nothing is running, and no LstDest entry
        ' equals it; ClsDrive.Equals receives the DriveInfo here.
        wObj = CmbDrives.SelectedItem
        wCanAdd = (wObj IsNot Nothing) And wIdle

        For Each wObj2 As Object In LstDest.Items
            If (wObj2.Equals(wObj)) Then
                wCanAdd = False
                Exit For
            End If
        Next
        CmdDrvAdd.Enabled = wCanAdd


        wI = LstDest.SelectedIndex
        If wI = -1 Then
            CmdDrvRmv.Enabled = False
        Else
            CmdDrvRmv.Enabled = wIdle
        End If

        ' A source folder can be added only when it exists, nothing is running, and it is not
        ' already listed, compared case-insensitively.
        wCanAdd = Directory.Exists(TxtPath.Text) And wIdle
        For Each wStr As String In LstSrc.Items
            If wStr.ToLower = TxtPath.Text.ToLower Then
                wCanAdd = False
                Exit For
            End If
        Next
        CmdSrcAdd.Enabled = wCanAdd

        CmdSrcDel.Enabled = LstSrc.SelectedIndex > -1 And wIdle
        CmdSrcRmv.Enabled = LstSrc.SelectedIndex > -1 And wIdle

    End Sub

#End Region

#Region "TimerRefresh"

    ''' <summary>
    ''' Runs Control first so the buttons follow the thread state. With nothing running, the views
    ''' are cleared and the animation is turned off. The copy animation is shown only when both work
    ''' and copies exist; otherwise the wait animation is shown.
    ''' </summary>
    Private Sub TRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TRefresh.Tick

        Dim wWork As List(Of ClsWork) = ClsBaseThread.GetObjects(Of ClsWork)()
        Dim wLst As List(Of ClsCopy) = ClsBaseThread.GetObjects(Of ClsCopy)()
        Dim wLstObj As List(Of Object)
        Dim wIndex As Integer
        Dim wLstFile As List(Of ClsFile)
        Dim wNb As Integer
        Dim wI As Integer

        Control()

        If wWork.Count = 0 And wLst.Count = 0 Then
            LVCopy.Items.Clear()
            LstFile.Items.Clear()
            Anim.ImageType = CtlAnim.EAnim.Aucun
            Exit Sub
        ElseIf wLst.Count > 0 And wWork.Count > 0 Then
            Anim.ImageType = CtlAnim.EAnim.Copy
        Else
            Anim.ImageType = CtlAnim.EAnim.Wait

        End If

        ' Re-adds the same ClsDrive objects so the list box calls ToString again and free space
        ' refreshes, then restores the selection.
        wLstObj = New List(Of Object)
        For Each wObj As Object In LstDest.Items
            wLstObj.Add(wObj)
        Next

        wIndex = LstDest.SelectedIndex
        LstDest.Items.Clear()
        LstDest.Items.AddRange(wLstObj.ToArray)
        LstDest.SelectedIndex = wIndex


        If wWork.Count > 0 Then

            ' Copies the file list first, then shows up to the last 7 entries newest first; e.g.
            ' with 10 files, wNb is 7 and wI runs from 9 down to 3.
            wLstFile = New List(Of ClsFile)
            wLstFile.AddRange(wWork(0).FileList)

            wNb = MdlFriend.Min(7, wLstFile.Count)
            LstFile.Items.Clear()
            For wI = wLstFile.Count - 1 To wLstFile.Count - wNb Step -1
                Try
                    LstFile.Items.Add(wLstFile(wI))
                Catch ex As Exception

                End Try
            Next
        Else
            LstFile.Items.Clear()
        End If

        ' One row per ClsCopy: source, first character of the destination, percent done, and
        ' remaining time.
        LVCopy.Items.Clear()
        For Each wCop As ClsCopy In ClsBaseThread.GetObjects(Of ClsCopy)()
            With LVCopy.Items.Add(wCop.Source)
                With .SubItems
                    .Add(wCop.Destination.Substring(0, 1))
                    ' E.g. 1536 copied of 4096 gives 37.5, shown as "37.5%".
                    .Add(((wCop.CopiedSize / wCop.TotalSize) * 100).ToString("###.##") & "%")
                    .Add(CalcTime(wCop.TimeElapsed, wCop.CopiedSize, wCop.TotalSize))
                End With
            End With
        Next
    End Sub

    ''' <summary>
    ''' Estimates remaining seconds as elapsed ms × total / copied − elapsed, divided by 1000. E.g.
    ''' 30000 ms with 25 of 100 gives (120000 − 30000)/1000 = 90, formatted as "01:30". Times over
    ''' 24 hours get a leading day count and a comma. A zero copied size makes CInt overflow, so
    ''' "Erreur" is returned; a zero or negative estimate gives an empty string.
    ''' </summary>
    Private Function CalcTime(ByVal pTime As Integer, ByVal pUsed As Long, ByVal pTot As Long) As String

        Try

            Dim wLeft As Integer
            Dim wLst As List(Of Integer)
            Dim wRet As String

            'XC = X*C/U - X

            wLeft = CInt((((pTime * pTot) / pUsed) - pTime) / 1000)
            wLst = New List(Of Integer)
            wLst.AddRange(New Integer() {60, 60, 24})
            wRet = ""
            Do While wLst.Count > 0 And wLeft > 0

                If wRet.Length = 0 Then
                    wRet = Strings.Right("0" & wLeft Mod wLst(0), 2)
                Else
                    wRet = Strings.Right("0" & wLeft Mod wLst(0), 2) & ":" & wRet
                End If

                wLeft = wLeft \ wLst(0)
                wLst.RemoveAt(0)
            Loop
            If wLeft > 0 Then wRet = wLeft & "," & wRet
            Return wRet

        Catch ex As Exception
            Return "Erreur"
        End Try

    End Function

#End Region

#Region "Action"

    ''' <summary>
    ''' While a ClsWork exists, Start acts as stop. When only copies remain, the button is disabled
    ''' until they finish. Otherwise a ClsWork is built from both lists and the spinner value. It is
    ''' not kept here; the form reaches it afterwards only through ClsBaseThread.GetObjects.
    ''' </summary>
    Private Sub CmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdStart.Click

        If ClsBaseThread.GetObjects(Of ClsWork)().Count > 0 Then
            ClsBaseThread.StopAllThreads(False, False, False)

        ElseIf ClsBaseThread.GetObjects(Of ClsCopy)().Count > 0 Then
            CmdStart.Enabled = False
        Else

            Dim wLstSrc As List(Of String) = New List(Of String)
            Dim wLstDest As List(Of DriveInfo) = New List(Of DriveInfo)
            Dim wStrAdd As String
            Dim wDrc As ClsDrive
            Dim wWrk As ClsWork

            For Each wStrAdd In LstSrc.Items
                wLstSrc.Add(wStrAdd)
            Next

            For Each wDrc In LstDest.Items
                wLstDest.Add(wDrc.Drive)
            Next

            wWrk = New ClsWork(wLstSrc.ToArray, wLstDest.ToArray, Convert.ToInt32(UDNbCpy.Value))
        End If


    End Sub

    ''' <summary>
    ''' Changes to the spinner are applied to the running job, but only to the first ClsWork found.
    ''' </summary>
    Private Sub UDNbCpy_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UDNbCpy.ValueChanged

        Dim wLst As List(Of ClsWork) = ClsBaseThread.GetObjects(Of ClsWork)()
        If wLst.Count > 0 Then
            wLst(0).NbSimulCopy = Convert.ToInt32(UDNbCpy.Value)
        End If

    End Sub

#End Region

End Class
