Imports System.IO
Imports LanvoZo.NHLog

''' <summary>
''' Thread d'analyse
''' </summary>
''' <remarks></remarks>
Friend Class ClsWork
	Inherits ClsBaseThread

	''' <summary>
	''' Keyed by file size plus a small offset that keeps keys unique, so ascending key order
	''' follows size and the largest files sit at the end.
	''' </summary>
	Private mLstSrc As New SortedList(Of Long, ClsFile) ' Liste des fichiers source
	Private mLstDst As New List(Of DriveInfo) ' Liste des destinations
	Private mNbSimulCopy As Integer = 0 ' Nombre de copies simultanées
	''' <summary>
	''' Folders still to scan; popping from a stack makes the walk depth first.
	''' </summary>
	Private mSrc As New Stack(Of String)

	''' <summary>
	''' Constructeur du thread d'analyse
	''' </summary>
	''' <param name="pSrc">Liste des répertoires source</param>
	''' <param Name="pDest">Lecteur de destination</param>
	''' <param Name="pNbSimulCopy">Nombre de copies simultanées</param>
	''' <remarks></remarks>
	Public Sub New(ByVal pSrc As String(), ByVal pDest As DriveInfo(), ByVal pNbSimulCopy As Integer)
		MyBase.New("Thread de travail")

		For Each lTmp In pSrc
			mSrc.Push(lTmp)
		Next
		AddLog("ThreadWork", "Sources : {0}", String.Join(vbCrLf, pSrc), EPrio.Info)

		Dim lDest As String = ""
		For Each lDrv In pDest
			mLstDst.Add(lDrv)
			If lDest.Length = 0 Then
				lDest = lDrv.Name & " " & lDrv.AvailableFreeSpace.GetSize & "/" & lDrv.TotalSize.GetSize & " " & lDrv.VolumeLabel
			Else
				lDest &= vbCrLf & lDrv.Name & " " & lDrv.AvailableFreeSpace.GetSize & "/" & lDrv.TotalSize.GetSize & " " & lDrv.VolumeLabel
			End If
		Next
		AddLog("ThreadWork", "Destinations : {0}", lDest, EPrio.Info)

		' Same lower bound of 1 as the NbSimulCopy setter.
		mNbSimulCopy = pNbSimulCopy.Max(1)
	End Sub

	''' <summary>
	''' Traitement dans le thread
	''' </summary>
	''' <remarks></remarks>
	Protected Overrides Sub ProSubThread()

		' Attente du démarrage complet de l'application
		While mNbSimulCopy = 0 And mCanRun And msCanRun
			Sleep(10)
		End While
		' A stop requested during the wait leaves before any scanning.
		If Not (mCanRun And msCanRun) Then Exit Sub

		' Scan des fichiers
		Dim lLstDir As String()
		Dim lLstFile As String()
		Dim lFolder As String = ""
		Dim lInd As Integer = 0
		Dim lPos As Long = 0
		Dim lFile As ClsFile = Nothing
		While (mCanRun And msCanRun And mSrc.Count > 0)
			lFolder = mSrc.Pop()
			Try
				lLstDir = Directory.GetDirectories(lFolder)
				lLstFile = Directory.GetFiles(lFolder)
			Catch ex As Exception
				AddLog("ThreadWork", "Exception lors de l'accès au dossier ""{0}"" : {1}", lFolder, ex, EPrio.Warning)
				' Empty arrays let the rest of the pass run with nothing to add for this folder.
				lLstDir = New String() {}
				lLstFile = New String() {}
				' The box has no owner and blocks this thread until answered, so the scan pauses
				' meanwhile.
				If MessageBox.Show("Une erreur est survenue lors de l'accès au dossier """ & lFolder & """ : " & ex.Message & vbCrLf & "Voulez-vous arrêter l'analyse ?", "Erreur listage", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
					StopThread(False, False)
					AddLog("ThreadWork", "Arrêt apès la question", EPrio.Info)
				End If
			End Try

			For Each lDir In lLstDir
				mSrc.Push(lDir)
			Next
			For Each lFileName In lLstFile
				lInd = 0
				Dim lNewFile As ClsFile
				Try
					lNewFile = New ClsFile(lFileName)
					lPos = lNewFile.Size
				Catch ex As Exception
					AddLog("ThreadWork", "Exception lors de l'accès au fichier ""{0}"" : {1}", lFileName, ex, EPrio.Warning)
					If MessageBox.Show("Une erreur est survenue lors de l'accès au fichier """ & lFileName & """ : " & ex.Message & vbCrLf & "Voulez-vous arrêter l'analyse ?", "Erreur listage", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
						StopThread(False, False)
						AddLog("ThreadWork", "Arrêt apès la question", EPrio.Info)
						' Leaves only this folder's file loop; the outer While then rechecks
						' mCanRun and msCanRun.
						Exit For
					End If
					Continue For
				End Try

				' Add throws on a duplicate key, so probe upward to the first free key. Three
				' 100-byte files get 100, 101 and 102; a later 101-byte file gets 103.
				While (mLstSrc.TryGetValue(lPos + lInd, lFile))
					lInd += 1
				End While
				mLstSrc.Add(lPos + lInd, lNewFile)
			Next
		End While

		Do While (mCanRun And msCanRun And mLstSrc.Count > 0)
			' On continue de faire des copies
			' On calcule l'espace disponible des autres
			' On ne garde que les volumes n'ayant pas de copie en cours
			While (mCanRun And msCanRun And GetObjects(Of ClsCopy).Count >= mNbSimulCopy)
				Sleep(10)
			End While
			Dim lAvaible As New List(Of DriveInfo)
			' A copy, so dropping busy drives below leaves mLstDst intact.
			lAvaible.AddRange(mLstDst) ' Duplication de la liste des volumes
			Dim lObj As List(Of ClsCopy) = GetObjects(Of ClsCopy)()
			Dim lLstPlus10 As New List(Of ClsFile)
			' Walks from the highest key down, so larger files are tried first.
			For lI As Integer = mLstSrc.Count - 1 To mLstSrc.Count - mLstSrc.Count.Min(10) Step -1
				lLstPlus10.Add(mLstSrc.Values(lI))
			Next
			For Each lTmp In lObj
				' The first three characters, such as "E:\", match DriveInfo.Name; a drive with a
				' copy under way is dropped, so each drive takes one copy at a time.
				Dim lRoot As String = lTmp.Destination.Substring(0, 3).ToUpper
				Dim lDrv As DriveInfo = Nothing
				For Each lDrvtmp In lAvaible
					If lDrvtmp.Name.ToUpper = lRoot Then lDrv = lDrvtmp
				Next
				If Not (lDrv Is Nothing) Then lAvaible.Remove(lDrv)
			Next

			For Each lFileTmp In lLstPlus10
				For Each lDrv In lAvaible
					If lFileTmp.Size < lDrv.AvailableFreeSpace Then
						' Rebuilds the source path under the destination root: "D:\Photos\a.jpg"
						' onto "F:\" gives "F:\Photos\a.jpg".
						Dim lCopy As New ClsCopy(lFileTmp.FileName, lDrv.Name & lFileTmp.FileName.Substring(3))
						' Removed by the position of the value, since keys are not exact sizes;
						' Continue Do then rebuilds the candidates and free drives after every
						' copy started.
						mLstSrc.RemoveAt(mLstSrc.Values.IndexOf(lFileTmp))
						Sleep(10)
						Continue Do
					End If
				Next
			Next
			' No copy started and no drive was busy, so none of these candidates fits anywhere;
			' drop them so the loop can end. With no destination at all, every file is dropped
			' this way.
			If lAvaible.Count = mLstDst.Count Then
				For Each lTmp In lLstPlus10
					mLstSrc.RemoveAt(mLstSrc.Values.IndexOf(lTmp))
				Next
			End If
			Sleep(10)
		Loop
	End Sub

	''' <summary>
	''' Erreur dans le thread
	''' </summary>
	''' <param Name="pEx">Exception</param>
	''' <returns>false</returns>
	''' <remarks></remarks>
	Protected Overrides Function ProErrThread(ByVal pEx As System.Exception) As Boolean
		' No box for ThreadAbortException, raised when the thread is aborted.
		If Not TypeOf pEx Is Threading.ThreadAbortException Then
			MessageBox.Show("Exception survenue dans le thread d'analyse : " & pEx.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End If
		Return False
	End Function

	''' <summary>
	''' Nombre de copies simultanées autorisées
	''' </summary>
	''' <value>Nombre de copies simultanées autorisées</value>
	''' <returns>Nombre de copies simultanées autorisées</returns>
	''' <remarks>Valeur minimale : 1</remarks>
	Public Property NbSimulCopy As Integer
		Get
			Return mNbSimulCopy
		End Get
		Set(ByVal value As Integer)
			mNbSimulCopy = 1.Max(value)
		End Set
	End Property

	''' <summary>
	''' Liste des fichiers
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public ReadOnly Property FileList As Collections.ObjectModel.ReadOnlyCollection(Of ClsFile)
		Get
			' Callers get a copy, never the live mLstSrc; if copying throws, an empty list is
			' returned.
			Dim lTmp As New List(Of ClsFile)
			Try
				lTmp.AddRange(mLstSrc.Values)
			Catch ex As Exception

			End Try
			Return lTmp.AsReadOnly
		End Get
	End Property

End Class ' ClsWork
