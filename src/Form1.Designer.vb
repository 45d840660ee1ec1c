Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label100 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextBox162 = New System.Windows.Forms.TextBox()
        Me.TextBox161 = New System.Windows.Forms.TextBox()
        Me.TextBox156 = New System.Windows.Forms.TextBox()
        Me.TextBox155 = New System.Windows.Forms.TextBox()
        Me.TextBox154 = New System.Windows.Forms.TextBox()
        Me.TextBox153 = New System.Windows.Forms.TextBox()
        Me.TextBox152 = New System.Windows.Forms.TextBox()
        Me.TextBox151 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox51 = New System.Windows.Forms.ComboBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text14 = New System.Windows.Forms.TextBox()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Text12 = New System.Windows.Forms.TextBox()
        Me.Text15 = New System.Windows.Forms.TextBox()
        Me.Text11 = New System.Windows.Forms.TextBox()
        Me.Text13 = New System.Windows.Forms.TextBox()
        Me.TextBox83 = New System.Windows.Forms.TextBox()
        Me.TextBox82 = New System.Windows.Forms.TextBox()
        Me.TextBox81 = New System.Windows.Forms.TextBox()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Text17 = New System.Windows.Forms.TextBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.TextBox311 = New System.Windows.Forms.TextBox()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.Combo10 = New System.Windows.Forms.ComboBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.TextBox1018 = New System.Windows.Forms.TextBox()
        Me.TextBox1019 = New System.Windows.Forms.TextBox()
        Me.TextBox1020 = New System.Windows.Forms.TextBox()
        Me.TextBox1025 = New System.Windows.Forms.TextBox()
        Me.TextBox1026 = New System.Windows.Forms.TextBox()
        Me.TextBox1023 = New System.Windows.Forms.TextBox()
        Me.TextBox1024 = New System.Windows.Forms.TextBox()
        Me.TextBox1021 = New System.Windows.Forms.TextBox()
        Me.TextBox1022 = New System.Windows.Forms.TextBox()
        Me.TextBox1016 = New System.Windows.Forms.TextBox()
        Me.TextBox1017 = New System.Windows.Forms.TextBox()
        Me.TextBox1014 = New System.Windows.Forms.TextBox()
        Me.TextBox1015 = New System.Windows.Forms.TextBox()
        Me.TextBox1012 = New System.Windows.Forms.TextBox()
        Me.TextBox1013 = New System.Windows.Forms.TextBox()
        Me.TextBox119 = New System.Windows.Forms.TextBox()
        Me.TextBox117 = New System.Windows.Forms.TextBox()
        Me.TextBox118 = New System.Windows.Forms.TextBox()
        Me.TextBox1110 = New System.Windows.Forms.TextBox()
        Me.ShearSupp = New System.Windows.Forms.ComboBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Text16 = New System.Windows.Forms.TextBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForSplittingFailureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailedOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimpleOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpgradeLicenseKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.GroupBox151 = New System.Windows.Forms.GroupBox()
        Me.CheckBox151 = New System.Windows.Forms.CheckBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Picture2 = New System.Windows.Forms.PictureBox()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.Picture4 = New System.Windows.Forms.PictureBox()
        Me.Picture5 = New System.Windows.Forms.PictureBox()
        Me.Picture7 = New System.Windows.Forms.PictureBox()
        Me.Picture6 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CheckBox72 = New System.Windows.Forms.CheckBox()
        Me.CheckBox71 = New System.Windows.Forms.CheckBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.GroupBox101 = New System.Windows.Forms.GroupBox()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox142 = New System.Windows.Forms.TextBox()
        Me.RadioButton146 = New System.Windows.Forms.RadioButton()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.RadioButton145 = New System.Windows.Forms.RadioButton()
        Me.RadioButton144 = New System.Windows.Forms.RadioButton()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.TextBox141 = New System.Windows.Forms.TextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox139 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckBox132 = New System.Windows.Forms.CheckBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.CheckBox131 = New System.Windows.Forms.CheckBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.TextBox138 = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.TextBox136 = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.TextBox137 = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.TextBox135 = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.TextBox134 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.RadioButton123 = New System.Windows.Forms.RadioButton()
        Me.RadioButton122 = New System.Windows.Forms.RadioButton()
        Me.RadioButton121 = New System.Windows.Forms.RadioButton()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.GroupBox111 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.GroupBox112 = New System.Windows.Forms.GroupBox()
        Me.Label1119 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Combo91 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Combo93 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Combo92 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tb96 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tb95 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tb93 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tb92 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tb91 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.GroupBox151.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.GroupBox101.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox111.SuspendLayout()
        Me.GroupBox112.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(490, 0)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(0, 16)
        Me.Label100.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(712, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(132, 13)
        Me.Label21.TabIndex = 65
        Me.Label21.Text = "UNITS: INCH and PSI"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.BackColor = System.Drawing.Color.White
        Me.ToolTip1.ForeColor = System.Drawing.Color.Black
        Me.ToolTip1.InitialDelay = 20
        Me.ToolTip1.ReshowDelay = 20
        '
        'TextBox162
        '
        Me.TextBox162.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox162.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox162.ForeColor = System.Drawing.Color.Black
        Me.TextBox162.Location = New System.Drawing.Point(210, 67)
        Me.TextBox162.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox162.Name = "TextBox162"
        Me.TextBox162.Size = New System.Drawing.Size(36, 20)
        Me.TextBox162.TabIndex = 128
        Me.TextBox162.Text = "0.0"
        Me.TextBox162.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox162, "Loading point y-eccentricity")
        '
        'TextBox161
        '
        Me.TextBox161.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox161.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox161.ForeColor = System.Drawing.Color.Black
        Me.TextBox161.Location = New System.Drawing.Point(110, 67)
        Me.TextBox161.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox161.Name = "TextBox161"
        Me.TextBox161.Size = New System.Drawing.Size(36, 20)
        Me.TextBox161.TabIndex = 127
        Me.TextBox161.Text = "0.0"
        Me.TextBox161.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox161, "Loading point x-eccentricity")
        '
        'TextBox156
        '
        Me.TextBox156.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox156.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox156.ForeColor = System.Drawing.Color.Black
        Me.TextBox156.Location = New System.Drawing.Point(404, 42)
        Me.TextBox156.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox156.Name = "TextBox156"
        Me.TextBox156.Size = New System.Drawing.Size(36, 20)
        Me.TextBox156.TabIndex = 163
        Me.TextBox156.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox156, "Base plate's bottom edge distance")
        '
        'TextBox155
        '
        Me.TextBox155.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox155.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox155.ForeColor = System.Drawing.Color.Black
        Me.TextBox155.Location = New System.Drawing.Point(304, 42)
        Me.TextBox155.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox155.Name = "TextBox155"
        Me.TextBox155.Size = New System.Drawing.Size(36, 20)
        Me.TextBox155.TabIndex = 162
        Me.TextBox155.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox155, "Base plate's top edge distance")
        '
        'TextBox154
        '
        Me.TextBox154.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox154.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox154.ForeColor = System.Drawing.Color.Black
        Me.TextBox154.Location = New System.Drawing.Point(204, 42)
        Me.TextBox154.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox154.Name = "TextBox154"
        Me.TextBox154.Size = New System.Drawing.Size(36, 20)
        Me.TextBox154.TabIndex = 157
        Me.TextBox154.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox154, "Base plate's right edge distance")
        '
        'TextBox153
        '
        Me.TextBox153.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox153.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox153.ForeColor = System.Drawing.Color.Black
        Me.TextBox153.Location = New System.Drawing.Point(104, 42)
        Me.TextBox153.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox153.Name = "TextBox153"
        Me.TextBox153.Size = New System.Drawing.Size(36, 20)
        Me.TextBox153.TabIndex = 156
        Me.TextBox153.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox153, "Base plate's left edge distance")
        '
        'TextBox152
        '
        Me.TextBox152.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox152.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox152.ForeColor = System.Drawing.Color.Black
        Me.TextBox152.Location = New System.Drawing.Point(304, 12)
        Me.TextBox152.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox152.Name = "TextBox152"
        Me.TextBox152.Size = New System.Drawing.Size(36, 20)
        Me.TextBox152.TabIndex = 150
        Me.TextBox152.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox152, "Base plate's dimension along y-axis")
        '
        'TextBox151
        '
        Me.TextBox151.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox151.ForeColor = System.Drawing.Color.Black
        Me.TextBox151.Location = New System.Drawing.Point(204, 12)
        Me.TextBox151.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox151.Name = "TextBox151"
        Me.TextBox151.Size = New System.Drawing.Size(36, 20)
        Me.TextBox151.TabIndex = 149
        Me.TextBox151.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox151, "Base plate's dimension along x-axis")
        '
        'Text4
        '
        Me.Text4.BackColor = System.Drawing.Color.White
        Me.Text4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4.Location = New System.Drawing.Point(61, 274)
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(45, 20)
        Me.Text4.TabIndex = 26
        Me.Text4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text4, "Effective embedment depth of anchor")
        '
        'Text3
        '
        Me.Text3.BackColor = System.Drawing.Color.White
        Me.Text3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.Location = New System.Drawing.Point(85, 163)
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(45, 20)
        Me.Text3.TabIndex = 24
        Me.Text3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text3, "Effective cross-sectional area of anchor")
        '
        'Text2
        '
        Me.Text2.BackColor = System.Drawing.Color.White
        Me.Text2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.Location = New System.Drawing.Point(145, 95)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(45, 20)
        Me.Text2.TabIndex = 23
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text2, "Outside diameter of anchor or shaft diameter of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "headed stud, headed bolt, or hooked bolt")
        '
        'Text5
        '
        Me.Text5.BackColor = System.Drawing.Color.White
        Me.Text5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text5.Location = New System.Drawing.Point(241, 282)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(45, 20)
        Me.Text5.TabIndex = 21
        Me.Text5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text5, "Thickness of member in which an anchor is located, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "measured parallel to anchor axis")
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Combo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Items.AddRange(New Object() {"Headed Bolt", "Headed Stud", "J or L Hook", "Adhesive", "Undercut", "Expansion"})
        Me.Combo1.Location = New System.Drawing.Point(52, 30)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(119, 21)
        Me.Combo1.TabIndex = 4
        Me.Combo1.Text = "Headed Bolt"
        Me.ToolTip1.SetToolTip(Me.Combo1, "Select from the list of Cast-in-place and Post-installed anchors")
        '
        'ComboBox51
        '
        Me.ComboBox51.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ComboBox51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox51.FormattingEnabled = True
        Me.ComboBox51.Items.AddRange(New Object() {"Grid", "Perimeter"})
        Me.ComboBox51.Location = New System.Drawing.Point(114, 30)
        Me.ComboBox51.Name = "ComboBox51"
        Me.ComboBox51.Size = New System.Drawing.Size(81, 21)
        Me.ComboBox51.TabIndex = 155
        Me.ComboBox51.Text = "Grid"
        Me.ToolTip1.SetToolTip(Me.ComboBox51, "Select type of anchors arrangement: grid or perimeter")
        '
        'Text9
        '
        Me.Text9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text9.ForeColor = System.Drawing.Color.Black
        Me.Text9.Location = New System.Drawing.Point(466, 30)
        Me.Text9.Margin = New System.Windows.Forms.Padding(4)
        Me.Text9.Name = "Text9"
        Me.Text9.ReadOnly = True
        Me.Text9.Size = New System.Drawing.Size(36, 20)
        Me.Text9.TabIndex = 3
        Me.Text9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text9, "Number of columns in the group")
        '
        'Text8
        '
        Me.Text8.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text8.ForeColor = System.Drawing.Color.Black
        Me.Text8.Location = New System.Drawing.Point(370, 30)
        Me.Text8.Margin = New System.Windows.Forms.Padding(4)
        Me.Text8.Name = "Text8"
        Me.Text8.ReadOnly = True
        Me.Text8.Size = New System.Drawing.Size(36, 20)
        Me.Text8.TabIndex = 2
        Me.Text8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text8, "Number of rows in the group")
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.Color.Black
        Me.Text1.Location = New System.Drawing.Point(289, 30)
        Me.Text1.Margin = New System.Windows.Forms.Padding(4)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(36, 20)
        Me.Text1.TabIndex = 1
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text1, "Total number of anchors in the group")
        '
        'Text14
        '
        Me.Text14.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text14.Location = New System.Drawing.Point(305, 396)
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(32, 20)
        Me.Text14.TabIndex = 17
        Me.Text14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text14, "Top edge distance")
        '
        'Text10
        '
        Me.Text10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text10.Location = New System.Drawing.Point(115, 396)
        Me.Text10.Name = "Text10"
        Me.Text10.Size = New System.Drawing.Size(32, 20)
        Me.Text10.TabIndex = 19
        Me.Text10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text10, "Anchor column spacing")
        '
        'Text12
        '
        Me.Text12.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text12.Location = New System.Drawing.Point(35, 396)
        Me.Text12.Name = "Text12"
        Me.Text12.Size = New System.Drawing.Size(32, 20)
        Me.Text12.TabIndex = 15
        Me.Text12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text12, "Left edge distance")
        '
        'Text15
        '
        Me.Text15.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text15.Location = New System.Drawing.Point(465, 396)
        Me.Text15.Name = "Text15"
        Me.Text15.Size = New System.Drawing.Size(32, 20)
        Me.Text15.TabIndex = 18
        Me.Text15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text15, "Bottom edge distance")
        '
        'Text11
        '
        Me.Text11.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11.Location = New System.Drawing.Point(385, 396)
        Me.Text11.Name = "Text11"
        Me.Text11.Size = New System.Drawing.Size(32, 20)
        Me.Text11.TabIndex = 20
        Me.Text11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text11, "Anchor row spacing")
        '
        'Text13
        '
        Me.Text13.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text13.Location = New System.Drawing.Point(195, 396)
        Me.Text13.Name = "Text13"
        Me.Text13.Size = New System.Drawing.Size(32, 20)
        Me.Text13.TabIndex = 16
        Me.Text13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text13, "Right edge distance")
        '
        'TextBox83
        '
        Me.TextBox83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox83.Location = New System.Drawing.Point(667, 134)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.Size = New System.Drawing.Size(63, 21)
        Me.TextBox83.TabIndex = 21
        Me.TextBox83.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TextBox83, "Design strength of anchor reinforcement for shear in y-direction")
        '
        'TextBox82
        '
        Me.TextBox82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox82.Location = New System.Drawing.Point(667, 96)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.Size = New System.Drawing.Size(63, 21)
        Me.TextBox82.TabIndex = 18
        Me.TextBox82.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TextBox82, "Design strength of anchor reinforcement for shear in x-direction")
        '
        'TextBox81
        '
        Me.TextBox81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox81.Location = New System.Drawing.Point(667, 38)
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.Size = New System.Drawing.Size(63, 21)
        Me.TextBox81.TabIndex = 15
        Me.TextBox81.Text = "0.0"
        Me.ToolTip1.SetToolTip(Me.TextBox81, "Design strength of anchor reinforcement for tension")
        '
        'Combo5
        '
        Me.Combo5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Combo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo5.ForeColor = System.Drawing.Color.Black
        Me.Combo5.FormattingEnabled = True
        Me.Combo5.Items.AddRange(New Object() {"Option 1", "Option 2", "Option 3"})
        Me.Combo5.Location = New System.Drawing.Point(639, 16)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(88, 23)
        Me.Combo5.TabIndex = 14
        Me.Combo5.Text = "Option 1"
        Me.ToolTip1.SetToolTip(Me.Combo5, resources.GetString("Combo5.ToolTip"))
        '
        'Combo7
        '
        Me.Combo7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Combo7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo7.ForeColor = System.Drawing.Color.Black
        Me.Combo7.FormattingEnabled = True
        Me.Combo7.Items.AddRange(New Object() {"NO", "YES"})
        Me.Combo7.Location = New System.Drawing.Point(352, 16)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(57, 23)
        Me.Combo7.TabIndex = 13
        Me.Combo7.Text = "NO"
        Me.ToolTip1.SetToolTip(Me.Combo7, "TENSILE reinforcement that acts to restrain the potential concrete breakout")
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"YES", "NO"})
        Me.ComboBox3.Location = New System.Drawing.Point(725, 33)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(55, 21)
        Me.ComboBox3.TabIndex = 130
        Me.ComboBox3.Text = "YES"
        Me.ToolTip1.SetToolTip(Me.ComboBox3, "Is the anchor material ductile?")
        Me.ComboBox3.Visible = False
        '
        'Text17
        '
        Me.Text17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text17.Location = New System.Drawing.Point(530, 33)
        Me.Text17.Margin = New System.Windows.Forms.Padding(4)
        Me.Text17.Name = "Text17"
        Me.Text17.Size = New System.Drawing.Size(58, 20)
        Me.Text17.TabIndex = 129
        Me.Text17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text17, "Specified yield strength  of anchor steel")
        Me.Text17.Visible = False
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Combo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Items.AddRange(New Object() {"AWS D1.1 Grade B", "ASTM A 307 Grade A", "ASTM A 307 Grade C", "ASTM A 354 Grade BC", "ASTM A 354 Grade BD", "ASTM A 449 Grade 1", "ASTM F 1554 Grade 36", "ASTM F 1554 Grade 55", "ASTM F 1554 Grade 105", "OTHER"})
        Me.Combo2.Location = New System.Drawing.Point(66, 33)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(169, 21)
        Me.Combo2.TabIndex = 127
        Me.Combo2.Text = "AWS D1.1 Grade B"
        Me.ToolTip1.SetToolTip(Me.Combo2, "Select the anchor material or click ""OTHER""")
        '
        'Text7
        '
        Me.Text7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text7.Location = New System.Drawing.Point(355, 33)
        Me.Text7.Margin = New System.Windows.Forms.Padding(4)
        Me.Text7.Name = "Text7"
        Me.Text7.Size = New System.Drawing.Size(58, 20)
        Me.Text7.TabIndex = 128
        Me.Text7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text7, "Specified tensile strength of anchor steel")
        '
        'TextBox311
        '
        Me.TextBox311.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox311.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox311.ForeColor = System.Drawing.Color.Black
        Me.TextBox311.Location = New System.Drawing.Point(600, 30)
        Me.TextBox311.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox311.Name = "TextBox311"
        Me.TextBox311.Size = New System.Drawing.Size(53, 20)
        Me.TextBox311.TabIndex = 133
        Me.TextBox311.Tag = ""
        Me.TextBox311.Text = "0.003"
        Me.TextBox311.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox311, "Concrete starin at crushing strength")
        '
        'TextBox39
        '
        Me.TextBox39.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TextBox39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox39.ForeColor = System.Drawing.Color.Black
        Me.TextBox39.Location = New System.Drawing.Point(380, 30)
        Me.TextBox39.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(53, 20)
        Me.TextBox39.TabIndex = 127
        Me.TextBox39.Tag = ""
        Me.TextBox39.Text = "0.002"
        Me.TextBox39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox39, "Concrete starin at maximum strength")
        '
        'Combo10
        '
        Me.Combo10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Combo10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo10.ForeColor = System.Drawing.Color.Black
        Me.Combo10.FormattingEnabled = True
        Me.Combo10.Items.AddRange(New Object() {"Normal Wt", "Sand-Light-Wt", "All-Light-Wt"})
        Me.Combo10.Location = New System.Drawing.Point(68, 74)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(115, 21)
        Me.Combo10.TabIndex = 10
        Me.Combo10.Text = "Normal Wt"
        Me.ToolTip1.SetToolTip(Me.Combo10, resources.GetString("Combo10.ToolTip"))
        '
        'Combo6
        '
        Me.Combo6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Combo6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo6.ForeColor = System.Drawing.Color.Black
        Me.Combo6.FormattingEnabled = True
        Me.Combo6.Items.AddRange(New Object() {"NO", "YES"})
        Me.Combo6.Location = New System.Drawing.Point(723, 74)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(57, 21)
        Me.Combo6.TabIndex = 11
        Me.Combo6.Text = "NO"
        Me.ToolTip1.SetToolTip(Me.Combo6, "Is the Grout pad present?")
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.Color.Black
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"YES", "NO"})
        Me.ComboBox2.Location = New System.Drawing.Point(437, 74)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(57, 21)
        Me.ComboBox2.TabIndex = 12
        Me.ComboBox2.Text = "YES"
        Me.ToolTip1.SetToolTip(Me.ComboBox2, "Is the concrete cracked under service load?")
        '
        'Text6
        '
        Me.Text6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Text6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6.ForeColor = System.Drawing.Color.Black
        Me.Text6.Location = New System.Drawing.Point(160, 30)
        Me.Text6.Margin = New System.Windows.Forms.Padding(4)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(53, 20)
        Me.Text6.TabIndex = 9
        Me.Text6.Tag = ""
        Me.Text6.Text = "4000"
        Me.Text6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Text6, "Specified compressive strength of concrete")
        '
        'TextBox1018
        '
        Me.TextBox1018.Enabled = False
        Me.TextBox1018.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1018.Location = New System.Drawing.Point(133, 28)
        Me.TextBox1018.Name = "TextBox1018"
        Me.TextBox1018.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1018.TabIndex = 176
        Me.ToolTip1.SetToolTip(Me.TextBox1018, "Sustained axial force")
        '
        'TextBox1019
        '
        Me.TextBox1019.Enabled = False
        Me.TextBox1019.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1019.Location = New System.Drawing.Point(413, 28)
        Me.TextBox1019.Name = "TextBox1019"
        Me.TextBox1019.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1019.TabIndex = 178
        Me.ToolTip1.SetToolTip(Me.TextBox1019, "Sustained moment about x-axis")
        '
        'TextBox1020
        '
        Me.TextBox1020.Enabled = False
        Me.TextBox1020.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1020.Location = New System.Drawing.Point(676, 28)
        Me.TextBox1020.Name = "TextBox1020"
        Me.TextBox1020.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1020.TabIndex = 180
        Me.ToolTip1.SetToolTip(Me.TextBox1020, "Sustained moment about y-axis")
        '
        'TextBox1025
        '
        Me.TextBox1025.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1025.Location = New System.Drawing.Point(680, 486)
        Me.TextBox1025.Name = "TextBox1025"
        Me.TextBox1025.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1025.TabIndex = 194
        Me.TextBox1025.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox1025, "Seismic portion of the factored torsion (%)")
        '
        'TextBox1026
        '
        Me.TextBox1026.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1026.Location = New System.Drawing.Point(417, 486)
        Me.TextBox1026.Name = "TextBox1026"
        Me.TextBox1026.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1026.TabIndex = 192
        Me.ToolTip1.SetToolTip(Me.TextBox1026, "Factored torsion (momenty about z-axis)")
        '
        'TextBox1023
        '
        Me.TextBox1023.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1023.Location = New System.Drawing.Point(680, 418)
        Me.TextBox1023.Name = "TextBox1023"
        Me.TextBox1023.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1023.TabIndex = 189
        Me.TextBox1023.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox1023, "Seismic portion of the factored shear force in y-direction (%)")
        '
        'TextBox1024
        '
        Me.TextBox1024.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1024.Location = New System.Drawing.Point(417, 418)
        Me.TextBox1024.Name = "TextBox1024"
        Me.TextBox1024.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1024.TabIndex = 187
        Me.ToolTip1.SetToolTip(Me.TextBox1024, "Factored shear force in y-direction")
        '
        'TextBox1021
        '
        Me.TextBox1021.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1021.Location = New System.Drawing.Point(680, 349)
        Me.TextBox1021.Name = "TextBox1021"
        Me.TextBox1021.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1021.TabIndex = 184
        Me.TextBox1021.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox1021, "Seismic portion of the factored shear force in x-direction (%)")
        '
        'TextBox1022
        '
        Me.TextBox1022.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1022.Location = New System.Drawing.Point(417, 349)
        Me.TextBox1022.Name = "TextBox1022"
        Me.TextBox1022.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1022.TabIndex = 182
        Me.ToolTip1.SetToolTip(Me.TextBox1022, "Factored shear force in x-direction")
        '
        'TextBox1016
        '
        Me.TextBox1016.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1016.Location = New System.Drawing.Point(680, 199)
        Me.TextBox1016.Name = "TextBox1016"
        Me.TextBox1016.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1016.TabIndex = 174
        Me.TextBox1016.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox1016, "Seismic portion of the factored moment about y-axis (%)")
        '
        'TextBox1017
        '
        Me.TextBox1017.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1017.Location = New System.Drawing.Point(417, 199)
        Me.TextBox1017.Name = "TextBox1017"
        Me.TextBox1017.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1017.TabIndex = 172
        Me.ToolTip1.SetToolTip(Me.TextBox1017, "Factored momenty about y-axis")
        '
        'TextBox1014
        '
        Me.TextBox1014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1014.Location = New System.Drawing.Point(680, 118)
        Me.TextBox1014.Name = "TextBox1014"
        Me.TextBox1014.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1014.TabIndex = 169
        Me.TextBox1014.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox1014, "Seismic portion of the factored moment about x-axis (%)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'TextBox1015
        '
        Me.TextBox1015.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1015.Location = New System.Drawing.Point(417, 118)
        Me.TextBox1015.Name = "TextBox1015"
        Me.TextBox1015.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1015.TabIndex = 167
        Me.ToolTip1.SetToolTip(Me.TextBox1015, "Factored momenty about x-axis")
        '
        'TextBox1012
        '
        Me.TextBox1012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1012.Location = New System.Drawing.Point(680, 35)
        Me.TextBox1012.Name = "TextBox1012"
        Me.TextBox1012.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1012.TabIndex = 164
        Me.TextBox1012.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextBox1012, "Seismic portion of the factored axial force (%)")
        '
        'TextBox1013
        '
        Me.TextBox1013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1013.Location = New System.Drawing.Point(417, 35)
        Me.TextBox1013.Name = "TextBox1013"
        Me.TextBox1013.Size = New System.Drawing.Size(76, 20)
        Me.TextBox1013.TabIndex = 162
        Me.ToolTip1.SetToolTip(Me.TextBox1013, "Factored axial force")
        '
        'TextBox119
        '
        Me.TextBox119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox119.Location = New System.Drawing.Point(679, 59)
        Me.TextBox119.Name = "TextBox119"
        Me.TextBox119.Size = New System.Drawing.Size(76, 20)
        Me.TextBox119.TabIndex = 138
        Me.ToolTip1.SetToolTip(Me.TextBox119, "Maximum shear force in y-direction transmitted by the attachment")
        '
        'TextBox117
        '
        Me.TextBox117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox117.Location = New System.Drawing.Point(100, 59)
        Me.TextBox117.Name = "TextBox117"
        Me.TextBox117.Size = New System.Drawing.Size(76, 20)
        Me.TextBox117.TabIndex = 137
        Me.ToolTip1.SetToolTip(Me.TextBox117, "Maximum tension force transmitted by the attachment")
        '
        'TextBox118
        '
        Me.TextBox118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox118.Location = New System.Drawing.Point(400, 59)
        Me.TextBox118.Name = "TextBox118"
        Me.TextBox118.Size = New System.Drawing.Size(76, 20)
        Me.TextBox118.TabIndex = 135
        Me.ToolTip1.SetToolTip(Me.TextBox118, "Maximum shear force in x-direction transmitted by the attachment")
        '
        'TextBox1110
        '
        Me.TextBox1110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1110.Location = New System.Drawing.Point(701, 27)
        Me.TextBox1110.Name = "TextBox1110"
        Me.TextBox1110.Size = New System.Drawing.Size(37, 20)
        Me.TextBox1110.TabIndex = 135
        Me.TextBox1110.Text = "2.5"
        Me.ToolTip1.SetToolTip(Me.TextBox1110, "Structural overstrength factor")
        '
        'ShearSupp
        '
        Me.ShearSupp.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ShearSupp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShearSupp.ForeColor = System.Drawing.Color.Black
        Me.ShearSupp.FormattingEnabled = True
        Me.ShearSupp.Items.AddRange(New Object() {"NO", "YES"})
        Me.ShearSupp.Location = New System.Drawing.Point(496, 16)
        Me.ShearSupp.Name = "ShearSupp"
        Me.ShearSupp.Size = New System.Drawing.Size(57, 23)
        Me.ShearSupp.TabIndex = 16
        Me.ShearSupp.Text = "NO"
        Me.ToolTip1.SetToolTip(Me.ShearSupp, "TENSILE reinforcement that acts to restrain the potential concrete breakout")
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 100
        Me.ToolTip2.AutoPopDelay = 10000
        Me.ToolTip2.BackColor = System.Drawing.Color.White
        Me.ToolTip2.ForeColor = System.Drawing.Color.Black
        Me.ToolTip2.InitialDelay = 20
        Me.ToolTip2.ReshowDelay = 20
        '
        'Text16
        '
        Me.Text16.BackColor = System.Drawing.Color.White
        Me.Text16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text16.Location = New System.Drawing.Point(230, 163)
        Me.Text16.Name = "Text16"
        Me.Text16.Size = New System.Drawing.Size(45, 20)
        Me.Text16.TabIndex = 25
        Me.Text16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip2.SetToolTip(Me.Text16, "Net bearing area of the headed stud or headed bolt")
        Me.ToolTip3.SetToolTip(Me.Text16, "Distance from the inner surface of the shaft of a J- or L- bolt to the outer tip " & _
                "of the J- or L-bolt")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowSomePages = True
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Quick Anchor"
        '
        'ToolTip3
        '
        Me.ToolTip3.AutomaticDelay = 100
        Me.ToolTip3.AutoPopDelay = 10000
        Me.ToolTip3.BackColor = System.Drawing.Color.White
        Me.ToolTip3.ForeColor = System.Drawing.Color.Black
        Me.ToolTip3.InitialDelay = 20
        Me.ToolTip3.ReshowDelay = 20
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.GripMargin = New System.Windows.Forms.Padding(2)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.SaveAsDefaultToolStripMenuItem, Me.RunToolStripMenuItem, Me.OutputToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(848, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveAsToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'SaveAsDefaultToolStripMenuItem
        '
        Me.SaveAsDefaultToolStripMenuItem.Name = "SaveAsDefaultToolStripMenuItem"
        Me.SaveAsDefaultToolStripMenuItem.Size = New System.Drawing.Size(116, 20)
        Me.SaveAsDefaultToolStripMenuItem.Text = "Save As Default"
        '
        'RunToolStripMenuItem
        '
        Me.RunToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForSplittingFailureToolStripMenuItem, Me.RunToolStripMenuItem1})
        Me.RunToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RunToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.RunToolStripMenuItem.Name = "RunToolStripMenuItem"
        Me.RunToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.RunToolStripMenuItem.Text = "Run"
        '
        'CheckForSplittingFailureToolStripMenuItem
        '
        Me.CheckForSplittingFailureToolStripMenuItem.Name = "CheckForSplittingFailureToolStripMenuItem"
        Me.CheckForSplittingFailureToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CheckForSplittingFailureToolStripMenuItem.Text = "Check for Splitting Failure"
        '
        'RunToolStripMenuItem1
        '
        Me.RunToolStripMenuItem1.Name = "RunToolStripMenuItem1"
        Me.RunToolStripMenuItem1.Size = New System.Drawing.Size(226, 22)
        Me.RunToolStripMenuItem1.Text = "Run Analysis"
        '
        'OutputToolStripMenuItem
        '
        Me.OutputToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailedOutputToolStripMenuItem, Me.SimpleOutputToolStripMenuItem})
        Me.OutputToolStripMenuItem.Name = "OutputToolStripMenuItem"
        Me.OutputToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.OutputToolStripMenuItem.Text = "Output"
        '
        'DetailedOutputToolStripMenuItem
        '
        Me.DetailedOutputToolStripMenuItem.Name = "DetailedOutputToolStripMenuItem"
        Me.DetailedOutputToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DetailedOutputToolStripMenuItem.Text = "Detailed Output"
        '
        'SimpleOutputToolStripMenuItem
        '
        Me.SimpleOutputToolStripMenuItem.Name = "SimpleOutputToolStripMenuItem"
        Me.SimpleOutputToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SimpleOutputToolStripMenuItem.Text = "Simple Output"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.CheckForUpdateToolStripMenuItem, Me.AboutToolStripMenuItem1, Me.UpgradeLicenseKeyToolStripMenuItem})
        Me.AboutToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.AboutToolStripMenuItem.Text = "Help"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(206, 22)
        Me.ToolStripMenuItem2.Text = "Download Manual"
        '
        'CheckForUpdateToolStripMenuItem
        '
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.CheckForUpdateToolStripMenuItem.Text = "Check for Update"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(206, 22)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'UpgradeLicenseKeyToolStripMenuItem
        '
        Me.UpgradeLicenseKeyToolStripMenuItem.Name = "UpgradeLicenseKeyToolStripMenuItem"
        Me.UpgradeLicenseKeyToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.UpgradeLicenseKeyToolStripMenuItem.Text = "Upgrade License Key"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
        Me.TabControl1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(16, 6)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(848, 588)
        Me.TabControl1.TabIndex = 64
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.Panel16)
        Me.TabPage1.Controls.Add(Me.Panel15)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.ForeColor = System.Drawing.Color.Black
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(840, 553)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Anchor Arrangement"
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.LightGray
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.TextBox162)
        Me.Panel16.Controls.Add(Me.TextBox161)
        Me.Panel16.Controls.Add(Me.Label121)
        Me.Panel16.Controls.Add(Me.Label118)
        Me.Panel16.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel16.Location = New System.Drawing.Point(520, 448)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(313, 99)
        Me.Panel16.TabIndex = 8
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Black
        Me.Label121.Location = New System.Drawing.Point(4, 30)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(301, 26)
        Me.Label121.TabIndex = 129
        Me.Label121.Text = "Loading point (profile) eccentricities from the center" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of the anchors:"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Blue
        Me.Label118.Location = New System.Drawing.Point(6, 8)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(123, 15)
        Me.Label118.TabIndex = 126
        Me.Label118.Text = "ECCENTRECITIES"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.LightGray
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.GroupBox151)
        Me.Panel15.Controls.Add(Me.CheckBox151)
        Me.Panel15.Controls.Add(Me.Label116)
        Me.Panel15.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel15.Location = New System.Drawing.Point(6, 448)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(507, 99)
        Me.Panel15.TabIndex = 7
        '
        'GroupBox151
        '
        Me.GroupBox151.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox151.Controls.Add(Me.TextBox156)
        Me.GroupBox151.Controls.Add(Me.TextBox155)
        Me.GroupBox151.Controls.Add(Me.TextBox154)
        Me.GroupBox151.Controls.Add(Me.TextBox153)
        Me.GroupBox151.Controls.Add(Me.TextBox152)
        Me.GroupBox151.Controls.Add(Me.TextBox151)
        Me.GroupBox151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox151.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox151.Location = New System.Drawing.Point(3, 25)
        Me.GroupBox151.Name = "GroupBox151"
        Me.GroupBox151.Size = New System.Drawing.Size(499, 69)
        Me.GroupBox151.TabIndex = 169
        Me.GroupBox151.TabStop = False
        Me.GroupBox151.Text = "Base plate's dimensions:"
        '
        'CheckBox151
        '
        Me.CheckBox151.AutoSize = True
        Me.CheckBox151.Checked = True
        Me.CheckBox151.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox151.Location = New System.Drawing.Point(5, 8)
        Me.CheckBox151.Name = "CheckBox151"
        Me.CheckBox151.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox151.TabIndex = 168
        Me.CheckBox151.UseVisualStyleBackColor = True
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Blue
        Me.Label116.Location = New System.Drawing.Point(20, 7)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(88, 15)
        Me.Label116.TabIndex = 126
        Me.Label116.Text = "BASE PLATE"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.LightGray
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.LinkLabel1)
        Me.Panel6.Controls.Add(Me.Text16)
        Me.Panel6.Controls.Add(Me.Text4)
        Me.Panel6.Controls.Add(Me.Text3)
        Me.Panel6.Controls.Add(Me.Text2)
        Me.Panel6.Controls.Add(Me.Text5)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Controls.Add(Me.Label33)
        Me.Panel6.Controls.Add(Me.Combo1)
        Me.Panel6.Controls.Add(Me.Picture2)
        Me.Panel6.Controls.Add(Me.Picture3)
        Me.Panel6.Controls.Add(Me.Picture4)
        Me.Panel6.Controls.Add(Me.Picture5)
        Me.Panel6.Controls.Add(Me.Picture7)
        Me.Panel6.Controls.Add(Me.Picture6)
        Me.Panel6.Location = New System.Drawing.Point(520, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(313, 435)
        Me.Panel6.TabIndex = 6
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.RoyalBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(218, 6)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(84, 17)
        Me.LinkLabel1.TabIndex = 120
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "LinkLabel1"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabel1.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(6, 33)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 79
        Me.Label15.Text = "Type"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(220, 90)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 30)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "HELP"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(5, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 15)
        Me.Label33.TabIndex = 114
        Me.Label33.Text = "ANCHORS"
        '
        'Picture2
        '
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(10, 65)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(292, 350)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture2.TabIndex = 86
        Me.Picture2.TabStop = False
        '
        'Picture3
        '
        Me.Picture3.Image = CType(resources.GetObject("Picture3.Image"), System.Drawing.Image)
        Me.Picture3.Location = New System.Drawing.Point(10, 65)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.Size = New System.Drawing.Size(292, 350)
        Me.Picture3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture3.TabIndex = 115
        Me.Picture3.TabStop = False
        '
        'Picture4
        '
        Me.Picture4.Image = CType(resources.GetObject("Picture4.Image"), System.Drawing.Image)
        Me.Picture4.InitialImage = Nothing
        Me.Picture4.Location = New System.Drawing.Point(10, 64)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.Size = New System.Drawing.Size(293, 350)
        Me.Picture4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture4.TabIndex = 116
        Me.Picture4.TabStop = False
        '
        'Picture5
        '
        Me.Picture5.Image = CType(resources.GetObject("Picture5.Image"), System.Drawing.Image)
        Me.Picture5.InitialImage = Nothing
        Me.Picture5.Location = New System.Drawing.Point(10, 65)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.Size = New System.Drawing.Size(293, 350)
        Me.Picture5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture5.TabIndex = 117
        Me.Picture5.TabStop = False
        '
        'Picture7
        '
        Me.Picture7.Image = CType(resources.GetObject("Picture7.Image"), System.Drawing.Image)
        Me.Picture7.InitialImage = Nothing
        Me.Picture7.Location = New System.Drawing.Point(10, 65)
        Me.Picture7.Name = "Picture7"
        Me.Picture7.Size = New System.Drawing.Size(292, 350)
        Me.Picture7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture7.TabIndex = 119
        Me.Picture7.TabStop = False
        '
        'Picture6
        '
        Me.Picture6.Image = CType(resources.GetObject("Picture6.Image"), System.Drawing.Image)
        Me.Picture6.InitialImage = Nothing
        Me.Picture6.Location = New System.Drawing.Point(10, 64)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.Size = New System.Drawing.Size(292, 350)
        Me.Picture6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture6.TabIndex = 118
        Me.Picture6.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGray
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label117)
        Me.Panel5.Controls.Add(Me.ComboBox51)
        Me.Panel5.Controls.Add(Me.Text9)
        Me.Panel5.Controls.Add(Me.Text8)
        Me.Panel5.Controls.Add(Me.Text1)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Controls.Add(Me.Label22)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Controls.Add(Me.Text14)
        Me.Panel5.Controls.Add(Me.Text10)
        Me.Panel5.Controls.Add(Me.Text12)
        Me.Panel5.Controls.Add(Me.Text15)
        Me.Panel5.Controls.Add(Me.Text11)
        Me.Panel5.Controls.Add(Me.Text13)
        Me.Panel5.Location = New System.Drawing.Point(6, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(507, 435)
        Me.Panel5.TabIndex = 5
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.Transparent
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.Black
        Me.Label117.Location = New System.Drawing.Point(3, 33)
        Me.Label117.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(110, 13)
        Me.Label117.TabIndex = 156
        Me.Label117.Text = "Arrangement Type"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(409, 33)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 13)
        Me.Label27.TabIndex = 80
        Me.Label27.Text = "Columns "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(5, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 15)
        Me.Label22.TabIndex = 81
        Me.Label22.Text = "ARRANGEMENT"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(331, 33)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(38, 13)
        Me.Label26.TabIndex = 78
        Me.Label26.Text = "Rows"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(198, 33)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "No. of anchors"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(-1, 66)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(507, 319)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 142
        Me.PictureBox1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.Panel7)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 31)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(840, 553)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Materials and Reinforcement"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightGray
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label25)
        Me.Panel8.Controls.Add(Me.Label28)
        Me.Panel8.Controls.Add(Me.TextBox83)
        Me.Panel8.Controls.Add(Me.Label48)
        Me.Panel8.Controls.Add(Me.Label49)
        Me.Panel8.Controls.Add(Me.TextBox82)
        Me.Panel8.Controls.Add(Me.Label50)
        Me.Panel8.Controls.Add(Me.Label51)
        Me.Panel8.Controls.Add(Me.TextBox81)
        Me.Panel8.Controls.Add(Me.Label52)
        Me.Panel8.Controls.Add(Me.Label47)
        Me.Panel8.ForeColor = System.Drawing.Color.White
        Me.Panel8.Location = New System.Drawing.Point(6, 377)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(828, 171)
        Me.Panel8.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(585, 137)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 15)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "in Y-direction:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(731, 137)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 15)
        Me.Label28.TabIndex = 22
        Me.Label28.Text = "kips"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(584, 99)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(82, 15)
        Me.Label48.TabIndex = 20
        Me.Label48.Text = "in X-direction:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(732, 99)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 15)
        Me.Label49.TabIndex = 19
        Me.Label49.Text = "kips"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(21, 112)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(449, 45)
        Me.Label50.TabIndex = 17
        Me.Label50.Text = resources.GetString("Label50.Text")
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(731, 41)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(29, 15)
        Me.Label51.TabIndex = 16
        Me.Label51.Text = "kips"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(21, 38)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(503, 30)
        Me.Label52.TabIndex = 14
        Me.Label52.Text = "If anchor reinforcement for tension is provided in accordance with D.5.2.9 and Fig" & _
    ". RD.5.2.9," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "enter the design strength of anchor reinforcement (0.75Asfy)"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(9, 6)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(186, 15)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "ANCHOR REINFORCEMENT"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.ShearSupp)
        Me.Panel4.Controls.Add(Me.Label44)
        Me.Panel4.Controls.Add(Me.Combo5)
        Me.Panel4.Controls.Add(Me.Combo7)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.ForeColor = System.Drawing.Color.White
        Me.Panel4.Location = New System.Drawing.Point(6, 315)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(828, 56)
        Me.Panel4.TabIndex = 11
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(449, 19)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 15)
        Me.Label44.TabIndex = 15
        Me.Label44.Text = "Shear"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(599, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 15)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Edge"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(295, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 15)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Tension"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(9, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "SUPPLEMENTARY REINFORCEMENT"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.ComboBox3)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Text17)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Combo2)
        Me.Panel1.Controls.Add(Me.Text7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel1.Location = New System.Drawing.Point(6, 119)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(828, 74)
        Me.Panel1.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(474, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 31)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "fya"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(670, 36)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 15)
        Me.Label31.TabIndex = 136
        Me.Label31.Text = "Ductile"
        Me.Label31.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(25, 36)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Steel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(6, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 15)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "ANCHOR STEEL"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightGray
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label39)
        Me.Panel7.Controls.Add(Me.Label38)
        Me.Panel7.Controls.Add(Me.CheckBox72)
        Me.Panel7.Controls.Add(Me.CheckBox71)
        Me.Panel7.Controls.Add(Me.Label59)
        Me.Panel7.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel7.Location = New System.Drawing.Point(6, 199)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(828, 110)
        Me.Panel7.TabIndex = 6
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(35, 70)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(762, 30)
        Me.Label39.TabIndex = 130
        Me.Label39.Text = "The minimum thickness of steel attachments is greater of 3/8 in. and half the anch" & _
    "or diameter AND reinforcement is provided at the corners " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(for applying D.6.2.3)"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(35, 35)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(298, 15)
        Me.Label38.TabIndex = 129
        Me.Label38.Text = "Anchors are continuously welded to steel attachments"
        '
        'CheckBox72
        '
        Me.CheckBox72.AutoSize = True
        Me.CheckBox72.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox72.ForeColor = System.Drawing.Color.Black
        Me.CheckBox72.Location = New System.Drawing.Point(20, 70)
        Me.CheckBox72.Name = "CheckBox72"
        Me.CheckBox72.Size = New System.Drawing.Size(26, 19)
        Me.CheckBox72.TabIndex = 128
        Me.CheckBox72.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckBox72.UseVisualStyleBackColor = True
        '
        'CheckBox71
        '
        Me.CheckBox71.AutoSize = True
        Me.CheckBox71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox71.ForeColor = System.Drawing.Color.Black
        Me.CheckBox71.Location = New System.Drawing.Point(20, 35)
        Me.CheckBox71.Name = "CheckBox71"
        Me.CheckBox71.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox71.TabIndex = 127
        Me.CheckBox71.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(6, 8)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(117, 15)
        Me.Label59.TabIndex = 126
        Me.Label59.Text = "SHEAR LOADING"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label141)
        Me.Panel3.Controls.Add(Me.TextBox311)
        Me.Panel3.Controls.Add(Me.TextBox39)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.Combo10)
        Me.Panel3.Controls.Add(Me.Combo6)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.ComboBox2)
        Me.Panel3.Controls.Add(Me.Text6)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(828, 107)
        Me.Panel3.TabIndex = 4
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.Color.Transparent
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.ForeColor = System.Drawing.Color.Black
        Me.Label141.Location = New System.Drawing.Point(28, 77)
        Me.Label141.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(35, 13)
        Me.Label141.TabIndex = 136
        Me.Label141.Text = "Type"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(6, 8)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(81, 15)
        Me.Label34.TabIndex = 126
        Me.Label34.Text = "CONCRETE"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(657, 77)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 13)
        Me.Label16.TabIndex = 121
        Me.Label16.Text = "Grout pad"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(272, 77)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(163, 13)
        Me.Label30.TabIndex = 110
        Me.Label30.Text = "Cracked under service load"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage3.Controls.Add(Me.Panel10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 31)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(840, 553)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Load"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightGray
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.GroupBox101)
        Me.Panel10.Controls.Add(Me.TextBox1025)
        Me.Panel10.Controls.Add(Me.Label158)
        Me.Panel10.Controls.Add(Me.TextBox1026)
        Me.Panel10.Controls.Add(Me.Label160)
        Me.Panel10.Controls.Add(Me.TextBox1023)
        Me.Panel10.Controls.Add(Me.Label60)
        Me.Panel10.Controls.Add(Me.TextBox1024)
        Me.Panel10.Controls.Add(Me.Label157)
        Me.Panel10.Controls.Add(Me.TextBox1021)
        Me.Panel10.Controls.Add(Me.Label154)
        Me.Panel10.Controls.Add(Me.TextBox1022)
        Me.Panel10.Controls.Add(Me.TextBox1016)
        Me.Panel10.Controls.Add(Me.Label148)
        Me.Panel10.Controls.Add(Me.TextBox1017)
        Me.Panel10.Controls.Add(Me.Label150)
        Me.Panel10.Controls.Add(Me.TextBox1014)
        Me.Panel10.Controls.Add(Me.Label145)
        Me.Panel10.Controls.Add(Me.TextBox1015)
        Me.Panel10.Controls.Add(Me.Label147)
        Me.Panel10.Controls.Add(Me.TextBox1012)
        Me.Panel10.Controls.Add(Me.Label143)
        Me.Panel10.Controls.Add(Me.TextBox1013)
        Me.Panel10.Controls.Add(Me.Label68)
        Me.Panel10.Controls.Add(Me.Label69)
        Me.Panel10.Controls.Add(Me.Label53)
        Me.Panel10.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel10.Location = New System.Drawing.Point(6, 6)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(828, 542)
        Me.Panel10.TabIndex = 7
        '
        'GroupBox101
        '
        Me.GroupBox101.Controls.Add(Me.TextBox1018)
        Me.GroupBox101.Controls.Add(Me.TextBox1019)
        Me.GroupBox101.Controls.Add(Me.TextBox1020)
        Me.GroupBox101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox101.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox101.Location = New System.Drawing.Point(4, 246)
        Me.GroupBox101.Name = "GroupBox101"
        Me.GroupBox101.Size = New System.Drawing.Size(820, 63)
        Me.GroupBox101.TabIndex = 195
        Me.GroupBox101.TabStop = False
        Me.GroupBox101.Text = "Sustained loads. For adhesive anchors only, See D.4.1.2"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.ForeColor = System.Drawing.Color.Black
        Me.Label158.Location = New System.Drawing.Point(540, 488)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(137, 13)
        Me.Label158.TabIndex = 193
        Me.Label158.Text = "seismic percentage (%)"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.Color.Black
        Me.Label160.Location = New System.Drawing.Point(3, 488)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(309, 15)
        Me.Label160.TabIndex = 190
        Me.Label160.Text = "Torsion (kips-in.)  - Couterclockwise is positive:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(540, 420)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(137, 13)
        Me.Label60.TabIndex = 188
        Me.Label60.Text = "seismic percentage (%)"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.Black
        Me.Label157.Location = New System.Drawing.Point(3, 420)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(347, 15)
        Me.Label157.TabIndex = 185
        Me.Label157.Text = "Shear in Y-direction (kips)  - Top direction is positive:"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Black
        Me.Label154.Location = New System.Drawing.Point(540, 351)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(137, 13)
        Me.Label154.TabIndex = 183
        Me.Label154.Text = "seismic percentage (%)"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.Black
        Me.Label148.Location = New System.Drawing.Point(540, 201)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(137, 13)
        Me.Label148.TabIndex = 173
        Me.Label148.Text = "seismic percentage (%)"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.Black
        Me.Label150.Location = New System.Drawing.Point(3, 174)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(646, 15)
        Me.Label150.TabIndex = 170
        Me.Label150.Text = "Moment about Y-axis (kips-in.) - Positive moment causes compression at the right " & _
    "edge of the plate:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.Black
        Me.Label145.Location = New System.Drawing.Point(540, 120)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(137, 13)
        Me.Label145.TabIndex = 168
        Me.Label145.Text = "seismic percentage (%)"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.Black
        Me.Label147.Location = New System.Drawing.Point(3, 94)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(638, 15)
        Me.Label147.TabIndex = 165
        Me.Label147.Text = "Moment about X-axis (kips-in.) - Positive moment causes compression at the top ed" & _
    "ge of the plate:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.ForeColor = System.Drawing.Color.Black
        Me.Label143.Location = New System.Drawing.Point(540, 37)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(137, 13)
        Me.Label143.TabIndex = 163
        Me.Label143.Text = "seismic percentage (%)"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(3, 351)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(358, 15)
        Me.Label68.TabIndex = 144
        Me.Label68.Text = "Shear in X-direction (kips)  - Right direction is positive:"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(3, 37)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(254, 15)
        Me.Label69.TabIndex = 143
        Me.Label69.Text = "Axial Force (kips) - Tension is positive:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Blue
        Me.Label53.Location = New System.Drawing.Point(6, 8)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(194, 15)
        Me.Label53.TabIndex = 126
        Me.Label53.Text = "FROM LOAD COMBINATIONS"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage5.Controls.Add(Me.Panel14)
        Me.TabPage5.Controls.Add(Me.Panel13)
        Me.TabPage5.Controls.Add(Me.Panel12)
        Me.TabPage5.Location = New System.Drawing.Point(4, 31)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(840, 553)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Post-installed Anchors"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.LightGray
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label37)
        Me.Panel14.Controls.Add(Me.Label36)
        Me.Panel14.Controls.Add(Me.Label35)
        Me.Panel14.Controls.Add(Me.TextBox142)
        Me.Panel14.Controls.Add(Me.RadioButton146)
        Me.Panel14.Controls.Add(Me.Label113)
        Me.Panel14.Controls.Add(Me.RadioButton145)
        Me.Panel14.Controls.Add(Me.RadioButton144)
        Me.Panel14.Controls.Add(Me.Label83)
        Me.Panel14.Controls.Add(Me.TextBox141)
        Me.Panel14.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel14.Location = New System.Drawing.Point(6, 363)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(828, 185)
        Me.Panel14.TabIndex = 9
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(35, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(542, 16)
        Me.Label37.TabIndex = 139
        Me.Label37.Text = "Indoor installation, dry concrete at the time of installation, peak in-service tem" & _
    "erature = 110F"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(35, 150)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(326, 16)
        Me.Label36.TabIndex = 138
        Me.Label36.Text = "Custom (from tests done in accordance with ACI 355.4)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(35, 90)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(638, 16)
        Me.Label35.TabIndex = 137
        Me.Label35.Text = "Outdoor installation, dry/fully saturated concrete at the time of installation, p" & _
    "eak in-service temerature = 175F"
        '
        'TextBox142
        '
        Me.TextBox142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox142.Location = New System.Drawing.Point(595, 150)
        Me.TextBox142.Name = "TextBox142"
        Me.TextBox142.Size = New System.Drawing.Size(58, 21)
        Me.TextBox142.TabIndex = 136
        '
        'RadioButton146
        '
        Me.RadioButton146.AutoSize = True
        Me.RadioButton146.Enabled = False
        Me.RadioButton146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton146.ForeColor = System.Drawing.Color.Black
        Me.RadioButton146.Location = New System.Drawing.Point(20, 150)
        Me.RadioButton146.Name = "RadioButton146"
        Me.RadioButton146.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton146.TabIndex = 130
        Me.RadioButton146.UseVisualStyleBackColor = True
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.Black
        Me.Label113.Location = New System.Drawing.Point(6, 30)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(675, 48)
        Me.Label113.TabIndex = 129
        Me.Label113.Text = resources.GetString("Label113.Text")
        '
        'RadioButton145
        '
        Me.RadioButton145.AutoSize = True
        Me.RadioButton145.Enabled = False
        Me.RadioButton145.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton145.ForeColor = System.Drawing.Color.Black
        Me.RadioButton145.Location = New System.Drawing.Point(20, 120)
        Me.RadioButton145.Name = "RadioButton145"
        Me.RadioButton145.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton145.TabIndex = 128
        Me.RadioButton145.UseVisualStyleBackColor = True
        '
        'RadioButton144
        '
        Me.RadioButton144.AutoSize = True
        Me.RadioButton144.Checked = True
        Me.RadioButton144.Enabled = False
        Me.RadioButton144.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton144.ForeColor = System.Drawing.Color.Black
        Me.RadioButton144.Location = New System.Drawing.Point(20, 90)
        Me.RadioButton144.Name = "RadioButton144"
        Me.RadioButton144.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton144.TabIndex = 127
        Me.RadioButton144.TabStop = True
        Me.RadioButton144.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Blue
        Me.Label83.Location = New System.Drawing.Point(3, 8)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(256, 15)
        Me.Label83.TabIndex = 126
        Me.Label83.Text = "ADHESIVE ANCHOR BOND STRENGTH"
        '
        'TextBox141
        '
        Me.TextBox141.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox141.Location = New System.Drawing.Point(465, 150)
        Me.TextBox141.Name = "TextBox141"
        Me.TextBox141.Size = New System.Drawing.Size(58, 21)
        Me.TextBox141.TabIndex = 133
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.LightGray
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Controls.Add(Me.TextBox139)
        Me.Panel13.Controls.Add(Me.Label20)
        Me.Panel13.Controls.Add(Me.Label19)
        Me.Panel13.Controls.Add(Me.CheckBox132)
        Me.Panel13.Controls.Add(Me.Label93)
        Me.Panel13.Controls.Add(Me.Label94)
        Me.Panel13.Controls.Add(Me.Label95)
        Me.Panel13.Controls.Add(Me.Label96)
        Me.Panel13.Controls.Add(Me.Label97)
        Me.Panel13.Controls.Add(Me.Label98)
        Me.Panel13.Controls.Add(Me.Label99)
        Me.Panel13.Controls.Add(Me.Label101)
        Me.Panel13.Controls.Add(Me.Label102)
        Me.Panel13.Controls.Add(Me.CheckBox131)
        Me.Panel13.Controls.Add(Me.Label103)
        Me.Panel13.Controls.Add(Me.TextBox138)
        Me.Panel13.Controls.Add(Me.Label104)
        Me.Panel13.Controls.Add(Me.TextBox136)
        Me.Panel13.Controls.Add(Me.Label106)
        Me.Panel13.Controls.Add(Me.TextBox137)
        Me.Panel13.Controls.Add(Me.Label107)
        Me.Panel13.Controls.Add(Me.TextBox135)
        Me.Panel13.Controls.Add(Me.Label108)
        Me.Panel13.Controls.Add(Me.TextBox134)
        Me.Panel13.Controls.Add(Me.Label82)
        Me.Panel13.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel13.Location = New System.Drawing.Point(6, 115)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(828, 242)
        Me.Panel13.TabIndex = 8
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Navy
        Me.Label43.Location = New System.Drawing.Point(596, 100)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(13, 15)
        Me.Label43.TabIndex = 161
        Me.Label43.Text = "*"
        '
        'TextBox139
        '
        Me.TextBox139.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox139.Location = New System.Drawing.Point(548, 103)
        Me.TextBox139.Name = "TextBox139"
        Me.TextBox139.Size = New System.Drawing.Size(42, 21)
        Me.TextBox139.TabIndex = 160
        Me.TextBox139.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(30, 170)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(678, 16)
        Me.Label20.TabIndex = 159
        Me.Label20.Text = "Torque-controlled expansion anchor with a distance sleeve seprated from expansion" & _
    " sleeve (see ACI 318 D.6.2.2)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(30, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(352, 16)
        Me.Label19.TabIndex = 158
        Me.Label19.Text = "Qualified for use in cracked concrete  (see ACI 318 D.5.2.6)"
        '
        'CheckBox132
        '
        Me.CheckBox132.AutoSize = True
        Me.CheckBox132.Enabled = False
        Me.CheckBox132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox132.ForeColor = System.Drawing.Color.Black
        Me.CheckBox132.Location = New System.Drawing.Point(15, 170)
        Me.CheckBox132.Name = "CheckBox132"
        Me.CheckBox132.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox132.TabIndex = 157
        Me.CheckBox132.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckBox132.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Crimson
        Me.Label93.Location = New System.Drawing.Point(21, 217)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(569, 16)
        Me.Label93.TabIndex = 156
        Me.Label93.Text = "If left blank, anchor pullout will be assumed not to govern. Does not apply for ad" & _
    "hesive anchors. "
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.Crimson
        Me.Label94.Location = New System.Drawing.Point(6, 217)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(19, 15)
        Me.Label94.TabIndex = 155
        Me.Label94.Text = "**"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label95.Location = New System.Drawing.Point(17, 199)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(304, 16)
        Me.Label95.TabIndex = 154
        Me.Label95.Text = "If left blank, values will be determined from ACI 318"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.Navy
        Me.Label96.Location = New System.Drawing.Point(7, 199)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(13, 15)
        Me.Label96.TabIndex = 153
        Me.Label96.Text = "*"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.Crimson
        Me.Label97.Location = New System.Drawing.Point(645, 62)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(19, 15)
        Me.Label97.TabIndex = 152
        Me.Label97.Text = "**"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.Navy
        Me.Label98.Location = New System.Drawing.Point(237, 100)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(13, 15)
        Me.Label98.TabIndex = 151
        Me.Label98.Text = "*"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Navy
        Me.Label99.Location = New System.Drawing.Point(190, 62)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(13, 15)
        Me.Label99.TabIndex = 150
        Me.Label99.Text = "*"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Navy
        Me.Label101.Location = New System.Drawing.Point(596, 31)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(13, 15)
        Me.Label101.TabIndex = 149
        Me.Label101.Text = "*"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.Navy
        Me.Label102.Location = New System.Drawing.Point(190, 32)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(13, 15)
        Me.Label102.TabIndex = 148
        Me.Label102.Text = "*"
        '
        'CheckBox131
        '
        Me.CheckBox131.AutoSize = True
        Me.CheckBox131.Enabled = False
        Me.CheckBox131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox131.ForeColor = System.Drawing.Color.Black
        Me.CheckBox131.Location = New System.Drawing.Point(15, 140)
        Me.CheckBox131.Name = "CheckBox131"
        Me.CheckBox131.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox131.TabIndex = 147
        Me.CheckBox131.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Black
        Me.Label103.Location = New System.Drawing.Point(202, 103)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(179, 16)
        Me.Label103.TabIndex = 146
        Me.Label103.Text = "kips  ......(see ACI 318 D.6.1.2)"
        '
        'TextBox138
        '
        Me.TextBox138.Enabled = False
        Me.TextBox138.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox138.Location = New System.Drawing.Point(147, 100)
        Me.TextBox138.Name = "TextBox138"
        Me.TextBox138.Size = New System.Drawing.Size(37, 21)
        Me.TextBox138.TabIndex = 145
        Me.TextBox138.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Black
        Me.Label104.Location = New System.Drawing.Point(615, 70)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(179, 16)
        Me.Label104.TabIndex = 142
        Me.Label104.Text = "kips  ......(see ACI 318 D.5.3.1)"
        '
        'TextBox136
        '
        Me.TextBox136.Enabled = False
        Me.TextBox136.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox136.Location = New System.Drawing.Point(548, 70)
        Me.TextBox136.Name = "TextBox136"
        Me.TextBox136.Size = New System.Drawing.Size(42, 21)
        Me.TextBox136.TabIndex = 141
        Me.TextBox136.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(202, 73)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(148, 16)
        Me.Label106.TabIndex = 138
        Me.Label106.Text = "......(see ACI 318 D.5.2.7)"
        '
        'TextBox137
        '
        Me.TextBox137.Enabled = False
        Me.TextBox137.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox137.Location = New System.Drawing.Point(147, 70)
        Me.TextBox137.Name = "TextBox137"
        Me.TextBox137.Size = New System.Drawing.Size(37, 21)
        Me.TextBox137.TabIndex = 137
        Me.TextBox137.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Black
        Me.Label107.Location = New System.Drawing.Point(615, 35)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(148, 16)
        Me.Label107.TabIndex = 134
        Me.Label107.Text = "......(see ACI 318 D.5.2.6)"
        '
        'TextBox135
        '
        Me.TextBox135.Enabled = False
        Me.TextBox135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox135.Location = New System.Drawing.Point(548, 31)
        Me.TextBox135.Name = "TextBox135"
        Me.TextBox135.Size = New System.Drawing.Size(42, 21)
        Me.TextBox135.TabIndex = 133
        Me.TextBox135.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.Black
        Me.Label108.Location = New System.Drawing.Point(202, 37)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(148, 16)
        Me.Label108.TabIndex = 130
        Me.Label108.Text = "......(see ACI 318 D.5.2.2)"
        '
        'TextBox134
        '
        Me.TextBox134.Enabled = False
        Me.TextBox134.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox134.Location = New System.Drawing.Point(147, 32)
        Me.TextBox134.Name = "TextBox134"
        Me.TextBox134.Size = New System.Drawing.Size(37, 21)
        Me.TextBox134.TabIndex = 129
        Me.TextBox134.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Blue
        Me.Label82.Location = New System.Drawing.Point(6, 8)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(274, 15)
        Me.Label82.TabIndex = 126
        Me.Label82.Text = "POST-INSTALLED ANCHOR PROPERTIES"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.LightGray
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label18)
        Me.Panel12.Controls.Add(Me.Label17)
        Me.Panel12.Controls.Add(Me.Label14)
        Me.Panel12.Controls.Add(Me.RadioButton123)
        Me.Panel12.Controls.Add(Me.RadioButton122)
        Me.Panel12.Controls.Add(Me.RadioButton121)
        Me.Panel12.Controls.Add(Me.Label81)
        Me.Panel12.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel12.Location = New System.Drawing.Point(6, 6)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(828, 103)
        Me.Panel12.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(25, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(367, 16)
        Me.Label18.TabIndex = 132
        Me.Label18.Text = "Category 3 (high sensitivity to installation and lower reliability)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(25, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(406, 16)
        Me.Label17.TabIndex = 131
        Me.Label17.Text = "Category 2 (medium sensitivity to installation and medium reliability)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(25, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(355, 16)
        Me.Label14.TabIndex = 130
        Me.Label14.Text = "Category 1 (low sensitivity to installation and high reliability)"
        '
        'RadioButton123
        '
        Me.RadioButton123.AutoSize = True
        Me.RadioButton123.Enabled = False
        Me.RadioButton123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton123.ForeColor = System.Drawing.Color.Black
        Me.RadioButton123.Location = New System.Drawing.Point(10, 80)
        Me.RadioButton123.Name = "RadioButton123"
        Me.RadioButton123.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton123.TabIndex = 129
        Me.RadioButton123.UseVisualStyleBackColor = True
        '
        'RadioButton122
        '
        Me.RadioButton122.AutoSize = True
        Me.RadioButton122.Enabled = False
        Me.RadioButton122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton122.ForeColor = System.Drawing.Color.Black
        Me.RadioButton122.Location = New System.Drawing.Point(10, 55)
        Me.RadioButton122.Name = "RadioButton122"
        Me.RadioButton122.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton122.TabIndex = 128
        Me.RadioButton122.UseVisualStyleBackColor = True
        '
        'RadioButton121
        '
        Me.RadioButton121.AutoSize = True
        Me.RadioButton121.Checked = True
        Me.RadioButton121.Enabled = False
        Me.RadioButton121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton121.ForeColor = System.Drawing.Color.Black
        Me.RadioButton121.Location = New System.Drawing.Point(10, 30)
        Me.RadioButton121.Name = "RadioButton121"
        Me.RadioButton121.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton121.TabIndex = 127
        Me.RadioButton121.TabStop = True
        Me.RadioButton121.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Blue
        Me.Label81.Location = New System.Drawing.Point(6, 8)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(259, 15)
        Me.Label81.TabIndex = 126
        Me.Label81.Text = "POST-INSTALLED ANCHOR CATEGORY"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage6.Controls.Add(Me.Panel11)
        Me.TabPage6.Controls.Add(Me.Panel9)
        Me.TabPage6.Controls.Add(Me.Panel2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 31)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(840, 553)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Miscellaneous"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.LightGray
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.GroupBox111)
        Me.Panel11.Controls.Add(Me.GroupBox112)
        Me.Panel11.Controls.Add(Me.Label75)
        Me.Panel11.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Panel11.Location = New System.Drawing.Point(6, 102)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(828, 217)
        Me.Panel11.TabIndex = 9
        '
        'GroupBox111
        '
        Me.GroupBox111.Controls.Add(Me.Label42)
        Me.GroupBox111.Controls.Add(Me.Label41)
        Me.GroupBox111.Controls.Add(Me.Label40)
        Me.GroupBox111.Controls.Add(Me.Label77)
        Me.GroupBox111.Controls.Add(Me.TextBox119)
        Me.GroupBox111.Controls.Add(Me.TextBox117)
        Me.GroupBox111.Controls.Add(Me.Label78)
        Me.GroupBox111.Controls.Add(Me.TextBox118)
        Me.GroupBox111.Controls.Add(Me.Label54)
        Me.GroupBox111.Controls.Add(Me.Label111)
        Me.GroupBox111.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox111.Location = New System.Drawing.Point(3, 36)
        Me.GroupBox111.Name = "GroupBox111"
        Me.GroupBox111.Size = New System.Drawing.Size(819, 95)
        Me.GroupBox111.TabIndex = 138
        Me.GroupBox111.TabStop = False
        Me.GroupBox111.Text = "Maximum load that can be transmitted to the anchors by the attachment (kips)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(759, 63)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(30, 13)
        Me.Label42.TabIndex = 144
        Me.Label42.Text = "kips"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(479, 63)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(30, 13)
        Me.Label41.TabIndex = 143
        Me.Label41.Text = "kips"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(179, 63)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(30, 13)
        Me.Label40.TabIndex = 142
        Me.Label40.Text = "kips"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(546, 63)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(130, 13)
        Me.Label77.TabIndex = 139
        Me.Label77.Text = "Shear in Y-direction ="
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(267, 63)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(130, 13)
        Me.Label78.TabIndex = 136
        Me.Label78.Text = "Shear in X-direction ="
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(35, 63)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(63, 13)
        Me.Label54.TabIndex = 134
        Me.Label54.Text = "Tension ="
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Location = New System.Drawing.Point(6, 27)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(643, 13)
        Me.Label111.TabIndex = 127
        Me.Label111.Text = " - Per ACI 318-11 Sections D.3.3.4.3(b) and D.3.3.4.3(c) for tension, and D.3.3.5." & _
    "3(a) and D.3.3.5.3(b) for shear"
        '
        'GroupBox112
        '
        Me.GroupBox112.Controls.Add(Me.Label1119)
        Me.GroupBox112.Controls.Add(Me.Label79)
        Me.GroupBox112.Controls.Add(Me.TextBox1110)
        Me.GroupBox112.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox112.Location = New System.Drawing.Point(3, 140)
        Me.GroupBox112.Name = "GroupBox112"
        Me.GroupBox112.Size = New System.Drawing.Size(819, 64)
        Me.GroupBox112.TabIndex = 137
        Me.GroupBox112.TabStop = False
        Me.GroupBox112.Text = "Overstrength factor"
        '
        'Label1119
        '
        Me.Label1119.AutoSize = True
        Me.Label1119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1119.ForeColor = System.Drawing.Color.Black
        Me.Label1119.Location = New System.Drawing.Point(6, 31)
        Me.Label1119.Name = "Label1119"
        Me.Label1119.Size = New System.Drawing.Size(449, 13)
        Me.Label1119.TabIndex = 128
        Me.Label1119.Text = " - Per ACI 318-11 Sections D.3.3.4.3(d) for tension, and D.3.3.5.3(c) for shear"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(506, 31)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(194, 13)
        Me.Label79.TabIndex = 136
        Me.Label79.Text = "Structural Overstrength Factor = "
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(6, 8)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(227, 16)
        Me.Label75.TabIndex = 126
        Me.Label75.Text = "CHECK FOR BRITTLE FAILURE"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightGray
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Combo91)
        Me.Panel9.Controls.Add(Me.Label29)
        Me.Panel9.Controls.Add(Me.Combo93)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.Combo92)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.Label32)
        Me.Panel9.ForeColor = System.Drawing.Color.White
        Me.Panel9.Location = New System.Drawing.Point(6, 6)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(828, 90)
        Me.Panel9.TabIndex = 7
        '
        'Combo91
        '
        Me.Combo91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo91.FormattingEnabled = True
        Me.Combo91.Items.AddRange(New Object() {"C or higher", "B"})
        Me.Combo91.Location = New System.Drawing.Point(178, 40)
        Me.Combo91.Name = "Combo91"
        Me.Combo91.Size = New System.Drawing.Size(99, 21)
        Me.Combo91.TabIndex = 115
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(8, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(167, 15)
        Me.Label29.TabIndex = 120
        Me.Label29.Text = "Seismic Design Category"
        '
        'Combo93
        '
        Me.Combo93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo93.FormattingEnabled = True
        Me.Combo93.Items.AddRange(New Object() {"ACI 318 Section 9.2", "ACI 318 Appendix C"})
        Me.Combo93.Location = New System.Drawing.Point(678, 40)
        Me.Combo93.Name = "Combo93"
        Me.Combo93.Size = New System.Drawing.Size(142, 21)
        Me.Combo93.TabIndex = 117
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(519, 43)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(157, 15)
        Me.Label11.TabIndex = 119
        Me.Label11.Text = "Load Combination from"
        '
        'Combo92
        '
        Me.Combo92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo92.FormattingEnabled = True
        Me.Combo92.Items.AddRange(New Object() {"ACI 318-05", "ACI 318-08", "ACI 318-11", "ACI 318-14"})
        Me.Combo92.Location = New System.Drawing.Point(388, 40)
        Me.Combo92.Name = "Combo92"
        Me.Combo92.Size = New System.Drawing.Size(101, 21)
        Me.Combo92.TabIndex = 116
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(310, 43)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 118
        Me.Label12.Text = "Code used"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(9, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(166, 16)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "CODE PREFERENCES"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tb96)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.tb95)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.tb93)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.tb92)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.tb91)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.ForeColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(6, 326)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(828, 222)
        Me.Panel2.TabIndex = 6
        '
        'tb96
        '
        Me.tb96.BackColor = System.Drawing.Color.White
        Me.tb96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb96.Location = New System.Drawing.Point(81, 117)
        Me.tb96.MaxLength = 200
        Me.tb96.Name = "tb96"
        Me.tb96.Size = New System.Drawing.Size(735, 21)
        Me.tb96.TabIndex = 18
        Me.tb96.Text = " "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 15)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Company"
        '
        'tb95
        '
        Me.tb95.BackColor = System.Drawing.Color.White
        Me.tb95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb95.Location = New System.Drawing.Point(81, 42)
        Me.tb95.MaxLength = 200
        Me.tb95.Name = "tb95"
        Me.tb95.Size = New System.Drawing.Size(735, 21)
        Me.tb95.TabIndex = 17
        Me.tb95.Text = " "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 15)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Project Title"
        '
        'tb93
        '
        Me.tb93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb93.Location = New System.Drawing.Point(81, 191)
        Me.tb93.MaxLength = 60
        Me.tb93.Name = "tb93"
        Me.tb93.Size = New System.Drawing.Size(735, 21)
        Me.tb93.TabIndex = 15
        Me.tb93.Text = " "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Email"
        '
        'tb92
        '
        Me.tb92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb92.Location = New System.Drawing.Point(81, 154)
        Me.tb92.MaxLength = 20
        Me.tb92.Name = "tb92"
        Me.tb92.Size = New System.Drawing.Size(735, 21)
        Me.tb92.TabIndex = 14
        Me.tb92.Text = " "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 15)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Phone"
        '
        'tb91
        '
        Me.tb91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb91.Location = New System.Drawing.Point(81, 80)
        Me.tb91.MaxLength = 100
        Me.tb91.Name = "tb91"
        Me.tb91.Size = New System.Drawing.Size(735, 21)
        Me.tb91.TabIndex = 12
        Me.tb91.Text = " "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 15)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Prepared by"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(9, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(186, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "PROJECT INFORMATION"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(848, 615)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label100)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(864, 654)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quick Anchor v3"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.GroupBox151.ResumeLayout(False)
        Me.GroupBox151.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.GroupBox101.ResumeLayout(False)
        Me.GroupBox101.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.GroupBox111.ResumeLayout(False)
        Me.GroupBox111.PerformLayout()
        Me.GroupBox112.ResumeLayout(False)
        Me.GroupBox112.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
