''' <summary>
''' Fenetre "A propos"
''' </summary>
Friend Class FrmAbout

	''' <summary>
	''' Bouton copier dans le presse-papier
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub CmdCopy_Click(sender As Object, e As EventArgs) Handles CmdCopy.Click
		My.Computer.Clipboard.SetText(Txt.Text)
	End Sub ' CmdCopy_Click

	''' <summary>
	''' Affichage de la fenêtre "A propos"
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Txt.Text = My.Resources.ReadMe
		' HideSelection is off in the designer, so collapse any selection to the start and show
		' the readme from its top unhighlighted.
		Txt.SelectionStart = 0
		Txt.SelectionLength = 0
	End Sub

End Class ' FrmAbout
