<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlugResizeImageCtl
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
        Me.UDV = New System.Windows.Forms.NumericUpDown
        Me.UDB = New System.Windows.Forms.NumericUpDown
        Me.UDR = New System.Windows.Forms.NumericUpDown
        Me.UDA = New System.Windows.Forms.NumericUpDown
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Panel1 As System.Windows.Forms.Panel
        Dim Label5 As System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Panel1 = New System.Windows.Forms.Panel
        Label5 = New System.Windows.Forms.Label
        CType(Me.UDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDR, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel1.SuspendLayout()
        CType(Me.UDA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Dock = System.Windows.Forms.DockStyle.Top
        Label1.Location = New System.Drawing.Point(0, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(330, 16)
        Label1.TabIndex = 0
        Label1.Text = "Couleur neutre :"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Label2.Dock = System.Windows.Forms.DockStyle.Left
        Label2.Location = New System.Drawing.Point(89, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(32, 24)
        Label2.TabIndex = 1
        Label2.Text = "Vert :"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Label3.Dock = System.Windows.Forms.DockStyle.Left
        Label3.Location = New System.Drawing.Point(0, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(45, 24)
        Label3.TabIndex = 2
        Label3.Text = "Rouge :"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Label4.Dock = System.Windows.Forms.DockStyle.Left
        Label4.Location = New System.Drawing.Point(165, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(34, 24)
        Label4.TabIndex = 3
        Label4.Text = "Bleu :"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDV
        '
        Me.UDV.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDV.Location = New System.Drawing.Point(121, 0)
        Me.UDV.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDV.Name = "UDV"
        Me.UDV.Size = New System.Drawing.Size(44, 20)
        Me.UDV.TabIndex = 4
        Me.UDV.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'UDB
        '
        Me.UDB.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDB.Location = New System.Drawing.Point(199, 0)
        Me.UDB.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDB.Name = "UDB"
        Me.UDB.Size = New System.Drawing.Size(45, 20)
        Me.UDB.TabIndex = 5
        Me.UDB.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'UDR
        '
        Me.UDR.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDR.Location = New System.Drawing.Point(45, 0)
        Me.UDR.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDR.Name = "UDR"
        Me.UDR.Size = New System.Drawing.Size(44, 20)
        Me.UDR.TabIndex = 6
        Me.UDR.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Panel1
        '
        Panel1.Controls.Add(Me.UDA)
        Panel1.Controls.Add(Label5)
        Panel1.Controls.Add(Me.UDB)
        Panel1.Controls.Add(Label4)
        Panel1.Controls.Add(Me.UDV)
        Panel1.Controls.Add(Label2)
        Panel1.Controls.Add(Me.UDR)
        Panel1.Controls.Add(Label3)
        Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Panel1.Location = New System.Drawing.Point(0, 16)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(330, 24)
        Panel1.TabIndex = 7
        '
        'Label5
        '
        Label5.Dock = System.Windows.Forms.DockStyle.Left
        Label5.Location = New System.Drawing.Point(244, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(40, 24)
        Label5.TabIndex = 7
        Label5.Text = "Alpha :"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDA
        '
        Me.UDA.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDA.Location = New System.Drawing.Point(284, 0)
        Me.UDA.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDA.Name = "UDA"
        Me.UDA.Size = New System.Drawing.Size(45, 20)
        Me.UDA.TabIndex = 8
        Me.UDA.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'PlugResizeImageCtl
        '
        Me.Controls.Add(Panel1)
        Me.Controls.Add(Label1)
        Me.Name = "PlugResizeImageCtl"
        Me.Options = New Byte(-1) {}
        Me.Size = New System.Drawing.Size(330, 40)
        CType(Me.UDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDR, System.ComponentModel.ISupportInitialize).EndInit()
        Panel1.ResumeLayout(False)
        CType(Me.UDA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDB As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDR As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDA As System.Windows.Forms.NumericUpDown

End Class
