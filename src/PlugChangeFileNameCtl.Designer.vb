<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class PlugChangeFileNameCtl
    Inherits TraitementImage.PlugIn.CtlOption

    'Control remplace la méthode Dispose pour nettoyer la liste des composants.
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
		Me.GPOption = New System.Windows.Forms.GroupBox
		Me.PanParam = New System.Windows.Forms.Panel
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
		Me.TxtExt = New System.Windows.Forms.TextBox
		Me.OptAddExt = New System.Windows.Forms.RadioButton
		Me.OptRmvExt = New System.Windows.Forms.RadioButton
		Dim GroupBox1 As System.Windows.Forms.GroupBox
		GroupBox1 = New System.Windows.Forms.GroupBox
		GroupBox1.SuspendLayout()
		Me.GPOption.SuspendLayout()
		Me.PanParam.SuspendLayout()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		GroupBox1.AutoSize = True
		GroupBox1.Controls.Add(Me.TableLayoutPanel1)
		GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
		GroupBox1.Location = New System.Drawing.Point(0, 0)
		GroupBox1.Name = "GroupBox1"
		GroupBox1.Size = New System.Drawing.Size(275, 43)
		GroupBox1.TabIndex = 0
		GroupBox1.TabStop = False
		GroupBox1.Text = "Action"
		'
		'GPOption
		'
		Me.GPOption.AutoSize = True
		Me.GPOption.Controls.Add(Me.PanParam)
		Me.GPOption.Dock = System.Windows.Forms.DockStyle.Top
		Me.GPOption.Location = New System.Drawing.Point(0, 43)
		Me.GPOption.Name = "GPOption"
		Me.GPOption.Size = New System.Drawing.Size(275, 39)
		Me.GPOption.TabIndex = 1
		Me.GPOption.TabStop = False
		Me.GPOption.Text = "Paramètres"
		'
		'PanParam
		'
		Me.PanParam.AutoSize = True
		Me.PanParam.Controls.Add(Me.TxtExt)
		Me.PanParam.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanParam.Location = New System.Drawing.Point(3, 16)
		Me.PanParam.Name = "PanParam"
		Me.PanParam.Size = New System.Drawing.Size(269, 20)
		Me.PanParam.TabIndex = 0
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 2
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.OptAddExt, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.OptRmvExt, 1, 0)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 1
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(269, 24)
		Me.TableLayoutPanel1.TabIndex = 3
		'
		'TxtExt
		'
		Me.TxtExt.Dock = System.Windows.Forms.DockStyle.Top
		Me.TxtExt.Location = New System.Drawing.Point(0, 0)
		Me.TxtExt.Name = "TxtExt"
		Me.TxtExt.Size = New System.Drawing.Size(269, 20)
		Me.TxtExt.TabIndex = 0
		'
		'OptAddExt
		'
		Me.OptAddExt.AutoSize = True
		Me.OptAddExt.Dock = System.Windows.Forms.DockStyle.Fill
		Me.OptAddExt.Location = New System.Drawing.Point(3, 3)
		Me.OptAddExt.Name = "OptAddExt"
		Me.OptAddExt.Size = New System.Drawing.Size(128, 18)
		Me.OptAddExt.TabIndex = 0
		Me.OptAddExt.TabStop = True
		Me.OptAddExt.Text = "Ajouter une extension"
		Me.OptAddExt.UseVisualStyleBackColor = True
		'
		'OptRmvExt
		'
		Me.OptRmvExt.AutoSize = True
		Me.OptRmvExt.Dock = System.Windows.Forms.DockStyle.Fill
		Me.OptRmvExt.Location = New System.Drawing.Point(137, 3)
		Me.OptRmvExt.Name = "OptRmvExt"
		Me.OptRmvExt.Size = New System.Drawing.Size(129, 18)
		Me.OptRmvExt.TabIndex = 1
		Me.OptRmvExt.TabStop = True
		Me.OptRmvExt.Text = "Retirer l'extension"
		Me.OptRmvExt.UseVisualStyleBackColor = True
		'
		'PlugChangeFileNameCtl
		'
		Me.AutoSize = True
		Me.Controls.Add(Me.GPOption)
		Me.Controls.Add(GroupBox1)
		Me.MinimumSize = New System.Drawing.Size(275, 85)
		Me.Name = "PlugChangeFileNameCtl"
		Me.Options = New Byte(-1) {}
		Me.Size = New System.Drawing.Size(275, 85)
		GroupBox1.ResumeLayout(False)
		Me.GPOption.ResumeLayout(False)
		Me.GPOption.PerformLayout()
		Me.PanParam.ResumeLayout(False)
		Me.PanParam.PerformLayout()
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents GPOption As System.Windows.Forms.GroupBox
	Friend WithEvents PanParam As System.Windows.Forms.Panel
	Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TxtExt As System.Windows.Forms.TextBox
	Friend WithEvents OptAddExt As System.Windows.Forms.RadioButton
	Friend WithEvents OptRmvExt As System.Windows.Forms.RadioButton

End Class
