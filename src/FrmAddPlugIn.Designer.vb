<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAddPlugIn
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
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim GroupBox2 As System.Windows.Forms.GroupBox
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Panel1 As System.Windows.Forms.Panel
        Dim Label3 As System.Windows.Forms.Label
        Dim Panel2 As System.Windows.Forms.Panel
        Dim Label4 As System.Windows.Forms.Label
        Me.LstPlugIn = New System.Windows.Forms.ListBox
        Me.TxtDescr = New System.Windows.Forms.TextBox
        Me.TxtAuthor = New System.Windows.Forms.TextBox
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.CmdOK = New System.Windows.Forms.Button
        Me.CmdRefresh = New System.Windows.Forms.Button
        Me.CmdCancel = New System.Windows.Forms.Button
        Me.TxtType = New System.Windows.Forms.TextBox
        GroupBox1 = New System.Windows.Forms.GroupBox
        GroupBox2 = New System.Windows.Forms.GroupBox
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Panel1 = New System.Windows.Forms.Panel
        Label3 = New System.Windows.Forms.Label
        Panel2 = New System.Windows.Forms.Panel
        Label4 = New System.Windows.Forms.Label
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        Panel2.SuspendLayout()
        Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(Me.LstPlugIn)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox1.Location = New System.Drawing.Point(0, 0)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(425, 220)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        GroupBox1.Text = "Liste des PlugIns"
        '
        'LstPlugIn
        '
        Me.LstPlugIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstPlugIn.FormattingEnabled = True
        Me.LstPlugIn.Location = New System.Drawing.Point(3, 16)
        Me.LstPlugIn.Name = "LstPlugIn"
        Me.LstPlugIn.Size = New System.Drawing.Size(419, 199)
        Me.LstPlugIn.TabIndex = 0
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(Panel2)
        GroupBox2.Controls.Add(Panel1)
        GroupBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        GroupBox2.Location = New System.Drawing.Point(0, 251)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(425, 122)
        GroupBox2.TabIndex = 2
        GroupBox2.TabStop = False
        GroupBox2.Text = "Description du PlugIn"
        '
        'Label1
        '
        Label1.Dock = System.Windows.Forms.DockStyle.Top
        Label1.Location = New System.Drawing.Point(0, 20)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(61, 20)
        Label1.TabIndex = 0
        Label1.Text = "Auteur"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Label2.Dock = System.Windows.Forms.DockStyle.Top
        Label2.Location = New System.Drawing.Point(0, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(61, 20)
        Label2.TabIndex = 1
        Label2.Text = "Nom"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Panel1.Controls.Add(Label3)
        Panel1.Controls.Add(Label4)
        Panel1.Controls.Add(Label1)
        Panel1.Controls.Add(Label2)
        Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Panel1.Location = New System.Drawing.Point(3, 16)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(61, 103)
        Panel1.TabIndex = 0
        '
        'Label3
        '
        Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Label3.Location = New System.Drawing.Point(0, 60)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(61, 43)
        Label3.TabIndex = 2
        Label3.Text = "Description"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Panel2.Controls.Add(Me.TxtDescr)
        Panel2.Controls.Add(Me.TxtType)
        Panel2.Controls.Add(Me.TxtAuthor)
        Panel2.Controls.Add(Me.TxtName)
        Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Panel2.Location = New System.Drawing.Point(64, 16)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(358, 103)
        Panel2.TabIndex = 1
        '
        'TxtDescr
        '
        Me.TxtDescr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDescr.Location = New System.Drawing.Point(0, 60)
        Me.TxtDescr.Multiline = True
        Me.TxtDescr.Name = "TxtDescr"
        Me.TxtDescr.ReadOnly = True
        Me.TxtDescr.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDescr.Size = New System.Drawing.Size(358, 43)
        Me.TxtDescr.TabIndex = 2
        '
        'TxtAuthor
        '
        Me.TxtAuthor.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtAuthor.Location = New System.Drawing.Point(0, 20)
        Me.TxtAuthor.Name = "TxtAuthor"
        Me.TxtAuthor.ReadOnly = True
        Me.TxtAuthor.Size = New System.Drawing.Size(358, 20)
        Me.TxtAuthor.TabIndex = 1
        '
        'TxtName
        '
        Me.TxtName.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtName.Location = New System.Drawing.Point(0, 0)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.ReadOnly = True
        Me.TxtName.Size = New System.Drawing.Size(358, 20)
        Me.TxtName.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.CmdOK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmdRefresh, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmdCancel, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 220)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(425, 31)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'CmdOK
        '
        Me.CmdOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdOK.Location = New System.Drawing.Point(3, 3)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(135, 25)
        Me.CmdOK.TabIndex = 0
        Me.CmdOK.Text = "&Valider"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CmdRefresh
        '
        Me.CmdRefresh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdRefresh.Location = New System.Drawing.Point(144, 3)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(135, 25)
        Me.CmdRefresh.TabIndex = 1
        Me.CmdRefresh.Text = "&Rafraichir"
        Me.CmdRefresh.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmdCancel.Location = New System.Drawing.Point(285, 3)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(137, 25)
        Me.CmdCancel.TabIndex = 2
        Me.CmdCancel.Text = "&Annuler"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Label4.Dock = System.Windows.Forms.DockStyle.Top
        Label4.Location = New System.Drawing.Point(0, 40)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(61, 20)
        Label4.TabIndex = 3
        Label4.Text = "Type"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtType
        '
        Me.TxtType.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtType.Location = New System.Drawing.Point(0, 40)
        Me.TxtType.Name = "TxtType"
        Me.TxtType.ReadOnly = True
        Me.TxtType.Size = New System.Drawing.Size(358, 20)
        Me.TxtType.TabIndex = 3
        '
        'FrmAddPlugIn
        '
        Me.AcceptButton = Me.CmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(425, 373)
        Me.Controls.Add(GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAddPlugIn"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liste des plugins disponibles"
        GroupBox1.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LstPlugIn As System.Windows.Forms.ListBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdRefresh As System.Windows.Forms.Button
    Friend WithEvents TxtDescr As System.Windows.Forms.TextBox
    Friend WithEvents TxtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents TxtType As System.Windows.Forms.TextBox
End Class
