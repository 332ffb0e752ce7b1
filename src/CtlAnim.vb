Imports LanvoZo.NHLog

''' <summary>
''' Contrôle d'animation
''' </summary>
Friend Class CtlAnim

	Enum EAnim
		''' <summary>
		''' Pas d'image
		''' </summary>
		''' <remarks></remarks>
		Aucun
		''' <summary>
		''' Action en cours
		''' </summary>
		''' <remarks></remarks>
		Wait
		''' <summary>
		''' Copie en cours
		''' </summary>
		''' <remarks></remarks>
		Copy
	End Enum

	''' <summary>
	''' Initialisation du contrôle
	''' </summary>
	''' <remarks></remarks>
	Public Sub New()
		' Cet appel est nécessaire au concepteur.
		InitializeComponent()

		' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

	End Sub

	''' <summary>
	''' Every EAnim value needs a list here before the timer runs, or the lookup in TRefresh_Tick
	''' throws.
	''' </summary>
	Private mLstImg As New Dictionary(Of EAnim, List(Of Bitmap))
	Private mShow As EAnim = EAnim.Aucun
	''' <summary>
	''' Chargement des images
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub CtlAnim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		mLstImg(EAnim.Aucun) = New List(Of Bitmap)
		mLstImg(EAnim.Copy) = New List(Of Bitmap)
		mLstImg(EAnim.Wait) = New List(Of Bitmap)

		' A single frame, so Aucun shows as a still image.
		With mLstImg(EAnim.Aucun)
			.Add(My.Resources.Aucun0)
		End With

		With mLstImg(EAnim.Copy)
			.Add(My.Resources.Scan0)
			.Add(My.Resources.Scan1)
			.Add(My.Resources.Scan2)
			.Add(My.Resources.Scan3)
			.Add(My.Resources.Scan4)
			.Add(My.Resources.Scan5)
			.Add(My.Resources.Scan6)
			.Add(My.Resources.Scan7)
			.Add(My.Resources.Scan8)
			.Add(My.Resources.Scan9)
			.Add(My.Resources.Scan10)
			.Add(My.Resources.Scan11)
			.Add(My.Resources.Scan12)
			.Add(My.Resources.Scan13)
			.Add(My.Resources.Scan14)
			.Add(My.Resources.Scan15)
			.Add(My.Resources.Scan16)
			.Add(My.Resources.Scan17)
			.Add(My.Resources.Scan18)
			.Add(My.Resources.Scan19)
			.Add(My.Resources.Scan20)
			.Add(My.Resources.Scan21)
		End With

		With mLstImg(EAnim.Wait)
			.Add(My.Resources.Wait0)
			.Add(My.Resources.Wait1)
			.Add(My.Resources.Wait2)
			.Add(My.Resources.Wait3)
			.Add(My.Resources.Wait4)
			.Add(My.Resources.Wait5)
			.Add(My.Resources.Wait6)
			.Add(My.Resources.Wait7)
			.Add(My.Resources.Wait8)
			.Add(My.Resources.Wait9)
			.Add(My.Resources.Wait10)
			.Add(My.Resources.Wait11)
		End With
		' Started only once all three lists exist. At the 250 ms interval, Copy cycles in 5.5 s
		' (22 frames) and Wait in 3 s (12 frames).
		TRefresh.Enabled = True
	End Sub

	''' <summary>
	''' Shared by all animations and not reset on a switch; the Mod below brings it back in range.
	''' From Copy frame 15, switching to Wait shows (15 + 1) Mod 12 = 4.
	''' </summary>
	Private mActVal As Integer = 0
	''' <summary>
	''' Rafraichissement de l'animation
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub TRefresh_Tick(sender As Object, e As EventArgs) Handles TRefresh.Tick
		Try
			Dim lLst As List(Of Bitmap) = mLstImg(mShow)
			' Guards the Mod below against a zero count.
			If lLst.Count = 0 Then
				If Not Pict.Image Is Nothing Then Pict.Image = Nothing
				Exit Sub
			End If
			mActVal = (mActVal + 1) Mod lLst.Count
			Pict.Image = lLst(mActVal)
		Catch ex As Exception
			' Fall back to the single-frame list, so a bad mShow value does not throw on every
			' tick.
			mShow = EAnim.Aucun
			AddLog("CtlAnim.Trefresh_Tick", "Exception : {0}", ex, EPrio.Error)
		End Try
	End Sub

	''' <summary>
	''' Type d'image à afficher
	''' </summary>
	''' <remarks></remarks>
	Public Property ImageType As EAnim
		Get
			Return mShow
		End Get
		Set(value As EAnim)
			' Takes effect at the next tick, up to 250 ms later.
			mShow = value
		End Set
	End Property

End Class
