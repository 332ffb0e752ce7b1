<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrinc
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
        Me.components = New System.ComponentModel.Container()
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim GroupBox2 As System.Windows.Forms.GroupBox
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"E:\proginstallWinXP\System\Tweak\X-Setup\Setup.exe", "e:\", "20.23%", "10:02:30"}, -1)
        Dim GroupBox3 As System.Windows.Forms.GroupBox
        Dim Panel3 As System.Windows.Forms.Panel
        Dim GroupBox4 As System.Windows.Forms.GroupBox
        Dim GroupBox5 As System.Windows.Forms.GroupBox
        Me.LstSrc = New System.Windows.Forms.ListBox
        Me.TxtPath = New System.Windows.Forms.TextBox
        Me.CmdBrowse = New System.Windows.Forms.Button
        Me.CmdSrcDel = New System.Windows.Forms.Button
        Me.CmdSrcRmv = New System.Windows.Forms.Button
        Me.CmdSrcAdd = New System.Windows.Forms.Button
        Me.LstDest = New System.Windows.Forms.ListBox
        Me.CmdDrvRmv = New System.Windows.Forms.Button
        Me.CmdDrvAdd = New System.Windows.Forms.Button
        Me.CmbDrives = New System.Windows.Forms.ComboBox
        Me.CmdStart = New System.Windows.Forms.Button
        Me.CmdAbout = New System.Windows.Forms.Button
        Me.Anim = New CutToKey.CtlAnim
        Me.LVCopy = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.LstFile = New System.Windows.Forms.ListBox
        Me.DiagDir = New System.Windows.Forms.FolderBrowserDialog
        Me.TRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.UDNbCpy = New System.Windows.Forms.NumericUpDown
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Dim Panel2 As System.Windows.Forms.Panel
        Dim Panel1 As System.Windows.Forms.Panel
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim Panel4 As System.Windows.Forms.Panel
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        GroupBox1 = New System.Windows.Forms.GroupBox
        Panel2 = New System.Windows.Forms.Panel
        Panel3 = New System.Windows.Forms.Panel
        GroupBox2 = New System.Windows.Forms.GroupBox
        Panel1 = New System.Windows.Forms.Panel
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Panel4 = New System.Windows.Forms.Panel
        GroupBox3 = New System.Windows.Forms.GroupBox
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        GroupBox4 = New System.Windows.Forms.GroupBox
        GroupBox5 = New System.Windows.Forms.GroupBox
        GroupBox1.SuspendLayout()
        Panel2.SuspendLayout()
        Panel3.SuspendLayout()
        GroupBox2.SuspendLayout()
        Panel1.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        Panel4.SuspendLayout()
        GroupBox3.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        GroupBox4.SuspendLayout()
        GroupBox5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.UDNbCpy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Me.LstSrc)
        GroupBox1.Controls.Add(Panel2)
        GroupBox1.Controls.Add(Panel3)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox1.Location = New System.Drawing.Point(3, 3)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(353, 139)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        GroupBox1.Text = "Dossiers source"
        '
        'LstSrc
        '
        Me.LstSrc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstSrc.FormattingEnabled = True
        Me.LstSrc.Location = New System.Drawing.Point(51, 36)
        Me.LstSrc.Name = "LstSrc"
        Me.LstSrc.Size = New System.Drawing.Size(299, 95)
        Me.LstSrc.TabIndex = 2
        '
        'Panel2
        '
        Panel2.Controls.Add(Me.TxtPath)
        Panel2.Controls.Add(Me.CmdBrowse)
        Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Panel2.Location = New System.Drawing.Point(51, 16)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(299, 20)
        Panel2.TabIndex = 0
        '
        'TxtPath
        '
        Me.TxtPath.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPath.Location = New System.Drawing.Point(0, 0)
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.ReadOnly = True
        Me.TxtPath.Size = New System.Drawing.Size(260, 20)
        Me.TxtPath.TabIndex = 1
        Me.TxtPath.Text = "c:\"
        '
        'CmdBrowse
        '
        Me.CmdBrowse.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdBrowse.Location = New System.Drawing.Point(260, 0)
        Me.CmdBrowse.Name = "CmdBrowse"
        Me.CmdBrowse.Size = New System.Drawing.Size(39, 20)
        Me.CmdBrowse.TabIndex = 0
        Me.CmdBrowse.Text = "..."
        Me.CmdBrowse.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Panel3.Controls.Add(Me.CmdSrcDel)
        Panel3.Controls.Add(Me.CmdSrcRmv)
        Panel3.Controls.Add(Me.CmdSrcAdd)
        Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Panel3.Location = New System.Drawing.Point(3, 16)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(48, 120)
        Panel3.TabIndex = 1
        '
        'CmdSrcDel
        '
        Me.CmdSrcDel.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdSrcDel.Enabled = False
        Me.CmdSrcDel.Image = My.Resources.Resources.DelDir
        Me.CmdSrcDel.Location = New System.Drawing.Point(0, 80)
        Me.CmdSrcDel.Name = "CmdSrcDel"
        Me.CmdSrcDel.Size = New System.Drawing.Size(48, 40)
        Me.CmdSrcDel.TabIndex = 2
        Me.CmdSrcDel.UseVisualStyleBackColor = True
        '
        'CmdSrcRmv
        '
        Me.CmdSrcRmv.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdSrcRmv.Enabled = False
        Me.CmdSrcRmv.Image = My.Resources.Resources.RmvDir
        Me.CmdSrcRmv.Location = New System.Drawing.Point(0, 40)
        Me.CmdSrcRmv.Name = "CmdSrcRmv"
        Me.CmdSrcRmv.Size = New System.Drawing.Size(48, 40)
        Me.CmdSrcRmv.TabIndex = 1
        Me.CmdSrcRmv.UseVisualStyleBackColor = True
        '
        'CmdSrcAdd
        '
        Me.CmdSrcAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdSrcAdd.Image = My.Resources.Resources.AddDir
        Me.CmdSrcAdd.Location = New System.Drawing.Point(0, 0)
        Me.CmdSrcAdd.Name = "CmdSrcAdd"
        Me.CmdSrcAdd.Size = New System.Drawing.Size(48, 40)
        Me.CmdSrcAdd.TabIndex = 0
        Me.CmdSrcAdd.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(Me.LstDest)
        GroupBox2.Controls.Add(Panel1)
        GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox2.Location = New System.Drawing.Point(0, 0)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(234, 88)
        GroupBox2.TabIndex = 1
        GroupBox2.TabStop = False
        GroupBox2.Text = "Lecteurs destinations"
        '
        'LstDest
        '
        Me.LstDest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstDest.FormattingEnabled = True
        Me.LstDest.Location = New System.Drawing.Point(3, 16)
        Me.LstDest.Name = "LstDest"
        Me.LstDest.Size = New System.Drawing.Size(168, 69)
        Me.LstDest.Sorted = True
        Me.LstDest.TabIndex = 1
        '
        'Panel1
        '
        Panel1.Controls.Add(Me.CmdDrvRmv)
        Panel1.Controls.Add(Me.CmdDrvAdd)
        Panel1.Controls.Add(Me.CmbDrives)
        Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Panel1.Location = New System.Drawing.Point(171, 16)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(60, 69)
        Panel1.TabIndex = 0
        '
        'CmdDrvRmv
        '
        Me.CmdDrvRmv.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdDrvRmv.Enabled = False
        Me.CmdDrvRmv.Location = New System.Drawing.Point(0, 44)
        Me.CmdDrvRmv.Name = "CmdDrvRmv"
        Me.CmdDrvRmv.Size = New System.Drawing.Size(60, 23)
        Me.CmdDrvRmv.TabIndex = 2
        Me.CmdDrvRmv.Text = "-->"
        Me.CmdDrvRmv.UseVisualStyleBackColor = True
        '
        'CmdDrvAdd
        '
        Me.CmdDrvAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdDrvAdd.Enabled = False
        Me.CmdDrvAdd.Location = New System.Drawing.Point(0, 21)
        Me.CmdDrvAdd.Name = "CmdDrvAdd"
        Me.CmdDrvAdd.Size = New System.Drawing.Size(60, 23)
        Me.CmdDrvAdd.TabIndex = 1
        Me.CmdDrvAdd.Text = "<--"
        Me.CmdDrvAdd.UseVisualStyleBackColor = True
        '
        'CmbDrives
        '
        Me.CmbDrives.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmbDrives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDrives.FormattingEnabled = True
        Me.CmbDrives.Location = New System.Drawing.Point(0, 0)
        Me.CmbDrives.Name = "CmbDrives"
        Me.CmbDrives.Size = New System.Drawing.Size(60, 21)
        Me.CmbDrives.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        TableLayoutPanel1.Controls.Add(GroupBox1, 0, 0)
        TableLayoutPanel1.Controls.Add(Panel4, 1, 0)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 1
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(599, 145)
        TableLayoutPanel1.TabIndex = 2
        '
        'Panel4
        '
        Panel4.Controls.Add(GroupBox2)
        Panel4.Controls.Add(GroupBox3)
        Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Panel4.Location = New System.Drawing.Point(362, 3)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(234, 139)
        Panel4.TabIndex = 1
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(TableLayoutPanel2)
        GroupBox3.Controls.Add(Me.UDNbCpy)
        GroupBox3.Controls.Add(Me.Anim)
        GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        GroupBox3.Location = New System.Drawing.Point(0, 88)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(234, 51)
        GroupBox3.TabIndex = 3
        GroupBox3.TabStop = False
        GroupBox3.Text = "Controle"
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.Controls.Add(Me.CmdStart, 0, 0)
        TableLayoutPanel2.Controls.Add(Me.CmdAbout, 1, 0)
        TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel2.Location = New System.Drawing.Point(35, 16)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 1
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(162, 32)
        TableLayoutPanel2.TabIndex = 1
        '
        'CmdStart
        '
        Me.CmdStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdStart.Enabled = False
        Me.CmdStart.Location = New System.Drawing.Point(3, 3)
        Me.CmdStart.Name = "CmdStart"
        Me.CmdStart.Size = New System.Drawing.Size(75, 26)
        Me.CmdStart.TabIndex = 0
        Me.CmdStart.Text = "&Démarrer"
        Me.CmdStart.UseVisualStyleBackColor = True
        '
        'CmdAbout
        '
        Me.CmdAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAbout.Location = New System.Drawing.Point(84, 3)
        Me.CmdAbout.Name = "CmdAbout"
        Me.CmdAbout.Size = New System.Drawing.Size(75, 26)
        Me.CmdAbout.TabIndex = 1
        Me.CmdAbout.Text = "&A propos"
        Me.CmdAbout.UseVisualStyleBackColor = True
        '
        'Anim
        '
        Me.Anim.Dock = System.Windows.Forms.DockStyle.Left
        Me.Anim.ImageType = CutToKey.CtlAnim.EAnim.Aucun
        Me.Anim.Location = New System.Drawing.Point(3, 16)
        Me.Anim.MaximumSize = New System.Drawing.Size(32, 32)
        Me.Anim.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Anim.Name = "Anim"
        Me.Anim.Size = New System.Drawing.Size(32, 32)
        Me.Anim.TabIndex = 0
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(Me.LVCopy)
        GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox4.Location = New System.Drawing.Point(302, 3)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(294, 117)
        GroupBox4.TabIndex = 3
        GroupBox4.TabStop = False
        GroupBox4.Text = "Liste des copies"
        '
        'LVCopy
        '
        Me.LVCopy.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.LVCopy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVCopy.FullRowSelect = True
        Me.LVCopy.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.LVCopy.Location = New System.Drawing.Point(3, 16)
        Me.LVCopy.MultiSelect = False
        Me.LVCopy.Name = "LVCopy"
        Me.LVCopy.Size = New System.Drawing.Size(288, 98)
        Me.LVCopy.TabIndex = 0
        Me.LVCopy.UseCompatibleStateImageBehavior = False
        Me.LVCopy.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fichier source"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Lecteur destination"
        Me.ColumnHeader2.Width = 26
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Avancement"
        Me.ColumnHeader3.Width = 54
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Temps restant"
        Me.ColumnHeader4.Width = 54
        '
        'GroupBox5
        '
        GroupBox5.Controls.Add(Me.LstFile)
        GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox5.Location = New System.Drawing.Point(3, 3)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Size = New System.Drawing.Size(293, 117)
        GroupBox5.TabIndex = 4
        GroupBox5.TabStop = False
        GroupBox5.Text = "Liste des fichiers en attente"
        '
        'LstFile
        '
        Me.LstFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstFile.FormattingEnabled = True
        Me.LstFile.Location = New System.Drawing.Point(3, 16)
        Me.LstFile.Name = "LstFile"
        Me.LstFile.Size = New System.Drawing.Size(287, 95)
        Me.LstFile.TabIndex = 0
        '
        'DiagDir
        '
        Me.DiagDir.Description = "Sélectionnez le dossier à ajouter"
        Me.DiagDir.ShowNewFolderButton = False
        '
        'TRefresh
        '
        Me.TRefresh.Enabled = True
        Me.TRefresh.Interval = 750
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(GroupBox4, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(GroupBox5, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 145)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(599, 123)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'UDNbCpy
        '
        Me.UDNbCpy.Dock = System.Windows.Forms.DockStyle.Right
        Me.UDNbCpy.Location = New System.Drawing.Point(197, 16)
        Me.UDNbCpy.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.UDNbCpy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UDNbCpy.Name = "UDNbCpy"
        Me.UDNbCpy.Size = New System.Drawing.Size(34, 20)
        Me.UDNbCpy.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.UDNbCpy, "Nombre de copies simultanées")
        Me.UDNbCpy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FrmPrinc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(599, 268)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmPrinc"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CutToKey V1.00 JDupont (jdupont@mail.example (Fr/En)"
        GroupBox1.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        Panel3.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        Panel4.ResumeLayout(False)
        GroupBox3.ResumeLayout(False)
        TableLayoutPanel2.ResumeLayout(False)
        GroupBox4.ResumeLayout(False)
        GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.UDNbCpy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Anim As CutToKey.CtlAnim
    Private WithEvents CmdStart As System.Windows.Forms.Button
    Private WithEvents CmdAbout As System.Windows.Forms.Button
    Private WithEvents LstDest As System.Windows.Forms.ListBox
    Private WithEvents CmbDrives As System.Windows.Forms.ComboBox
    Private WithEvents CmdDrvRmv As System.Windows.Forms.Button
    Private WithEvents CmdDrvAdd As System.Windows.Forms.Button
    Private WithEvents LstSrc As System.Windows.Forms.ListBox
    Private WithEvents TxtPath As System.Windows.Forms.TextBox
    Private WithEvents CmdBrowse As System.Windows.Forms.Button
    Private WithEvents CmdSrcDel As System.Windows.Forms.Button
    Private WithEvents CmdSrcRmv As System.Windows.Forms.Button
    Private WithEvents CmdSrcAdd As System.Windows.Forms.Button
    Private WithEvents LVCopy As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Private WithEvents DiagDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TRefresh As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LstFile As System.Windows.Forms.ListBox
    Friend WithEvents UDNbCpy As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
