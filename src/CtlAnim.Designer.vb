<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlAnim
	Inherits System.Windows.Forms.UserControl

	'Control remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Requise par le Concepteur Windows Control
	Private components As System.ComponentModel.IContainer

	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Control
	'Elle peut être modifiée à l'aide du Concepteur Windows Control.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.Pict = New System.Windows.Forms.PictureBox()
		Me.TRefresh = New System.Windows.Forms.Timer(Me.components)
		CType(Me.Pict, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Pict
		'
		Me.Pict.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Pict.Location = New System.Drawing.Point(0, 0)
		Me.Pict.Name = "Pict"
		Me.Pict.Size = New System.Drawing.Size(32, 32)
		Me.Pict.TabIndex = 0
		Me.Pict.TabStop = False
		'
		'TRefresh
		'
		Me.TRefresh.Interval = 250
		'
		'CtlAnim
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.Pict)
		Me.MaximumSize = New System.Drawing.Size(32, 32)
		Me.MinimumSize = New System.Drawing.Size(32, 32)
		Me.Name = "CtlAnim"
		Me.Size = New System.Drawing.Size(32, 32)
		CType(Me.Pict, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

	Private WithEvents Pict As System.Windows.Forms.PictureBox
	Private WithEvents TRefresh As System.Windows.Forms.Timer

End Class
