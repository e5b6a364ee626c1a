<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlugChangeTypeImageCtl
    Inherits TraitementImage.PlugIn.CtlOption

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
        Me.LstFormat = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'LstFormat
        '
        Me.LstFormat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LstFormat.FormattingEnabled = True
        Me.LstFormat.Location = New System.Drawing.Point(0, 0)
        Me.LstFormat.Name = "LstFormat"
        Me.LstFormat.Size = New System.Drawing.Size(200, 108)
        Me.LstFormat.TabIndex = 0
        '
        'PlugChangeTypeImageCtl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LstFormat)
        Me.MinimumSize = New System.Drawing.Size(200, 110)
        Me.Name = "PlugChangeTypeImageCtl"
        Me.Options = New Byte(-1) {}
        Me.Size = New System.Drawing.Size(200, 110)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LstFormat As System.Windows.Forms.ListBox

End Class
