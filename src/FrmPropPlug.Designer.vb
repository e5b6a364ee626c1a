<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPropPlug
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
        Dim Panel1 As System.Windows.Forms.Panel = New System.Windows.Forms.Panel()
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label()
        Dim Panel2 As System.Windows.Forms.Panel = New System.Windows.Forms.Panel()
        Me.TxtPlugName = New System.Windows.Forms.TextBox()
        Me.LblBackColor = New System.Windows.Forms.Label()
        Me.CmdSelColor = New System.Windows.Forms.Button()
        Me.CmdNextImg = New System.Windows.Forms.Button()
        Me.CmdPrevImg = New System.Windows.Forms.Button()
        Me.PanParamPlug = New System.Windows.Forms.GroupBox()
        Me.PanOptPlug = New System.Windows.Forms.Panel()
        Me.PanBtns = New System.Windows.Forms.TableLayoutPanel()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.PanPictures = New System.Windows.Forms.TableLayoutPanel()
        Me.Pict1 = New System.Windows.Forms.PictureBox()
        Me.Pict2 = New System.Windows.Forms.PictureBox()
        Me.LblPict1 = New System.Windows.Forms.Label()
        Me.LblPict2 = New System.Windows.Forms.Label()
        Me.PanPreview = New System.Windows.Forms.Panel()
        Me.GPCalcPreview = New System.Windows.Forms.GroupBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.DiagColor = New System.Windows.Forms.ColorDialog()
        Me.TSize = New System.Windows.Forms.Timer(Me.components)
        Me.TThread = New System.Windows.Forms.Timer(Me.components)
        Me.TValidate = New System.Windows.Forms.Timer(Me.components)
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        Me.PanParamPlug.SuspendLayout()
        Me.PanBtns.SuspendLayout()
        Me.PanPictures.SuspendLayout()
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanPreview.SuspendLayout()
        Me.GPCalcPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Panel1.Controls.Add(Me.TxtPlugName)
        Panel1.Controls.Add(Label1)
        Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Panel1.Location = New System.Drawing.Point(3, 16)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(541, 20)
        Panel1.TabIndex = 0
        '
        'TxtPlugName
        '
        Me.TxtPlugName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPlugName.Location = New System.Drawing.Point(101, 0)
        Me.TxtPlugName.Name = "TxtPlugName"
        Me.TxtPlugName.Size = New System.Drawing.Size(440, 20)
        Me.TxtPlugName.TabIndex = 1
        '
        'Label1
        '
        Label1.Dock = System.Windows.Forms.DockStyle.Left
        Label1.Location = New System.Drawing.Point(0, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(101, 20)
        Label1.TabIndex = 0
        Label1.Text = "Nom de l'opération :"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Panel2.Controls.Add(Me.LblBackColor)
        Panel2.Controls.Add(Me.CmdSelColor)
        Panel2.Controls.Add(Me.CmdNextImg)
        Panel2.Controls.Add(Me.CmdPrevImg)
        Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Panel2.Location = New System.Drawing.Point(0, 0)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(547, 22)
        Panel2.TabIndex = 0
        '
        'LblBackColor
        '
        Me.LblBackColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblBackColor.Location = New System.Drawing.Point(52, 0)
        Me.LblBackColor.Name = "LblBackColor"
        Me.LblBackColor.Size = New System.Drawing.Size(314, 22)
        Me.LblBackColor.TabIndex = 1
        Me.LblBackColor.Tag = "Couleur de fond : #{0}{1}{2}"
        Me.LblBackColor.Text = "Couleur de fond :"
        Me.LblBackColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmdSelColor
        '
        Me.CmdSelColor.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdSelColor.Location = New System.Drawing.Point(366, 0)
        Me.CmdSelColor.Name = "CmdSelColor"
        Me.CmdSelColor.Size = New System.Drawing.Size(123, 22)
        Me.CmdSelColor.TabIndex = 2
        Me.CmdSelColor.Text = "&Sélectionner la couleur"
        Me.CmdSelColor.UseVisualStyleBackColor = True
        '
        'CmdNextImg
        '
        Me.CmdNextImg.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdNextImg.Location = New System.Drawing.Point(489, 0)
        Me.CmdNextImg.Name = "CmdNextImg"
        Me.CmdNextImg.Size = New System.Drawing.Size(58, 22)
        Me.CmdNextImg.TabIndex = 3
        Me.CmdNextImg.Text = "&>>"
        Me.CmdNextImg.UseVisualStyleBackColor = True
        '
        'CmdPrevImg
        '
        Me.CmdPrevImg.Dock = System.Windows.Forms.DockStyle.Left
        Me.CmdPrevImg.Location = New System.Drawing.Point(0, 0)
        Me.CmdPrevImg.Name = "CmdPrevImg"
        Me.CmdPrevImg.Size = New System.Drawing.Size(52, 22)
        Me.CmdPrevImg.TabIndex = 0
        Me.CmdPrevImg.Text = "&<<"
        Me.CmdPrevImg.UseVisualStyleBackColor = True
        '
        'PanParamPlug
        '
        Me.PanParamPlug.AutoSize = True
        Me.PanParamPlug.Controls.Add(Me.PanOptPlug)
        Me.PanParamPlug.Controls.Add(Panel1)
        Me.PanParamPlug.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanParamPlug.Location = New System.Drawing.Point(0, 0)
        Me.PanParamPlug.Name = "PanParamPlug"
        Me.PanParamPlug.Size = New System.Drawing.Size(547, 39)
        Me.PanParamPlug.TabIndex = 0
        Me.PanParamPlug.TabStop = False
        Me.PanParamPlug.Text = "Paramètres du plugin"
        '
        'PanOptPlug
        '
        Me.PanOptPlug.AutoSize = True
        Me.PanOptPlug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanOptPlug.Location = New System.Drawing.Point(3, 36)
        Me.PanOptPlug.Name = "PanOptPlug"
        Me.PanOptPlug.Size = New System.Drawing.Size(541, 0)
        Me.PanOptPlug.TabIndex = 1
        '
        'PanBtns
        '
        Me.PanBtns.ColumnCount = 3
        Me.PanBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.PanBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.PanBtns.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.PanBtns.Controls.Add(Me.CmdOK, 0, 0)
        Me.PanBtns.Controls.Add(Me.CmdReset, 1, 0)
        Me.PanBtns.Controls.Add(Me.CmdCancel, 2, 0)
        Me.PanBtns.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanBtns.Location = New System.Drawing.Point(0, 39)
        Me.PanBtns.Name = "PanBtns"
        Me.PanBtns.RowCount = 1
        Me.PanBtns.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanBtns.Size = New System.Drawing.Size(547, 28)
        Me.PanBtns.TabIndex = 1
        '
        'CmdOK
        '
        Me.CmdOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdOK.Location = New System.Drawing.Point(3, 3)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(176, 22)
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.Text = "&Valider"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CmdReset
        '
        Me.CmdReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdReset.Location = New System.Drawing.Point(185, 3)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(176, 22)
        Me.CmdReset.TabIndex = 1
        Me.CmdReset.Text = "&Reset"
        Me.CmdReset.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdCancel.Location = New System.Drawing.Point(367, 3)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(177, 22)
        Me.CmdCancel.TabIndex = 2
        Me.CmdCancel.Text = "&Annuler"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'PanPictures
        '
        Me.PanPictures.ColumnCount = 2
        Me.PanPictures.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanPictures.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.PanPictures.Controls.Add(Me.Pict1, 0, 1)
        Me.PanPictures.Controls.Add(Me.Pict2, 1, 1)
        Me.PanPictures.Controls.Add(Me.LblPict1, 0, 0)
        Me.PanPictures.Controls.Add(Me.LblPict2, 1, 0)
        Me.PanPictures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanPictures.Location = New System.Drawing.Point(0, 81)
        Me.PanPictures.Name = "PanPictures"
        Me.PanPictures.RowCount = 2
        Me.PanPictures.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.PanPictures.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanPictures.Size = New System.Drawing.Size(547, 269)
        Me.PanPictures.TabIndex = 1
        '
        'Pict1
        '
        Me.Pict1.BackColor = System.Drawing.Color.White
        Me.Pict1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pict1.Location = New System.Drawing.Point(3, 23)
        Me.Pict1.Name = "Pict1"
        Me.Pict1.Size = New System.Drawing.Size(267, 243)
        Me.Pict1.TabIndex = 0
        Me.Pict1.TabStop = False
        '
        'Pict2
        '
        Me.Pict2.BackColor = System.Drawing.Color.Transparent
        Me.Pict2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pict2.Location = New System.Drawing.Point(276, 23)
        Me.Pict2.Name = "Pict2"
        Me.Pict2.Size = New System.Drawing.Size(268, 243)
        Me.Pict2.TabIndex = 1
        Me.Pict2.TabStop = False
        '
        'LblPict1
        '
        Me.LblPict1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPict1.Location = New System.Drawing.Point(3, 0)
        Me.LblPict1.Name = "LblPict1"
        Me.LblPict1.Size = New System.Drawing.Size(267, 20)
        Me.LblPict1.TabIndex = 0
        Me.LblPict1.Text = "Label2"
        Me.LblPict1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblPict2
        '
        Me.LblPict2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPict2.Location = New System.Drawing.Point(276, 0)
        Me.LblPict2.Name = "LblPict2"
        Me.LblPict2.Size = New System.Drawing.Size(268, 20)
        Me.LblPict2.TabIndex = 1
        Me.LblPict2.Text = "Label3"
        Me.LblPict2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanPreview
        '
        Me.PanPreview.Controls.Add(Me.PanPictures)
        Me.PanPreview.Controls.Add(Me.GPCalcPreview)
        Me.PanPreview.Controls.Add(Panel2)
        Me.PanPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanPreview.Location = New System.Drawing.Point(0, 67)
        Me.PanPreview.Name = "PanPreview"
        Me.PanPreview.Size = New System.Drawing.Size(547, 350)
        Me.PanPreview.TabIndex = 2
        '
        'GPCalcPreview
        '
        Me.GPCalcPreview.AutoSize = True
        Me.GPCalcPreview.Controls.Add(Me.ProgressBar2)
        Me.GPCalcPreview.Controls.Add(Me.ProgressBar1)
        Me.GPCalcPreview.Dock = System.Windows.Forms.DockStyle.Top
        Me.GPCalcPreview.Location = New System.Drawing.Point(0, 22)
        Me.GPCalcPreview.Name = "GPCalcPreview"
        Me.GPCalcPreview.Size = New System.Drawing.Size(547, 59)
        Me.GPCalcPreview.TabIndex = 2
        Me.GPCalcPreview.TabStop = False
        Me.GPCalcPreview.Text = "MAJ de la prévisualisation"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar2.Location = New System.Drawing.Point(3, 36)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(541, 20)
        Me.ProgressBar2.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 16)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(541, 20)
        Me.ProgressBar1.TabIndex = 0
        '
        'DiagColor
        '
        Me.DiagColor.AnyColor = True
        Me.DiagColor.FullOpen = True
        Me.DiagColor.SolidColorOnly = True
        '
        'TSize
        '
        '
        'TThread
        '
        Me.TThread.Interval = 240
        '
        'TValidate
        '
        Me.TValidate.Enabled = True
        '
        'FrmPropPlug
        '
        Me.AcceptButton = Me.CmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(547, 417)
        Me.Controls.Add(Me.PanPreview)
        Me.Controls.Add(Me.PanBtns)
        Me.Controls.Add(Me.PanParamPlug)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(553, 194)
        Me.Name = "FrmPropPlug"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propriétés"
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        Panel2.ResumeLayout(False)
        Me.PanParamPlug.ResumeLayout(False)
        Me.PanParamPlug.PerformLayout()
        Me.PanBtns.ResumeLayout(False)
        Me.PanPictures.ResumeLayout(False)
        CType(Me.Pict1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanPreview.ResumeLayout(False)
        Me.PanPreview.PerformLayout()
        Me.GPCalcPreview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanOptPlug As System.Windows.Forms.Panel
    Friend WithEvents TxtPlugName As System.Windows.Forms.TextBox
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents Pict1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pict2 As System.Windows.Forms.PictureBox
    Friend WithEvents DiagColor As System.Windows.Forms.ColorDialog
    Friend WithEvents PanPictures As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblBackColor As System.Windows.Forms.Label
    Friend WithEvents CmdSelColor As System.Windows.Forms.Button
    Friend WithEvents CmdNextImg As System.Windows.Forms.Button
    Friend WithEvents CmdPrevImg As System.Windows.Forms.Button
    Friend WithEvents PanPreview As System.Windows.Forms.Panel
    Friend WithEvents TSize As System.Windows.Forms.Timer
    Friend WithEvents LblPict1 As System.Windows.Forms.Label
    Friend WithEvents LblPict2 As System.Windows.Forms.Label
    Friend WithEvents PanParamPlug As System.Windows.Forms.GroupBox
    Friend WithEvents PanBtns As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GPCalcPreview As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TThread As System.Windows.Forms.Timer
    Friend WithEvents TValidate As System.Windows.Forms.Timer

End Class
