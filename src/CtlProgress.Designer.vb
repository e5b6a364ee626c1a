<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlProgress
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.GP = New System.Windows.Forms.GroupBox
        Me.LblOpName = New System.Windows.Forms.Label
        Me.PBOp = New System.Windows.Forms.ProgressBar
        Me.PBDetail = New System.Windows.Forms.ProgressBar
        Me.PanEmpty = New System.Windows.Forms.Panel
        Me.TSize = New System.Windows.Forms.Timer(Me.components)
        Me.GP.SuspendLayout()
        Me.SuspendLayout()
        '
        'GP
        '
        Me.GP.Controls.Add(Me.PanEmpty)
        Me.GP.Controls.Add(Me.PBDetail)
        Me.GP.Controls.Add(Me.PBOp)
        Me.GP.Controls.Add(Me.LblOpName)
        Me.GP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GP.Location = New System.Drawing.Point(0, 0)
        Me.GP.Name = "GP"
        Me.GP.Size = New System.Drawing.Size(395, 109)
        Me.GP.TabIndex = 0
        Me.GP.TabStop = False
        Me.GP.Tag = "Fichier : {0}"
        Me.GP.Text = "Fichier : non définit"
        '
        'LblOpName
        '
        Me.LblOpName.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblOpName.Location = New System.Drawing.Point(3, 16)
        Me.LblOpName.Name = "LblOpName"
        Me.LblOpName.Size = New System.Drawing.Size(389, 20)
        Me.LblOpName.TabIndex = 0
        Me.LblOpName.Tag = "{0}/{1} : {2}"
        Me.LblOpName.Text = "Aucune opération en cours"
        Me.LblOpName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PBOp
        '
        Me.PBOp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PBOp.Location = New System.Drawing.Point(3, 36)
        Me.PBOp.Name = "PBOp"
        Me.PBOp.Size = New System.Drawing.Size(389, 20)
        Me.PBOp.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBOp.TabIndex = 1
        '
        'PBDetail
        '
        Me.PBDetail.Dock = System.Windows.Forms.DockStyle.Top
        Me.PBDetail.Location = New System.Drawing.Point(3, 56)
        Me.PBDetail.Name = "PBDetail"
        Me.PBDetail.Size = New System.Drawing.Size(389, 20)
        Me.PBDetail.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBDetail.TabIndex = 2
        '
        'PanEmpty
        '
        Me.PanEmpty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanEmpty.Location = New System.Drawing.Point(3, 76)
        Me.PanEmpty.Name = "PanEmpty"
        Me.PanEmpty.Size = New System.Drawing.Size(389, 30)
        Me.PanEmpty.TabIndex = 3
        '
        'TSize
        '
        Me.TSize.Interval = 10
        '
        'CtlProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GP)
        Me.Name = "CtlProgress"
        Me.Size = New System.Drawing.Size(395, 109)
        Me.GP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GP As System.Windows.Forms.GroupBox
    Friend WithEvents PanEmpty As System.Windows.Forms.Panel
    Friend WithEvents PBDetail As System.Windows.Forms.ProgressBar
    Friend WithEvents PBOp As System.Windows.Forms.ProgressBar
    Friend WithEvents TSize As System.Windows.Forms.Timer
    Friend WithEvents LblOpName As System.Windows.Forms.Label

End Class
