Imports TraitementImage.PlugIn

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlugChangeColorCtl
    Inherits CtlOption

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
        Dim GPSrc As System.Windows.Forms.GroupBox
        Dim Label9 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim GPDest As System.Windows.Forms.GroupBox
        Dim Label10 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Me.LblSrcColor = New System.Windows.Forms.Label()
        Me.UDSrcAlpha = New System.Windows.Forms.NumericUpDown()
        Me.UDSrcBlue = New System.Windows.Forms.NumericUpDown()
        Me.UDSrcGreen = New System.Windows.Forms.NumericUpDown()
        Me.UDSrcRed = New System.Windows.Forms.NumericUpDown()
        Me.LblDestColor = New System.Windows.Forms.Label()
        Me.UDDestAlpha = New System.Windows.Forms.NumericUpDown()
        Me.UDDestBlue = New System.Windows.Forms.NumericUpDown()
        Me.UDDestGreen = New System.Windows.Forms.NumericUpDown()
        Me.UDDestRed = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        GPSrc = New System.Windows.Forms.GroupBox()
        Label9 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        GPDest = New System.Windows.Forms.GroupBox()
        Label10 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        GPSrc.SuspendLayout()
        CType(Me.UDSrcAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrcBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrcGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrcRed, System.ComponentModel.ISupportInitialize).BeginInit()
        GPDest.SuspendLayout()
        CType(Me.UDDestAlpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDestBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDestGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDestRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GPSrc
        '
        GPSrc.Controls.Add(Me.LblSrcColor)
        GPSrc.Controls.Add(Me.UDSrcAlpha)
        GPSrc.Controls.Add(Label9)
        GPSrc.Controls.Add(Me.UDSrcBlue)
        GPSrc.Controls.Add(Label3)
        GPSrc.Controls.Add(Me.UDSrcGreen)
        GPSrc.Controls.Add(Label1)
        GPSrc.Controls.Add(Me.UDSrcRed)
        GPSrc.Controls.Add(Label2)
        GPSrc.Dock = System.Windows.Forms.DockStyle.Fill
        GPSrc.Location = New System.Drawing.Point(3, 3)
        GPSrc.Name = "GPSrc"
        GPSrc.Size = New System.Drawing.Size(374, 39)
        GPSrc.TabIndex = 0
        GPSrc.TabStop = False
        GPSrc.Text = "Couleur source"
        '
        'LblSrcColor
        '
        Me.LblSrcColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSrcColor.Location = New System.Drawing.Point(334, 16)
        Me.LblSrcColor.Name = "LblSrcColor"
        Me.LblSrcColor.Size = New System.Drawing.Size(37, 20)
        Me.LblSrcColor.TabIndex = 8
        '
        'UDSrcAlpha
        '
        Me.UDSrcAlpha.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrcAlpha.Location = New System.Drawing.Point(289, 16)
        Me.UDSrcAlpha.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrcAlpha.Name = "UDSrcAlpha"
        Me.UDSrcAlpha.Size = New System.Drawing.Size(45, 20)
        Me.UDSrcAlpha.TabIndex = 7
        Me.UDSrcAlpha.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label9
        '
        Label9.Dock = System.Windows.Forms.DockStyle.Left
        Label9.Location = New System.Drawing.Point(249, 16)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(40, 20)
        Label9.TabIndex = 6
        Label9.Text = "Alpha :"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UDSrcBlue
        '
        Me.UDSrcBlue.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrcBlue.Location = New System.Drawing.Point(204, 16)
        Me.UDSrcBlue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrcBlue.Name = "UDSrcBlue"
        Me.UDSrcBlue.Size = New System.Drawing.Size(45, 20)
        Me.UDSrcBlue.TabIndex = 5
        Me.UDSrcBlue.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label3
        '
        Label3.Dock = System.Windows.Forms.DockStyle.Left
        Label3.Location = New System.Drawing.Point(170, 16)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(34, 20)
        Label3.TabIndex = 4
        Label3.Text = "Blue :"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UDSrcGreen
        '
        Me.UDSrcGreen.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrcGreen.Location = New System.Drawing.Point(125, 16)
        Me.UDSrcGreen.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrcGreen.Name = "UDSrcGreen"
        Me.UDSrcGreen.Size = New System.Drawing.Size(45, 20)
        Me.UDSrcGreen.TabIndex = 3
        Me.UDSrcGreen.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label1
        '
        Label1.Dock = System.Windows.Forms.DockStyle.Left
        Label1.Location = New System.Drawing.Point(83, 16)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(42, 20)
        Label1.TabIndex = 2
        Label1.Text = "Green :"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UDSrcRed
        '
        Me.UDSrcRed.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrcRed.Location = New System.Drawing.Point(38, 16)
        Me.UDSrcRed.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrcRed.Name = "UDSrcRed"
        Me.UDSrcRed.Size = New System.Drawing.Size(45, 20)
        Me.UDSrcRed.TabIndex = 1
        Me.UDSrcRed.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label2
        '
        Label2.Dock = System.Windows.Forms.DockStyle.Left
        Label2.Location = New System.Drawing.Point(3, 16)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(35, 20)
        Label2.TabIndex = 1
        Label2.Text = "Red :"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GPDest
        '
        GPDest.Controls.Add(Me.LblDestColor)
        GPDest.Controls.Add(Me.UDDestAlpha)
        GPDest.Controls.Add(Label10)
        GPDest.Controls.Add(Me.UDDestBlue)
        GPDest.Controls.Add(Label6)
        GPDest.Controls.Add(Me.UDDestGreen)
        GPDest.Controls.Add(Label7)
        GPDest.Controls.Add(Me.UDDestRed)
        GPDest.Controls.Add(Label8)
        GPDest.Dock = System.Windows.Forms.DockStyle.Fill
        GPDest.Location = New System.Drawing.Point(3, 48)
        GPDest.Name = "GPDest"
        GPDest.Size = New System.Drawing.Size(374, 39)
        GPDest.TabIndex = 1
        GPDest.TabStop = False
        GPDest.Text = "Couleur destination"
        '
        'LblDestColor
        '
        Me.LblDestColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDestColor.Location = New System.Drawing.Point(334, 16)
        Me.LblDestColor.Name = "LblDestColor"
        Me.LblDestColor.Size = New System.Drawing.Size(37, 20)
        Me.LblDestColor.TabIndex = 8
        '
        'UDDestAlpha
        '
        Me.UDDestAlpha.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDestAlpha.Location = New System.Drawing.Point(289, 16)
        Me.UDDestAlpha.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDestAlpha.Name = "UDDestAlpha"
        Me.UDDestAlpha.Size = New System.Drawing.Size(45, 20)
        Me.UDDestAlpha.TabIndex = 7
        Me.UDDestAlpha.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label10
        '
        Label10.Dock = System.Windows.Forms.DockStyle.Left
        Label10.Location = New System.Drawing.Point(249, 16)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(40, 20)
        Label10.TabIndex = 6
        Label10.Text = "Alpha :"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UDDestBlue
        '
        Me.UDDestBlue.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDestBlue.Location = New System.Drawing.Point(204, 16)
        Me.UDDestBlue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDestBlue.Name = "UDDestBlue"
        Me.UDDestBlue.Size = New System.Drawing.Size(45, 20)
        Me.UDDestBlue.TabIndex = 5
        Me.UDDestBlue.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label6
        '
        Label6.Dock = System.Windows.Forms.DockStyle.Left
        Label6.Location = New System.Drawing.Point(170, 16)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(34, 20)
        Label6.TabIndex = 4
        Label6.Text = "Blue :"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UDDestGreen
        '
        Me.UDDestGreen.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDestGreen.Location = New System.Drawing.Point(125, 16)
        Me.UDDestGreen.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDestGreen.Name = "UDDestGreen"
        Me.UDDestGreen.Size = New System.Drawing.Size(45, 20)
        Me.UDDestGreen.TabIndex = 3
        Me.UDDestGreen.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label7
        '
        Label7.Dock = System.Windows.Forms.DockStyle.Left
        Label7.Location = New System.Drawing.Point(83, 16)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(42, 20)
        Label7.TabIndex = 2
        Label7.Text = "Green :"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UDDestRed
        '
        Me.UDDestRed.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDestRed.Location = New System.Drawing.Point(38, 16)
        Me.UDDestRed.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDestRed.Name = "UDDestRed"
        Me.UDDestRed.Size = New System.Drawing.Size(45, 20)
        Me.UDDestRed.TabIndex = 1
        Me.UDDestRed.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label8
        '
        Label8.Dock = System.Windows.Forms.DockStyle.Left
        Label8.Location = New System.Drawing.Point(3, 16)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(35, 20)
        Label8.TabIndex = 0
        Label8.Text = "Red :"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(GPSrc, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(GPDest, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(380, 90)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'PlugChangeColorCtl
        '
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "PlugChangeColorCtl"
        Me.Options = New Byte(-1) {}
        Me.Size = New System.Drawing.Size(380, 90)
        GPSrc.ResumeLayout(False)
        CType(Me.UDSrcAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrcBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrcGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrcRed, System.ComponentModel.ISupportInitialize).EndInit()
        GPDest.ResumeLayout(False)
        CType(Me.UDDestAlpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDestBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDestGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDestRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblSrcColor As System.Windows.Forms.Label
    Friend WithEvents UDSrcBlue As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrcRed As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrcGreen As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblDestColor As System.Windows.Forms.Label
    Friend WithEvents UDDestBlue As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDestGreen As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDestRed As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrcAlpha As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDestAlpha As System.Windows.Forms.NumericUpDown
End Class
