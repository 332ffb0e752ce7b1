<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAbout
	Inherits System.Windows.Forms.Form

	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer

	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.Txt = New System.Windows.Forms.TextBox()
		Me.CmdClose = New System.Windows.Forms.Button()
		Me.CmdCopy = New System.Windows.Forms.Button()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Txt
		'
		Me.Txt.BackColor = System.Drawing.SystemColors.Window
		Me.TableLayoutPanel1.SetColumnSpan(Me.Txt, 2)
		Me.Txt.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Txt.HideSelection = False
		Me.Txt.Location = New System.Drawing.Point(3, 3)
		Me.Txt.Multiline = True
		Me.Txt.Name = "Txt"
		Me.Txt.ReadOnly = True
		Me.Txt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.Txt.Size = New System.Drawing.Size(467, 237)
		Me.Txt.TabIndex = 0
		'
		'CmdClose
		'
		Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.CmdClose.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdClose.Location = New System.Drawing.Point(239, 246)
		Me.CmdClose.Name = "CmdClose"
		Me.CmdClose.Size = New System.Drawing.Size(231, 24)
		Me.CmdClose.TabIndex = 1
		Me.CmdClose.Text = "&Fermer"
		Me.CmdClose.UseVisualStyleBackColor = True
		'
		'CmdCopy
		'
		Me.CmdCopy.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CmdCopy.Location = New System.Drawing.Point(3, 246)
		Me.CmdCopy.Name = "CmdCopy"
		Me.CmdCopy.Size = New System.Drawing.Size(230, 24)
		Me.CmdCopy.TabIndex = 2
		Me.CmdCopy.Text = "&Copier dans le presse papier"
		Me.CmdCopy.UseVisualStyleBackColor = True
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 2
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.Txt, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.CmdClose, 1, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.CmdCopy, 0, 1)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 2
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(473, 273)
		Me.TableLayoutPanel1.TabIndex = 3
		'
		'FrmAbout
		'
		Me.AcceptButton = Me.CmdClose
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.CmdClose
		Me.ClientSize = New System.Drawing.Size(473, 273)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmAbout"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "A propos"
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents Txt As System.Windows.Forms.TextBox
	Private WithEvents CmdClose As System.Windows.Forms.Button
	Private WithEvents CmdCopy As System.Windows.Forms.Button
	Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
End Class
