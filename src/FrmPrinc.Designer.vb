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
        Me.components = New System.ComponentModel.Container
        Dim ColumnHeader1 As System.Windows.Forms.ColumnHeader
        Dim ColumnHeader2 As System.Windows.Forms.ColumnHeader
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        Dim GroupBox2 As System.Windows.Forms.GroupBox
        Dim Panel1 As System.Windows.Forms.Panel
        Me.LVPlugIn = New System.Windows.Forms.ListView
        Me.CmdLoad = New System.Windows.Forms.Button
        Me.CmdSave = New System.Windows.Forms.Button
        Me.CmdDelPlug = New System.Windows.Forms.Button
        Me.CmdModifyPlug = New System.Windows.Forms.Button
        Me.CmdAddPlug = New System.Windows.Forms.Button
        Me.CmdMoveUp = New System.Windows.Forms.Button
        Me.CmdMoveDown = New System.Windows.Forms.Button
        Me.LstFile = New System.Windows.Forms.ListBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.CmdAddFile = New System.Windows.Forms.Button
        Me.CmdRmvFile = New System.Windows.Forms.Button
        Me.CmdStop = New System.Windows.Forms.Button
        Me.CmdStart = New System.Windows.Forms.Button
        Me.CmdAddDir = New System.Windows.Forms.Button
        Me.PBFiles = New System.Windows.Forms.ProgressBar
        Me.LblFile = New System.Windows.Forms.Label
        Me.GPProg = New System.Windows.Forms.GroupBox
        Me.PanEmpty = New System.Windows.Forms.Panel
        Me.PanProgress = New System.Windows.Forms.Panel
        Me.CtlProgress = New TraitementImage.CtlProgress
        Me.TSize = New System.Windows.Forms.Timer(Me.components)
        Me.DiagOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.DiagSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.TWork = New System.Windows.Forms.Timer(Me.components)
        Me.DiagDir = New System.Windows.Forms.FolderBrowserDialog
        ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        GroupBox1 = New System.Windows.Forms.GroupBox
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        GroupBox2 = New System.Windows.Forms.GroupBox
        Panel1 = New System.Windows.Forms.Panel
        GroupBox1.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Panel1.SuspendLayout()
        Me.GPProg.SuspendLayout()
        Me.PanProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Me.LVPlugIn)
        GroupBox1.Controls.Add(TableLayoutPanel2)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        GroupBox1.Location = New System.Drawing.Point(0, 0)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(570, 217)
        GroupBox1.TabIndex = 1
        GroupBox1.TabStop = False
        GroupBox1.Text = "Liste des opérations"
        '
        'ColumnHeader1
        '
        ColumnHeader1.Text = "Nom de l'opération"
        ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        ColumnHeader2.Text = "Description de l'opération"
        ColumnHeader2.Width = 360
        '
        'LVPlugIn
        '
        Me.LVPlugIn.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {ColumnHeader1, ColumnHeader2})
        Me.LVPlugIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LVPlugIn.FullRowSelect = True
        Me.LVPlugIn.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LVPlugIn.HideSelection = False
        Me.LVPlugIn.Location = New System.Drawing.Point(3, 16)
        Me.LVPlugIn.MultiSelect = False
        Me.LVPlugIn.Name = "LVPlugIn"
        Me.LVPlugIn.ShowGroups = False
        Me.LVPlugIn.Size = New System.Drawing.Size(476, 198)
        Me.LVPlugIn.TabIndex = 8
        Me.LVPlugIn.UseCompatibleStateImageBehavior = False
        Me.LVPlugIn.View = System.Windows.Forms.View.Details
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.ColumnCount = 1
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel2.Controls.Add(Me.CmdLoad, 0, 0)
        TableLayoutPanel2.Controls.Add(Me.CmdSave, 0, 6)
        TableLayoutPanel2.Controls.Add(Me.CmdDelPlug, 0, 4)
        TableLayoutPanel2.Controls.Add(Me.CmdModifyPlug, 0, 3)
        TableLayoutPanel2.Controls.Add(Me.CmdAddPlug, 0, 2)
        TableLayoutPanel2.Controls.Add(Me.CmdMoveUp, 0, 1)
        TableLayoutPanel2.Controls.Add(Me.CmdMoveDown, 0, 5)
        TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        TableLayoutPanel2.Location = New System.Drawing.Point(479, 16)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 7
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel2.Size = New System.Drawing.Size(88, 198)
        TableLayoutPanel2.TabIndex = 1
        '
        'CmdLoad
        '
        Me.CmdLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdLoad.Image = My.Resources.Resources.Open
        Me.CmdLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdLoad.Location = New System.Drawing.Point(3, 3)
        Me.CmdLoad.Name = "CmdLoad"
        Me.CmdLoad.Size = New System.Drawing.Size(82, 22)
        Me.CmdLoad.TabIndex = 0
        Me.CmdLoad.Text = "&Charger"
        Me.CmdLoad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdLoad.UseVisualStyleBackColor = True
        '
        'CmdSave
        '
        Me.CmdSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdSave.Enabled = False
        Me.CmdSave.Image = My.Resources.Resources.Save
        Me.CmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdSave.Location = New System.Drawing.Point(3, 171)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(82, 24)
        Me.CmdSave.TabIndex = 4
        Me.CmdSave.Text = "&Enregistrer"
        Me.CmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdSave.UseVisualStyleBackColor = True
        '
        'CmdDelPlug
        '
        Me.CmdDelPlug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdDelPlug.Enabled = False
        Me.CmdDelPlug.Image = My.Resources.Resources.Del
        Me.CmdDelPlug.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdDelPlug.Location = New System.Drawing.Point(3, 115)
        Me.CmdDelPlug.Name = "CmdDelPlug"
        Me.CmdDelPlug.Size = New System.Drawing.Size(82, 22)
        Me.CmdDelPlug.TabIndex = 3
        Me.CmdDelPlug.Text = "&Supprimer"
        Me.CmdDelPlug.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdDelPlug.UseVisualStyleBackColor = True
        '
        'CmdModifyPlug
        '
        Me.CmdModifyPlug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdModifyPlug.Enabled = False
        Me.CmdModifyPlug.Image = My.Resources.Resources.Properties
        Me.CmdModifyPlug.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdModifyPlug.Location = New System.Drawing.Point(3, 87)
        Me.CmdModifyPlug.Name = "CmdModifyPlug"
        Me.CmdModifyPlug.Size = New System.Drawing.Size(82, 22)
        Me.CmdModifyPlug.TabIndex = 2
        Me.CmdModifyPlug.Text = "&Modifier"
        Me.CmdModifyPlug.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdModifyPlug.UseVisualStyleBackColor = True
        '
        'CmdAddPlug
        '
        Me.CmdAddPlug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAddPlug.Image = My.Resources.Resources.Add
        Me.CmdAddPlug.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAddPlug.Location = New System.Drawing.Point(3, 59)
        Me.CmdAddPlug.Name = "CmdAddPlug"
        Me.CmdAddPlug.Size = New System.Drawing.Size(82, 22)
        Me.CmdAddPlug.TabIndex = 1
        Me.CmdAddPlug.Text = "&Ajouter"
        Me.CmdAddPlug.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdAddPlug.UseVisualStyleBackColor = True
        '
        'CmdMoveUp
        '
        Me.CmdMoveUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdMoveUp.Enabled = False
        Me.CmdMoveUp.Image = My.Resources.Resources.MoveUp
        Me.CmdMoveUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdMoveUp.Location = New System.Drawing.Point(3, 31)
        Me.CmdMoveUp.Name = "CmdMoveUp"
        Me.CmdMoveUp.Size = New System.Drawing.Size(82, 22)
        Me.CmdMoveUp.TabIndex = 5
        Me.CmdMoveUp.Text = "Mo&nter"
        Me.CmdMoveUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdMoveUp.UseVisualStyleBackColor = True
        '
        'CmdMoveDown
        '
        Me.CmdMoveDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdMoveDown.Enabled = False
        Me.CmdMoveDown.Image = My.Resources.Resources.MoveDown
        Me.CmdMoveDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdMoveDown.Location = New System.Drawing.Point(3, 143)
        Me.CmdMoveDown.Name = "CmdMoveDown"
        Me.CmdMoveDown.Size = New System.Drawing.Size(82, 22)
        Me.CmdMoveDown.TabIndex = 6
        Me.CmdMoveDown.Text = "&Descendre"
        Me.CmdMoveDown.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdMoveDown.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(Me.LstFile)
        GroupBox2.Controls.Add(Me.TableLayoutPanel3)
        GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        GroupBox2.Location = New System.Drawing.Point(0, 217)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(570, 157)
        GroupBox2.TabIndex = 2
        GroupBox2.TabStop = False
        GroupBox2.Text = "Liste des fichiers"
        '
        'LstFile
        '
        Me.LstFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstFile.IntegralHeight = False
        Me.LstFile.Location = New System.Drawing.Point(3, 16)
        Me.LstFile.Name = "LstFile"
        Me.LstFile.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstFile.Size = New System.Drawing.Size(440, 138)
        Me.LstFile.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.CmdAddFile, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CmdRmvFile, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CmdStop, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.CmdStart, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.CmdAddDir, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(443, 16)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(124, 138)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'CmdAddFile
        '
        Me.CmdAddFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAddFile.Image = My.Resources.Resources.AddFile
        Me.CmdAddFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAddFile.Location = New System.Drawing.Point(3, 3)
        Me.CmdAddFile.Name = "CmdAddFile"
        Me.CmdAddFile.Size = New System.Drawing.Size(118, 21)
        Me.CmdAddFile.TabIndex = 0
        Me.CmdAddFile.Text = "&Ajouter fichier(s)"
        Me.CmdAddFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdAddFile.UseVisualStyleBackColor = True
        '
        'CmdRmvFile
        '
        Me.CmdRmvFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdRmvFile.Enabled = False
        Me.CmdRmvFile.Image = My.Resources.Resources.DelFile
        Me.CmdRmvFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdRmvFile.Location = New System.Drawing.Point(3, 30)
        Me.CmdRmvFile.Name = "CmdRmvFile"
        Me.CmdRmvFile.Size = New System.Drawing.Size(118, 21)
        Me.CmdRmvFile.TabIndex = 2
        Me.CmdRmvFile.Text = "&Retirer fichier(s)"
        Me.CmdRmvFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdRmvFile.UseVisualStyleBackColor = True
        '
        'CmdStop
        '
        Me.CmdStop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdStop.Enabled = False
        Me.CmdStop.Image = My.Resources.Resources._Stop
        Me.CmdStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdStop.Location = New System.Drawing.Point(3, 111)
        Me.CmdStop.Name = "CmdStop"
        Me.CmdStop.Size = New System.Drawing.Size(118, 24)
        Me.CmdStop.TabIndex = 4
        Me.CmdStop.Text = "Arrêter"
        Me.CmdStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdStop.UseVisualStyleBackColor = True
        '
        'CmdStart
        '
        Me.CmdStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdStart.Enabled = False
        Me.CmdStart.Image = My.Resources.Resources.Play
        Me.CmdStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdStart.Location = New System.Drawing.Point(3, 84)
        Me.CmdStart.Name = "CmdStart"
        Me.CmdStart.Size = New System.Drawing.Size(118, 21)
        Me.CmdStart.TabIndex = 3
        Me.CmdStart.Text = "Démarrer"
        Me.CmdStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdStart.UseVisualStyleBackColor = True
        '
        'CmdAddDir
        '
        Me.CmdAddDir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdAddDir.Image = My.Resources.Resources.AddFolder
        Me.CmdAddDir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdAddDir.Location = New System.Drawing.Point(3, 57)
        Me.CmdAddDir.Name = "CmdAddDir"
        Me.CmdAddDir.Size = New System.Drawing.Size(118, 21)
        Me.CmdAddDir.TabIndex = 5
        Me.CmdAddDir.Text = "Ajouter un &Dossier"
        Me.CmdAddDir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdAddDir.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Panel1.Controls.Add(Me.PBFiles)
        Panel1.Controls.Add(Me.LblFile)
        Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Panel1.Location = New System.Drawing.Point(3, 16)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(564, 40)
        Panel1.TabIndex = 0
        '
        'PBFiles
        '
        Me.PBFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PBFiles.Location = New System.Drawing.Point(0, 20)
        Me.PBFiles.Name = "PBFiles"
        Me.PBFiles.Size = New System.Drawing.Size(564, 20)
        Me.PBFiles.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBFiles.TabIndex = 1
        '
        'LblFile
        '
        Me.LblFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblFile.Location = New System.Drawing.Point(0, 0)
        Me.LblFile.Name = "LblFile"
        Me.LblFile.Size = New System.Drawing.Size(564, 20)
        Me.LblFile.TabIndex = 0
        Me.LblFile.Tag = "{0}/{1} : {2}"
        Me.LblFile.Text = "Pas d'analyse actuellement"
        Me.LblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GPProg
        '
        Me.GPProg.Controls.Add(Me.PanEmpty)
        Me.GPProg.Controls.Add(Me.PanProgress)
        Me.GPProg.Controls.Add(Panel1)
        Me.GPProg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GPProg.Location = New System.Drawing.Point(0, 374)
        Me.GPProg.Name = "GPProg"
        Me.GPProg.Size = New System.Drawing.Size(570, 208)
        Me.GPProg.TabIndex = 3
        Me.GPProg.TabStop = False
        Me.GPProg.Text = "Progression"
        '
        'PanEmpty
        '
        Me.PanEmpty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanEmpty.Location = New System.Drawing.Point(3, 136)
        Me.PanEmpty.Name = "PanEmpty"
        Me.PanEmpty.Size = New System.Drawing.Size(564, 69)
        Me.PanEmpty.TabIndex = 2
        '
        'PanProgress
        '
        Me.PanProgress.AutoSize = True
        Me.PanProgress.Controls.Add(Me.CtlProgress)
        Me.PanProgress.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanProgress.Location = New System.Drawing.Point(3, 56)
        Me.PanProgress.Name = "PanProgress"
        Me.PanProgress.Size = New System.Drawing.Size(564, 80)
        Me.PanProgress.TabIndex = 1
        '
        'CtlProgress
        '
        Me.CtlProgress.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlProgress.Location = New System.Drawing.Point(0, 0)
        Me.CtlProgress.Name = "CtlProgress"
        Me.CtlProgress.Size = New System.Drawing.Size(564, 80)
        Me.CtlProgress.TabIndex = 0
        '
        'TSize
        '
        Me.TSize.Interval = 1
        '
        'DiagSaveFile
        '
        Me.DiagSaveFile.Filter = "Fichier d'opérations (*.xml)|*.xml|Tous les fichiers (*.*)|*.*"
        Me.DiagSaveFile.SupportMultiDottedExtensions = True
        Me.DiagSaveFile.Title = "Ouvrir un fichier d'opérations"
        '
        'DiagDir
        '
        Me.DiagDir.Description = "Sélectionnez le dossier à ajouter"
        Me.DiagDir.ShowNewFolderButton = False
        '
        'FrmPrinc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 582)
        Me.Controls.Add(Me.GPProg)
        Me.Controls.Add(GroupBox2)
        Me.Controls.Add(GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrinc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Traitement d'image en lot"
        GroupBox1.ResumeLayout(False)
        TableLayoutPanel2.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Me.GPProg.ResumeLayout(False)
        Me.GPProg.PerformLayout()
        Me.PanProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LVPlugIn As System.Windows.Forms.ListView
    Friend WithEvents CmdLoad As System.Windows.Forms.Button
    Friend WithEvents CmdAddPlug As System.Windows.Forms.Button
    Friend WithEvents CmdModifyPlug As System.Windows.Forms.Button
    Friend WithEvents CmdDelPlug As System.Windows.Forms.Button
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmdAddFile As System.Windows.Forms.Button
    Friend WithEvents LstFile As System.Windows.Forms.ListBox
    Friend WithEvents CmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents CmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents PanEmpty As System.Windows.Forms.Panel
    Friend WithEvents PanProgress As System.Windows.Forms.Panel
    Friend WithEvents LblFile As System.Windows.Forms.Label
    Friend WithEvents CmdStart As System.Windows.Forms.Button
    Friend WithEvents PBFiles As System.Windows.Forms.ProgressBar
    Friend WithEvents GPProg As System.Windows.Forms.GroupBox
    Friend WithEvents CmdRmvFile As System.Windows.Forms.Button
    Friend WithEvents CmdStop As System.Windows.Forms.Button
    Friend WithEvents CtlProgress As TraitementImage.CtlProgress
    Friend WithEvents CmdAddDir As System.Windows.Forms.Button
    Dim WithEvents DiagDir As System.Windows.Forms.FolderBrowserDialog
    Dim WithEvents TSize As System.Windows.Forms.Timer
    Dim WithEvents DiagOpenFile As System.Windows.Forms.OpenFileDialog
    Dim WithEvents DiagSaveFile As System.Windows.Forms.SaveFileDialog
    Dim WithEvents TWork As System.Windows.Forms.Timer
End Class
