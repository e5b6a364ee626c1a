<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlugChngColorProgressCtl
    Inherits TraitementImage.PlugIn.CtlOption

    'Form 將 Dispose 覆寫以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UDSrc1R As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrc2R As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst1R As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst2R As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrc1V As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrc2V As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst1V As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst2V As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrc1B As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrc2B As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst1B As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst2B As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrc1A As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSrc2A As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst1A As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDDst2A As System.Windows.Forms.NumericUpDown

#Region "部分宣告"

    '注意: 下列宣告為 Windows Form 設計工具所需要的
    '可以使用 Windows Form 設計工具修改
    '請不要使用程式碼編輯器進行修改
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UDSrc1A = New System.Windows.Forms.NumericUpDown()
        Me.UDSrc1B = New System.Windows.Forms.NumericUpDown()
        Me.UDSrc1V = New System.Windows.Forms.NumericUpDown()
        Me.UDSrc1R = New System.Windows.Forms.NumericUpDown()
        Me.UDSrc2A = New System.Windows.Forms.NumericUpDown()
        Me.UDSrc2B = New System.Windows.Forms.NumericUpDown()
        Me.UDSrc2V = New System.Windows.Forms.NumericUpDown()
        Me.UDSrc2R = New System.Windows.Forms.NumericUpDown()
        Me.UDDst1A = New System.Windows.Forms.NumericUpDown()
        Me.UDDst1B = New System.Windows.Forms.NumericUpDown()
        Me.UDDst1V = New System.Windows.Forms.NumericUpDown()
        Me.UDDst1R = New System.Windows.Forms.NumericUpDown()
        Me.UDDst2A = New System.Windows.Forms.NumericUpDown()
        Me.UDDst2B = New System.Windows.Forms.NumericUpDown()
        Me.UDDst2V = New System.Windows.Forms.NumericUpDown()
        Me.UDDst2R = New System.Windows.Forms.NumericUpDown()
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim GroupBox2 As System.Windows.Forms.GroupBox
        Dim Panel1 As System.Windows.Forms.Panel
        Dim Label13 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Panel2 As System.Windows.Forms.Panel
        Dim Label14 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
        Dim Panel3 As System.Windows.Forms.Panel
        Dim Label15 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Panel4 As System.Windows.Forms.Panel
        Dim Label16 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        GroupBox1 = New System.Windows.Forms.GroupBox()
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Panel1 = New System.Windows.Forms.Panel()
        Label13 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Panel2 = New System.Windows.Forms.Panel()
        Label14 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        GroupBox2 = New System.Windows.Forms.GroupBox()
        TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Panel3 = New System.Windows.Forms.Panel()
        Label15 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Panel4 = New System.Windows.Forms.Panel()
        Label16 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        GroupBox1.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        Panel1.SuspendLayout()
        CType(Me.UDSrc1A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrc1B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrc1V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrc1R, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel2.SuspendLayout()
        CType(Me.UDSrc2A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrc2B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrc2V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSrc2R, System.ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel2.SuspendLayout()
        GroupBox2.SuspendLayout()
        TableLayoutPanel3.SuspendLayout()
        Panel3.SuspendLayout()
        CType(Me.UDDst1A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDst1B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDst1V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDst1R, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel4.SuspendLayout()
        CType(Me.UDDst2A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDst2B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDst2V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDDst2R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        GroupBox1.Controls.Add(TableLayoutPanel1)
        GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox1.Location = New System.Drawing.Point(3, 3)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(394, 69)
        GroupBox1.TabIndex = 0
        GroupBox1.TabStop = False
        GroupBox1.Text = "Source"
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.Controls.Add(Panel1, 0, 0)
        TableLayoutPanel1.Controls.Add(Panel2, 0, 1)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 2
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(388, 50)
        TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Panel1.Controls.Add(Me.UDSrc1A)
        Panel1.Controls.Add(Label13)
        Panel1.Controls.Add(Me.UDSrc1B)
        Panel1.Controls.Add(Label9)
        Panel1.Controls.Add(Me.UDSrc1V)
        Panel1.Controls.Add(Label5)
        Panel1.Controls.Add(Me.UDSrc1R)
        Panel1.Controls.Add(Label1)
        Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Panel1.Location = New System.Drawing.Point(3, 3)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(382, 19)
        Panel1.TabIndex = 0
        '
        'UDSrc1A
        '
        Me.UDSrc1A.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc1A.Location = New System.Drawing.Point(310, 0)
        Me.UDSrc1A.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc1A.Name = "UDSrc1A"
        Me.UDSrc1A.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc1A.TabIndex = 7
        Me.UDSrc1A.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label13
        '
        Label13.Dock = System.Windows.Forms.DockStyle.Left
        Label13.Location = New System.Drawing.Point(276, 0)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(34, 19)
        Label13.TabIndex = 6
        Label13.Text = "Alpha"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDSrc1B
        '
        Me.UDSrc1B.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc1B.Location = New System.Drawing.Point(233, 0)
        Me.UDSrc1B.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc1B.Name = "UDSrc1B"
        Me.UDSrc1B.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc1B.TabIndex = 5
        Me.UDSrc1B.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label9
        '
        Label9.Dock = System.Windows.Forms.DockStyle.Left
        Label9.Location = New System.Drawing.Point(205, 0)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(28, 19)
        Label9.TabIndex = 4
        Label9.Text = "Bleu"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDSrc1V
        '
        Me.UDSrc1V.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc1V.Location = New System.Drawing.Point(162, 0)
        Me.UDSrc1V.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc1V.Name = "UDSrc1V"
        Me.UDSrc1V.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc1V.TabIndex = 3
        Me.UDSrc1V.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label5
        '
        Label5.Dock = System.Windows.Forms.DockStyle.Left
        Label5.Location = New System.Drawing.Point(136, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(26, 19)
        Label5.TabIndex = 2
        Label5.Text = "Vert"
        Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDSrc1R
        '
        Me.UDSrc1R.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc1R.Location = New System.Drawing.Point(93, 0)
        Me.UDSrc1R.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc1R.Name = "UDSrc1R"
        Me.UDSrc1R.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc1R.TabIndex = 1
        Me.UDSrc1R.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label1
        '
        Label1.Dock = System.Windows.Forms.DockStyle.Left
        Label1.Location = New System.Drawing.Point(0, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(93, 19)
        Label1.TabIndex = 0
        Label1.Text = "Couleur 1 : Rouge"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Panel2.Controls.Add(Me.UDSrc2A)
        Panel2.Controls.Add(Label14)
        Panel2.Controls.Add(Me.UDSrc2B)
        Panel2.Controls.Add(Label10)
        Panel2.Controls.Add(Me.UDSrc2V)
        Panel2.Controls.Add(Label6)
        Panel2.Controls.Add(Me.UDSrc2R)
        Panel2.Controls.Add(Label2)
        Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Panel2.Location = New System.Drawing.Point(3, 28)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(382, 19)
        Panel2.TabIndex = 1
        '
        'UDSrc2A
        '
        Me.UDSrc2A.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc2A.Location = New System.Drawing.Point(310, 0)
        Me.UDSrc2A.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc2A.Name = "UDSrc2A"
        Me.UDSrc2A.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc2A.TabIndex = 7
        Me.UDSrc2A.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label14
        '
        Label14.Dock = System.Windows.Forms.DockStyle.Left
        Label14.Location = New System.Drawing.Point(276, 0)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(34, 19)
        Label14.TabIndex = 6
        Label14.Text = "Alpha"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDSrc2B
        '
        Me.UDSrc2B.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc2B.Location = New System.Drawing.Point(233, 0)
        Me.UDSrc2B.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc2B.Name = "UDSrc2B"
        Me.UDSrc2B.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc2B.TabIndex = 5
        Me.UDSrc2B.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label10
        '
        Label10.Dock = System.Windows.Forms.DockStyle.Left
        Label10.Location = New System.Drawing.Point(205, 0)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(28, 19)
        Label10.TabIndex = 4
        Label10.Text = "Bleu"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDSrc2V
        '
        Me.UDSrc2V.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc2V.Location = New System.Drawing.Point(162, 0)
        Me.UDSrc2V.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc2V.Name = "UDSrc2V"
        Me.UDSrc2V.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc2V.TabIndex = 3
        Me.UDSrc2V.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label6
        '
        Label6.Dock = System.Windows.Forms.DockStyle.Left
        Label6.Location = New System.Drawing.Point(136, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(26, 19)
        Label6.TabIndex = 2
        Label6.Text = "Vert"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDSrc2R
        '
        Me.UDSrc2R.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDSrc2R.Location = New System.Drawing.Point(93, 0)
        Me.UDSrc2R.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDSrc2R.Name = "UDSrc2R"
        Me.UDSrc2R.Size = New System.Drawing.Size(43, 20)
        Me.UDSrc2R.TabIndex = 1
        Me.UDSrc2R.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label2
        '
        Label2.Dock = System.Windows.Forms.DockStyle.Left
        Label2.Location = New System.Drawing.Point(0, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(93, 19)
        Label2.TabIndex = 0
        Label2.Text = "Couleur 2 : Rouge"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.ColumnCount = 1
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.Controls.Add(GroupBox1, 0, 0)
        TableLayoutPanel2.Controls.Add(GroupBox2, 0, 1)
        TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 2
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(400, 150)
        TableLayoutPanel2.TabIndex = 1
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(TableLayoutPanel3)
        GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox2.Location = New System.Drawing.Point(3, 78)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(394, 69)
        GroupBox2.TabIndex = 1
        GroupBox2.TabStop = False
        GroupBox2.Text = "Destination"
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.ColumnCount = 1
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel3.Controls.Add(Panel3, 0, 0)
        TableLayoutPanel3.Controls.Add(Panel4, 0, 1)
        TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel3.Location = New System.Drawing.Point(3, 16)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 2
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel3.Size = New System.Drawing.Size(388, 50)
        TableLayoutPanel3.TabIndex = 0
        '
        'Panel3
        '
        Panel3.Controls.Add(Me.UDDst1A)
        Panel3.Controls.Add(Label15)
        Panel3.Controls.Add(Me.UDDst1B)
        Panel3.Controls.Add(Label11)
        Panel3.Controls.Add(Me.UDDst1V)
        Panel3.Controls.Add(Label7)
        Panel3.Controls.Add(Me.UDDst1R)
        Panel3.Controls.Add(Label3)
        Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Panel3.Location = New System.Drawing.Point(3, 3)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(382, 19)
        Panel3.TabIndex = 0
        '
        'UDDst1A
        '
        Me.UDDst1A.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst1A.Location = New System.Drawing.Point(310, 0)
        Me.UDDst1A.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst1A.Name = "UDDst1A"
        Me.UDDst1A.Size = New System.Drawing.Size(43, 20)
        Me.UDDst1A.TabIndex = 7
        Me.UDDst1A.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label15
        '
        Label15.Dock = System.Windows.Forms.DockStyle.Left
        Label15.Location = New System.Drawing.Point(276, 0)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(34, 19)
        Label15.TabIndex = 6
        Label15.Text = "Alpha"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDDst1B
        '
        Me.UDDst1B.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst1B.Location = New System.Drawing.Point(233, 0)
        Me.UDDst1B.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst1B.Name = "UDDst1B"
        Me.UDDst1B.Size = New System.Drawing.Size(43, 20)
        Me.UDDst1B.TabIndex = 5
        Me.UDDst1B.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label11
        '
        Label11.Dock = System.Windows.Forms.DockStyle.Left
        Label11.Location = New System.Drawing.Point(205, 0)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(28, 19)
        Label11.TabIndex = 4
        Label11.Text = "Bleu"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDDst1V
        '
        Me.UDDst1V.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst1V.Location = New System.Drawing.Point(162, 0)
        Me.UDDst1V.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst1V.Name = "UDDst1V"
        Me.UDDst1V.Size = New System.Drawing.Size(43, 20)
        Me.UDDst1V.TabIndex = 3
        Me.UDDst1V.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label7
        '
        Label7.Dock = System.Windows.Forms.DockStyle.Left
        Label7.Location = New System.Drawing.Point(136, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(26, 19)
        Label7.TabIndex = 2
        Label7.Text = "Vert"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDDst1R
        '
        Me.UDDst1R.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst1R.Location = New System.Drawing.Point(93, 0)
        Me.UDDst1R.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst1R.Name = "UDDst1R"
        Me.UDDst1R.Size = New System.Drawing.Size(43, 20)
        Me.UDDst1R.TabIndex = 1
        Me.UDDst1R.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label3
        '
        Label3.Dock = System.Windows.Forms.DockStyle.Left
        Label3.Location = New System.Drawing.Point(0, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(93, 19)
        Label3.TabIndex = 0
        Label3.Text = "Couleur 1 : Rouge"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Panel4.Controls.Add(Me.UDDst2A)
        Panel4.Controls.Add(Label16)
        Panel4.Controls.Add(Me.UDDst2B)
        Panel4.Controls.Add(Label12)
        Panel4.Controls.Add(Me.UDDst2V)
        Panel4.Controls.Add(Label8)
        Panel4.Controls.Add(Me.UDDst2R)
        Panel4.Controls.Add(Label4)
        Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Panel4.Location = New System.Drawing.Point(3, 28)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(382, 19)
        Panel4.TabIndex = 1
        '
        'UDDst2A
        '
        Me.UDDst2A.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst2A.Location = New System.Drawing.Point(310, 0)
        Me.UDDst2A.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst2A.Name = "UDDst2A"
        Me.UDDst2A.Size = New System.Drawing.Size(43, 20)
        Me.UDDst2A.TabIndex = 7
        Me.UDDst2A.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label16
        '
        Label16.Dock = System.Windows.Forms.DockStyle.Left
        Label16.Location = New System.Drawing.Point(276, 0)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(34, 19)
        Label16.TabIndex = 6
        Label16.Text = "Alpha"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDDst2B
        '
        Me.UDDst2B.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst2B.Location = New System.Drawing.Point(233, 0)
        Me.UDDst2B.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst2B.Name = "UDDst2B"
        Me.UDDst2B.Size = New System.Drawing.Size(43, 20)
        Me.UDDst2B.TabIndex = 5
        Me.UDDst2B.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label12
        '
        Label12.Dock = System.Windows.Forms.DockStyle.Left
        Label12.Location = New System.Drawing.Point(205, 0)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(28, 19)
        Label12.TabIndex = 4
        Label12.Text = "Bleu"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDDst2V
        '
        Me.UDDst2V.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst2V.Location = New System.Drawing.Point(162, 0)
        Me.UDDst2V.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst2V.Name = "UDDst2V"
        Me.UDDst2V.Size = New System.Drawing.Size(43, 20)
        Me.UDDst2V.TabIndex = 3
        Me.UDDst2V.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label8
        '
        Label8.Dock = System.Windows.Forms.DockStyle.Left
        Label8.Location = New System.Drawing.Point(136, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(26, 19)
        Label8.TabIndex = 2
        Label8.Text = "Vert"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UDDst2R
        '
        Me.UDDst2R.Dock = System.Windows.Forms.DockStyle.Left
        Me.UDDst2R.Location = New System.Drawing.Point(93, 0)
        Me.UDDst2R.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.UDDst2R.Name = "UDDst2R"
        Me.UDDst2R.Size = New System.Drawing.Size(43, 20)
        Me.UDDst2R.TabIndex = 1
        Me.UDDst2R.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label4
        '
        Label4.Dock = System.Windows.Forms.DockStyle.Left
        Label4.Location = New System.Drawing.Point(0, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(93, 19)
        Label4.TabIndex = 0
        Label4.Text = "Couleur 2 : Rouge"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PlugChngColorProgressCtl
        '
        Me.Controls.Add(TableLayoutPanel2)
        Me.Name = "PlugChngColorProgressCtl"
        Me.Options = New Byte(-1) {}
        Me.Size = New System.Drawing.Size(400, 150)
        GroupBox1.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        CType(Me.UDSrc1A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrc1B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrc1V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrc1R, System.ComponentModel.ISupportInitialize).EndInit()
        Panel2.ResumeLayout(False)
        CType(Me.UDSrc2A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrc2B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrc2V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSrc2R, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel2.ResumeLayout(False)
        GroupBox2.ResumeLayout(False)
        TableLayoutPanel3.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        CType(Me.UDDst1A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDst1B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDst1V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDst1R, System.ComponentModel.ISupportInitialize).EndInit()
        Panel4.ResumeLayout(False)
        CType(Me.UDDst2A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDst2B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDst2V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDDst2R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
