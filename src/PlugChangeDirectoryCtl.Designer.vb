<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class PlugChangeDirectoryCtl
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
		Me.components = New System.ComponentModel.Container
		Me.TxtPath = New System.Windows.Forms.TextBox
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Dim Label1 As System.Windows.Forms.Label
		Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Label1
		'
		Label1.Dock = System.Windows.Forms.DockStyle.Left
		Label1.Location = New System.Drawing.Point(0, 0)
		Label1.Name = "Label1"
		Label1.Size = New System.Drawing.Size(51, 20)
		Label1.TabIndex = 0
		Label1.Text = "Dossier :"
		Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TxtPath
		'
		Me.TxtPath.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TxtPath.Location = New System.Drawing.Point(51, 0)
		Me.TxtPath.Name = "TxtPath"
		Me.TxtPath.Size = New System.Drawing.Size(249, 20)
		Me.TxtPath.TabIndex = 1
		Me.TxtPath.Text = "."
		Me.ToolTip1.SetToolTip(Me.TxtPath, "Indique le dossier à ajouter (Le dossier "".."" indique le dossier parent et ""."" l" & _
				"e dossier actuel)")
		'
		'PlugChangeDirectoryCtl
		'
		Me.Controls.Add(Me.TxtPath)
		Me.Controls.Add(Label1)
		Me.Name = "PlugChangeDirectoryCtl"
		Me.Options = New Byte(-1) {}
		Me.Size = New System.Drawing.Size(300, 20)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents TxtPath As System.Windows.Forms.TextBox
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
