Partial Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RPMlim_kurve))
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown_EM2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_EM1 = New System.Windows.Forms.NumericUpDown
        Me.Label_EM2 = New System.Windows.Forms.Label
        Me.Label_EM1 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.NumericUpDown13 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown14 = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.RadioButton_EM1 = New System.Windows.Forms.RadioButton
        Me.RadioButton_EM2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_EM5 = New System.Windows.Forms.RadioButton
        Me.RadioButton_EM10 = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label_EM3 = New System.Windows.Forms.Label
        Me.NumericUpDown_EM3 = New System.Windows.Forms.NumericUpDown
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.NumericUpDown12 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.NumericUpDown15 = New System.Windows.Forms.NumericUpDown
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.NumericUpDown_EE1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_EE2 = New System.Windows.Forms.NumericUpDown
        Me.Label_EE3 = New System.Windows.Forms.Label
        Me.Label_EE2 = New System.Windows.Forms.Label
        Me.NumericUpDown_EE3 = New System.Windows.Forms.NumericUpDown
        Me.Label_EE1 = New System.Windows.Forms.Label
        Me.RadioButton_EE1 = New System.Windows.Forms.RadioButton
        Me.RadioButton_EE10 = New System.Windows.Forms.RadioButton
        Me.RadioButton_EE2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_EE5 = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.NumericUpDown_ES1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_ES2 = New System.Windows.Forms.NumericUpDown
        Me.Label_ES3 = New System.Windows.Forms.Label
        Me.Label_ES2 = New System.Windows.Forms.Label
        Me.NumericUpDown_ES3 = New System.Windows.Forms.NumericUpDown
        Me.Label_ES1 = New System.Windows.Forms.Label
        Me.RadioButton_ES1 = New System.Windows.Forms.RadioButton
        Me.RadioButton_ES10 = New System.Windows.Forms.RadioButton
        Me.RadioButton_ES2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_ES5 = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label_PM1 = New System.Windows.Forms.Label
        Me.RadioButton_PM10 = New System.Windows.Forms.RadioButton
        Me.NumericUpDown_PM1 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_PM5 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PM2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PM1 = New System.Windows.Forms.RadioButton
        Me.NumericUpDown_PM3 = New System.Windows.Forms.NumericUpDown
        Me.Label_PM3 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label_PE1 = New System.Windows.Forms.Label
        Me.RadioButton_PE10 = New System.Windows.Forms.RadioButton
        Me.NumericUpDown_PE1 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_PE5 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PE2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PE1 = New System.Windows.Forms.RadioButton
        Me.NumericUpDown_PE3 = New System.Windows.Forms.NumericUpDown
        Me.Label_PE3 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label_PS1 = New System.Windows.Forms.Label
        Me.NumericUpDown_PS1 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_PS10 = New System.Windows.Forms.RadioButton
        Me.Label_PS3 = New System.Windows.Forms.Label
        Me.NumericUpDown_PS3 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_PS5 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PS1 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PS2 = New System.Windows.Forms.RadioButton
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label_PVM1 = New System.Windows.Forms.Label
        Me.NumericUpDown_PVM1 = New System.Windows.Forms.NumericUpDown
        Me.Label_PVM3 = New System.Windows.Forms.Label
        Me.RadioButton_PVM10 = New System.Windows.Forms.RadioButton
        Me.NumericUpDown_PVM3 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_PVM1 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PVM2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PVM5 = New System.Windows.Forms.RadioButton
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Label_PVE1 = New System.Windows.Forms.Label
        Me.NumericUpDown_PVE1 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_PVE5 = New System.Windows.Forms.RadioButton
        Me.Label_PVE3 = New System.Windows.Forms.Label
        Me.RadioButton_PVE2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PVE10 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PVE1 = New System.Windows.Forms.RadioButton
        Me.NumericUpDown_PVE3 = New System.Windows.Forms.NumericUpDown
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.Label_PVS1 = New System.Windows.Forms.Label
        Me.NumericUpDown_PVS1 = New System.Windows.Forms.NumericUpDown
        Me.RadioButton_PVS5 = New System.Windows.Forms.RadioButton
        Me.Label_PVS3 = New System.Windows.Forms.Label
        Me.RadioButton_PVS2 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PVS10 = New System.Windows.Forms.RadioButton
        Me.RadioButton_PVS1 = New System.Windows.Forms.RadioButton
        Me.NumericUpDown_PVS3 = New System.Windows.Forms.NumericUpDown
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label50 = New System.Windows.Forms.Label
        Me.NumericUpDown28 = New System.Windows.Forms.NumericUpDown
        Me.Label51 = New System.Windows.Forms.Label
        Me.NumericUpDown29 = New System.Windows.Forms.NumericUpDown
        Me.Label52 = New System.Windows.Forms.Label
        Me.NumericUpDown30 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.zg2 = New ZedGraph.ZedGraphControl
        Me.zg1 = New ZedGraph.ZedGraphControl
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown
        Me.EnableItemComboBox1 = New WelbeDor.EnableItemComboBox
        Me.Label11 = New System.Windows.Forms.Label
        CType(Me.NumericUpDown_EM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_EM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_EM3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown_EE1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_EE2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_EE3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.NumericUpDown_ES1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ES2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ES3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.NumericUpDown_PM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PM3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.NumericUpDown_PE1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PE3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.NumericUpDown_PS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PS3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.NumericUpDown_PVM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PVM3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.NumericUpDown_PVE1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PVE3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.NumericUpDown_PVS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PVS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_EM2
        '
        resources.ApplyResources(Me.NumericUpDown_EM2, "NumericUpDown_EM2")
        Me.NumericUpDown_EM2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_EM2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown_EM2.Name = "NumericUpDown_EM2"
        '
        'NumericUpDown_EM1
        '
        resources.ApplyResources(Me.NumericUpDown_EM1, "NumericUpDown_EM1")
        Me.NumericUpDown_EM1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_EM1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_EM1.Name = "NumericUpDown_EM1"
        Me.NumericUpDown_EM1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label_EM2
        '
        resources.ApplyResources(Me.Label_EM2, "Label_EM2")
        Me.Label_EM2.Name = "Label_EM2"
        '
        'Label_EM1
        '
        resources.ApplyResources(Me.Label_EM1, "Label_EM1")
        Me.Label_EM1.Name = "Label_EM1"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'NumericUpDown13
        '
        resources.ApplyResources(Me.NumericUpDown13, "NumericUpDown13")
        Me.NumericUpDown13.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown13.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'NumericUpDown14
        '
        resources.ApplyResources(Me.NumericUpDown14, "NumericUpDown14")
        Me.NumericUpDown14.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.NumericUpDown14.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'RadioButton_EM1
        '
        resources.ApplyResources(Me.RadioButton_EM1, "RadioButton_EM1")
        Me.RadioButton_EM1.Name = "RadioButton_EM1"
        Me.RadioButton_EM1.UseVisualStyleBackColor = True
        '
        'RadioButton_EM2
        '
        resources.ApplyResources(Me.RadioButton_EM2, "RadioButton_EM2")
        Me.RadioButton_EM2.Name = "RadioButton_EM2"
        Me.RadioButton_EM2.UseVisualStyleBackColor = True
        '
        'RadioButton_EM5
        '
        resources.ApplyResources(Me.RadioButton_EM5, "RadioButton_EM5")
        Me.RadioButton_EM5.Name = "RadioButton_EM5"
        Me.RadioButton_EM5.UseVisualStyleBackColor = True
        '
        'RadioButton_EM10
        '
        resources.ApplyResources(Me.RadioButton_EM10, "RadioButton_EM10")
        Me.RadioButton_EM10.Checked = True
        Me.RadioButton_EM10.Name = "RadioButton_EM10"
        Me.RadioButton_EM10.TabStop = True
        Me.RadioButton_EM10.UseVisualStyleBackColor = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'Label_EM3
        '
        resources.ApplyResources(Me.Label_EM3, "Label_EM3")
        Me.Label_EM3.Name = "Label_EM3"
        '
        'NumericUpDown_EM3
        '
        resources.ApplyResources(Me.NumericUpDown_EM3, "NumericUpDown_EM3")
        Me.NumericUpDown_EM3.Name = "NumericUpDown_EM3"
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        resources.ApplyResources(Me.CheckBox6, "CheckBox6")
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        resources.ApplyResources(Me.CheckBox7, "CheckBox7")
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'NumericUpDown12
        '
        resources.ApplyResources(Me.NumericUpDown12, "NumericUpDown12")
        Me.NumericUpDown12.DecimalPlaces = 6
        Me.NumericUpDown12.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NumericUpDown12.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown12.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.NumericUpDown12.Value = New Decimal(New Integer() {2, 0, 0, 327680})
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'NumericUpDown15
        '
        resources.ApplyResources(Me.NumericUpDown15, "NumericUpDown15")
        Me.NumericUpDown15.DecimalPlaces = 3
        Me.NumericUpDown15.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown15.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown15.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown15.Value = New Decimal(New Integer() {4, 0, 0, 196608})
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Tag = "1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.NumericUpDown_EM1)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_EM2)
        Me.TabPage2.Controls.Add(Me.Label_EM2)
        Me.TabPage2.Controls.Add(Me.Label_EM1)
        Me.TabPage2.Controls.Add(Me.RadioButton_EM10)
        Me.TabPage2.Controls.Add(Me.RadioButton_EM5)
        Me.TabPage2.Controls.Add(Me.RadioButton_EM2)
        Me.TabPage2.Controls.Add(Me.RadioButton_EM1)
        Me.TabPage2.Controls.Add(Me.NumericUpDown_EM3)
        Me.TabPage2.Controls.Add(Me.Label_EM3)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Tag = "2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.AllowDrop = True
        Me.TabPage3.Controls.Add(Me.NumericUpDown_EE1)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_EE2)
        Me.TabPage3.Controls.Add(Me.Label_EE3)
        Me.TabPage3.Controls.Add(Me.Label_EE2)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_EE3)
        Me.TabPage3.Controls.Add(Me.Label_EE1)
        Me.TabPage3.Controls.Add(Me.RadioButton_EE1)
        Me.TabPage3.Controls.Add(Me.RadioButton_EE10)
        Me.TabPage3.Controls.Add(Me.RadioButton_EE2)
        Me.TabPage3.Controls.Add(Me.RadioButton_EE5)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Tag = "3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'NumericUpDown_EE1
        '
        resources.ApplyResources(Me.NumericUpDown_EE1, "NumericUpDown_EE1")
        Me.NumericUpDown_EE1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_EE1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_EE1.Name = "NumericUpDown_EE1"
        Me.NumericUpDown_EE1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NumericUpDown_EE2
        '
        resources.ApplyResources(Me.NumericUpDown_EE2, "NumericUpDown_EE2")
        Me.NumericUpDown_EE2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_EE2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown_EE2.Name = "NumericUpDown_EE2"
        '
        'Label_EE3
        '
        resources.ApplyResources(Me.Label_EE3, "Label_EE3")
        Me.Label_EE3.Name = "Label_EE3"
        '
        'Label_EE2
        '
        resources.ApplyResources(Me.Label_EE2, "Label_EE2")
        Me.Label_EE2.Name = "Label_EE2"
        '
        'NumericUpDown_EE3
        '
        resources.ApplyResources(Me.NumericUpDown_EE3, "NumericUpDown_EE3")
        Me.NumericUpDown_EE3.Name = "NumericUpDown_EE3"
        '
        'Label_EE1
        '
        resources.ApplyResources(Me.Label_EE1, "Label_EE1")
        Me.Label_EE1.Name = "Label_EE1"
        '
        'RadioButton_EE1
        '
        resources.ApplyResources(Me.RadioButton_EE1, "RadioButton_EE1")
        Me.RadioButton_EE1.Name = "RadioButton_EE1"
        Me.RadioButton_EE1.UseVisualStyleBackColor = True
        '
        'RadioButton_EE10
        '
        resources.ApplyResources(Me.RadioButton_EE10, "RadioButton_EE10")
        Me.RadioButton_EE10.Checked = True
        Me.RadioButton_EE10.Name = "RadioButton_EE10"
        Me.RadioButton_EE10.TabStop = True
        Me.RadioButton_EE10.UseVisualStyleBackColor = True
        '
        'RadioButton_EE2
        '
        resources.ApplyResources(Me.RadioButton_EE2, "RadioButton_EE2")
        Me.RadioButton_EE2.Name = "RadioButton_EE2"
        Me.RadioButton_EE2.UseVisualStyleBackColor = True
        '
        'RadioButton_EE5
        '
        resources.ApplyResources(Me.RadioButton_EE5, "RadioButton_EE5")
        Me.RadioButton_EE5.Name = "RadioButton_EE5"
        Me.RadioButton_EE5.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.NumericUpDown_ES1)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_ES2)
        Me.TabPage4.Controls.Add(Me.Label_ES3)
        Me.TabPage4.Controls.Add(Me.Label_ES2)
        Me.TabPage4.Controls.Add(Me.NumericUpDown_ES3)
        Me.TabPage4.Controls.Add(Me.Label_ES1)
        Me.TabPage4.Controls.Add(Me.RadioButton_ES1)
        Me.TabPage4.Controls.Add(Me.RadioButton_ES10)
        Me.TabPage4.Controls.Add(Me.RadioButton_ES2)
        Me.TabPage4.Controls.Add(Me.RadioButton_ES5)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Tag = "4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'NumericUpDown_ES1
        '
        resources.ApplyResources(Me.NumericUpDown_ES1, "NumericUpDown_ES1")
        Me.NumericUpDown_ES1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_ES1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_ES1.Name = "NumericUpDown_ES1"
        Me.NumericUpDown_ES1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NumericUpDown_ES2
        '
        resources.ApplyResources(Me.NumericUpDown_ES2, "NumericUpDown_ES2")
        Me.NumericUpDown_ES2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_ES2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown_ES2.Name = "NumericUpDown_ES2"
        '
        'Label_ES3
        '
        resources.ApplyResources(Me.Label_ES3, "Label_ES3")
        Me.Label_ES3.Name = "Label_ES3"
        '
        'Label_ES2
        '
        resources.ApplyResources(Me.Label_ES2, "Label_ES2")
        Me.Label_ES2.Name = "Label_ES2"
        '
        'NumericUpDown_ES3
        '
        resources.ApplyResources(Me.NumericUpDown_ES3, "NumericUpDown_ES3")
        Me.NumericUpDown_ES3.Name = "NumericUpDown_ES3"
        '
        'Label_ES1
        '
        resources.ApplyResources(Me.Label_ES1, "Label_ES1")
        Me.Label_ES1.Name = "Label_ES1"
        '
        'RadioButton_ES1
        '
        resources.ApplyResources(Me.RadioButton_ES1, "RadioButton_ES1")
        Me.RadioButton_ES1.Name = "RadioButton_ES1"
        Me.RadioButton_ES1.UseVisualStyleBackColor = True
        '
        'RadioButton_ES10
        '
        resources.ApplyResources(Me.RadioButton_ES10, "RadioButton_ES10")
        Me.RadioButton_ES10.Checked = True
        Me.RadioButton_ES10.Name = "RadioButton_ES10"
        Me.RadioButton_ES10.TabStop = True
        Me.RadioButton_ES10.UseVisualStyleBackColor = True
        '
        'RadioButton_ES2
        '
        resources.ApplyResources(Me.RadioButton_ES2, "RadioButton_ES2")
        Me.RadioButton_ES2.Name = "RadioButton_ES2"
        Me.RadioButton_ES2.UseVisualStyleBackColor = True
        '
        'RadioButton_ES5
        '
        resources.ApplyResources(Me.RadioButton_ES5, "RadioButton_ES5")
        Me.RadioButton_ES5.Name = "RadioButton_ES5"
        Me.RadioButton_ES5.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label_PM1)
        Me.TabPage5.Controls.Add(Me.RadioButton_PM10)
        Me.TabPage5.Controls.Add(Me.NumericUpDown_PM1)
        Me.TabPage5.Controls.Add(Me.RadioButton_PM5)
        Me.TabPage5.Controls.Add(Me.RadioButton_PM2)
        Me.TabPage5.Controls.Add(Me.RadioButton_PM1)
        Me.TabPage5.Controls.Add(Me.NumericUpDown_PM3)
        Me.TabPage5.Controls.Add(Me.Label_PM3)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label_PM1
        '
        resources.ApplyResources(Me.Label_PM1, "Label_PM1")
        Me.Label_PM1.Name = "Label_PM1"
        '
        'RadioButton_PM10
        '
        resources.ApplyResources(Me.RadioButton_PM10, "RadioButton_PM10")
        Me.RadioButton_PM10.Checked = True
        Me.RadioButton_PM10.Name = "RadioButton_PM10"
        Me.RadioButton_PM10.TabStop = True
        Me.RadioButton_PM10.UseVisualStyleBackColor = True
        '
        'NumericUpDown_PM1
        '
        resources.ApplyResources(Me.NumericUpDown_PM1, "NumericUpDown_PM1")
        Me.NumericUpDown_PM1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PM1.InterceptArrowKeys = False
        Me.NumericUpDown_PM1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown_PM1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PM1.Name = "NumericUpDown_PM1"
        Me.NumericUpDown_PM1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'RadioButton_PM5
        '
        resources.ApplyResources(Me.RadioButton_PM5, "RadioButton_PM5")
        Me.RadioButton_PM5.Name = "RadioButton_PM5"
        Me.RadioButton_PM5.UseVisualStyleBackColor = True
        '
        'RadioButton_PM2
        '
        resources.ApplyResources(Me.RadioButton_PM2, "RadioButton_PM2")
        Me.RadioButton_PM2.Name = "RadioButton_PM2"
        Me.RadioButton_PM2.UseVisualStyleBackColor = True
        '
        'RadioButton_PM1
        '
        resources.ApplyResources(Me.RadioButton_PM1, "RadioButton_PM1")
        Me.RadioButton_PM1.Name = "RadioButton_PM1"
        Me.RadioButton_PM1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_PM3
        '
        resources.ApplyResources(Me.NumericUpDown_PM3, "NumericUpDown_PM3")
        Me.NumericUpDown_PM3.Name = "NumericUpDown_PM3"
        Me.NumericUpDown_PM3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label_PM3
        '
        resources.ApplyResources(Me.Label_PM3, "Label_PM3")
        Me.Label_PM3.Name = "Label_PM3"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label_PE1)
        Me.TabPage6.Controls.Add(Me.RadioButton_PE10)
        Me.TabPage6.Controls.Add(Me.NumericUpDown_PE1)
        Me.TabPage6.Controls.Add(Me.RadioButton_PE5)
        Me.TabPage6.Controls.Add(Me.RadioButton_PE2)
        Me.TabPage6.Controls.Add(Me.RadioButton_PE1)
        Me.TabPage6.Controls.Add(Me.NumericUpDown_PE3)
        Me.TabPage6.Controls.Add(Me.Label_PE3)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label_PE1
        '
        resources.ApplyResources(Me.Label_PE1, "Label_PE1")
        Me.Label_PE1.Name = "Label_PE1"
        '
        'RadioButton_PE10
        '
        resources.ApplyResources(Me.RadioButton_PE10, "RadioButton_PE10")
        Me.RadioButton_PE10.Checked = True
        Me.RadioButton_PE10.Name = "RadioButton_PE10"
        Me.RadioButton_PE10.TabStop = True
        Me.RadioButton_PE10.UseVisualStyleBackColor = True
        '
        'NumericUpDown_PE1
        '
        resources.ApplyResources(Me.NumericUpDown_PE1, "NumericUpDown_PE1")
        Me.NumericUpDown_PE1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PE1.InterceptArrowKeys = False
        Me.NumericUpDown_PE1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown_PE1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PE1.Name = "NumericUpDown_PE1"
        Me.NumericUpDown_PE1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'RadioButton_PE5
        '
        resources.ApplyResources(Me.RadioButton_PE5, "RadioButton_PE5")
        Me.RadioButton_PE5.Name = "RadioButton_PE5"
        Me.RadioButton_PE5.UseVisualStyleBackColor = True
        '
        'RadioButton_PE2
        '
        resources.ApplyResources(Me.RadioButton_PE2, "RadioButton_PE2")
        Me.RadioButton_PE2.Name = "RadioButton_PE2"
        Me.RadioButton_PE2.UseVisualStyleBackColor = True
        '
        'RadioButton_PE1
        '
        resources.ApplyResources(Me.RadioButton_PE1, "RadioButton_PE1")
        Me.RadioButton_PE1.Name = "RadioButton_PE1"
        Me.RadioButton_PE1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_PE3
        '
        resources.ApplyResources(Me.NumericUpDown_PE3, "NumericUpDown_PE3")
        Me.NumericUpDown_PE3.Name = "NumericUpDown_PE3"
        Me.NumericUpDown_PE3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label_PE3
        '
        resources.ApplyResources(Me.Label_PE3, "Label_PE3")
        Me.Label_PE3.Name = "Label_PE3"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label_PS1)
        Me.TabPage7.Controls.Add(Me.NumericUpDown_PS1)
        Me.TabPage7.Controls.Add(Me.RadioButton_PS10)
        Me.TabPage7.Controls.Add(Me.Label_PS3)
        Me.TabPage7.Controls.Add(Me.NumericUpDown_PS3)
        Me.TabPage7.Controls.Add(Me.RadioButton_PS5)
        Me.TabPage7.Controls.Add(Me.RadioButton_PS1)
        Me.TabPage7.Controls.Add(Me.RadioButton_PS2)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label_PS1
        '
        resources.ApplyResources(Me.Label_PS1, "Label_PS1")
        Me.Label_PS1.Name = "Label_PS1"
        '
        'NumericUpDown_PS1
        '
        resources.ApplyResources(Me.NumericUpDown_PS1, "NumericUpDown_PS1")
        Me.NumericUpDown_PS1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PS1.InterceptArrowKeys = False
        Me.NumericUpDown_PS1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown_PS1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PS1.Name = "NumericUpDown_PS1"
        Me.NumericUpDown_PS1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'RadioButton_PS10
        '
        resources.ApplyResources(Me.RadioButton_PS10, "RadioButton_PS10")
        Me.RadioButton_PS10.Checked = True
        Me.RadioButton_PS10.Name = "RadioButton_PS10"
        Me.RadioButton_PS10.TabStop = True
        Me.RadioButton_PS10.UseVisualStyleBackColor = True
        '
        'Label_PS3
        '
        resources.ApplyResources(Me.Label_PS3, "Label_PS3")
        Me.Label_PS3.Name = "Label_PS3"
        '
        'NumericUpDown_PS3
        '
        resources.ApplyResources(Me.NumericUpDown_PS3, "NumericUpDown_PS3")
        Me.NumericUpDown_PS3.Name = "NumericUpDown_PS3"
        Me.NumericUpDown_PS3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'RadioButton_PS5
        '
        resources.ApplyResources(Me.RadioButton_PS5, "RadioButton_PS5")
        Me.RadioButton_PS5.Name = "RadioButton_PS5"
        Me.RadioButton_PS5.UseVisualStyleBackColor = True
        '
        'RadioButton_PS1
        '
        resources.ApplyResources(Me.RadioButton_PS1, "RadioButton_PS1")
        Me.RadioButton_PS1.Name = "RadioButton_PS1"
        Me.RadioButton_PS1.UseVisualStyleBackColor = True
        '
        'RadioButton_PS2
        '
        resources.ApplyResources(Me.RadioButton_PS2, "RadioButton_PS2")
        Me.RadioButton_PS2.Name = "RadioButton_PS2"
        Me.RadioButton_PS2.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label_PVM1)
        Me.TabPage8.Controls.Add(Me.NumericUpDown_PVM1)
        Me.TabPage8.Controls.Add(Me.Label_PVM3)
        Me.TabPage8.Controls.Add(Me.RadioButton_PVM10)
        Me.TabPage8.Controls.Add(Me.NumericUpDown_PVM3)
        Me.TabPage8.Controls.Add(Me.RadioButton_PVM1)
        Me.TabPage8.Controls.Add(Me.RadioButton_PVM2)
        Me.TabPage8.Controls.Add(Me.RadioButton_PVM5)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Label_PVM1
        '
        resources.ApplyResources(Me.Label_PVM1, "Label_PVM1")
        Me.Label_PVM1.Name = "Label_PVM1"
        '
        'NumericUpDown_PVM1
        '
        resources.ApplyResources(Me.NumericUpDown_PVM1, "NumericUpDown_PVM1")
        Me.NumericUpDown_PVM1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PVM1.InterceptArrowKeys = False
        Me.NumericUpDown_PVM1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown_PVM1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PVM1.Name = "NumericUpDown_PVM1"
        Me.NumericUpDown_PVM1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label_PVM3
        '
        resources.ApplyResources(Me.Label_PVM3, "Label_PVM3")
        Me.Label_PVM3.Name = "Label_PVM3"
        '
        'RadioButton_PVM10
        '
        resources.ApplyResources(Me.RadioButton_PVM10, "RadioButton_PVM10")
        Me.RadioButton_PVM10.Checked = True
        Me.RadioButton_PVM10.Name = "RadioButton_PVM10"
        Me.RadioButton_PVM10.TabStop = True
        Me.RadioButton_PVM10.UseVisualStyleBackColor = True
        '
        'NumericUpDown_PVM3
        '
        resources.ApplyResources(Me.NumericUpDown_PVM3, "NumericUpDown_PVM3")
        Me.NumericUpDown_PVM3.Name = "NumericUpDown_PVM3"
        Me.NumericUpDown_PVM3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'RadioButton_PVM1
        '
        resources.ApplyResources(Me.RadioButton_PVM1, "RadioButton_PVM1")
        Me.RadioButton_PVM1.Name = "RadioButton_PVM1"
        Me.RadioButton_PVM1.UseVisualStyleBackColor = True
        '
        'RadioButton_PVM2
        '
        resources.ApplyResources(Me.RadioButton_PVM2, "RadioButton_PVM2")
        Me.RadioButton_PVM2.Name = "RadioButton_PVM2"
        Me.RadioButton_PVM2.UseVisualStyleBackColor = True
        '
        'RadioButton_PVM5
        '
        resources.ApplyResources(Me.RadioButton_PVM5, "RadioButton_PVM5")
        Me.RadioButton_PVM5.Name = "RadioButton_PVM5"
        Me.RadioButton_PVM5.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Label_PVE1)
        Me.TabPage9.Controls.Add(Me.NumericUpDown_PVE1)
        Me.TabPage9.Controls.Add(Me.RadioButton_PVE5)
        Me.TabPage9.Controls.Add(Me.Label_PVE3)
        Me.TabPage9.Controls.Add(Me.RadioButton_PVE2)
        Me.TabPage9.Controls.Add(Me.RadioButton_PVE10)
        Me.TabPage9.Controls.Add(Me.RadioButton_PVE1)
        Me.TabPage9.Controls.Add(Me.NumericUpDown_PVE3)
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Label_PVE1
        '
        resources.ApplyResources(Me.Label_PVE1, "Label_PVE1")
        Me.Label_PVE1.Name = "Label_PVE1"
        '
        'NumericUpDown_PVE1
        '
        resources.ApplyResources(Me.NumericUpDown_PVE1, "NumericUpDown_PVE1")
        Me.NumericUpDown_PVE1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PVE1.InterceptArrowKeys = False
        Me.NumericUpDown_PVE1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown_PVE1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PVE1.Name = "NumericUpDown_PVE1"
        Me.NumericUpDown_PVE1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'RadioButton_PVE5
        '
        resources.ApplyResources(Me.RadioButton_PVE5, "RadioButton_PVE5")
        Me.RadioButton_PVE5.Name = "RadioButton_PVE5"
        Me.RadioButton_PVE5.UseVisualStyleBackColor = True
        '
        'Label_PVE3
        '
        resources.ApplyResources(Me.Label_PVE3, "Label_PVE3")
        Me.Label_PVE3.Name = "Label_PVE3"
        '
        'RadioButton_PVE2
        '
        resources.ApplyResources(Me.RadioButton_PVE2, "RadioButton_PVE2")
        Me.RadioButton_PVE2.Name = "RadioButton_PVE2"
        Me.RadioButton_PVE2.UseVisualStyleBackColor = True
        '
        'RadioButton_PVE10
        '
        resources.ApplyResources(Me.RadioButton_PVE10, "RadioButton_PVE10")
        Me.RadioButton_PVE10.Checked = True
        Me.RadioButton_PVE10.Name = "RadioButton_PVE10"
        Me.RadioButton_PVE10.TabStop = True
        Me.RadioButton_PVE10.UseVisualStyleBackColor = True
        '
        'RadioButton_PVE1
        '
        resources.ApplyResources(Me.RadioButton_PVE1, "RadioButton_PVE1")
        Me.RadioButton_PVE1.Name = "RadioButton_PVE1"
        Me.RadioButton_PVE1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_PVE3
        '
        resources.ApplyResources(Me.NumericUpDown_PVE3, "NumericUpDown_PVE3")
        Me.NumericUpDown_PVE3.Name = "NumericUpDown_PVE3"
        Me.NumericUpDown_PVE3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Label_PVS1)
        Me.TabPage10.Controls.Add(Me.NumericUpDown_PVS1)
        Me.TabPage10.Controls.Add(Me.RadioButton_PVS5)
        Me.TabPage10.Controls.Add(Me.Label_PVS3)
        Me.TabPage10.Controls.Add(Me.RadioButton_PVS2)
        Me.TabPage10.Controls.Add(Me.RadioButton_PVS10)
        Me.TabPage10.Controls.Add(Me.RadioButton_PVS1)
        Me.TabPage10.Controls.Add(Me.NumericUpDown_PVS3)
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Label_PVS1
        '
        resources.ApplyResources(Me.Label_PVS1, "Label_PVS1")
        Me.Label_PVS1.Name = "Label_PVS1"
        '
        'NumericUpDown_PVS1
        '
        resources.ApplyResources(Me.NumericUpDown_PVS1, "NumericUpDown_PVS1")
        Me.NumericUpDown_PVS1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PVS1.InterceptArrowKeys = False
        Me.NumericUpDown_PVS1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown_PVS1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_PVS1.Name = "NumericUpDown_PVS1"
        Me.NumericUpDown_PVS1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'RadioButton_PVS5
        '
        resources.ApplyResources(Me.RadioButton_PVS5, "RadioButton_PVS5")
        Me.RadioButton_PVS5.Name = "RadioButton_PVS5"
        Me.RadioButton_PVS5.UseVisualStyleBackColor = True
        '
        'Label_PVS3
        '
        resources.ApplyResources(Me.Label_PVS3, "Label_PVS3")
        Me.Label_PVS3.Name = "Label_PVS3"
        '
        'RadioButton_PVS2
        '
        resources.ApplyResources(Me.RadioButton_PVS2, "RadioButton_PVS2")
        Me.RadioButton_PVS2.Name = "RadioButton_PVS2"
        Me.RadioButton_PVS2.UseVisualStyleBackColor = True
        '
        'RadioButton_PVS10
        '
        resources.ApplyResources(Me.RadioButton_PVS10, "RadioButton_PVS10")
        Me.RadioButton_PVS10.Checked = True
        Me.RadioButton_PVS10.Name = "RadioButton_PVS10"
        Me.RadioButton_PVS10.TabStop = True
        Me.RadioButton_PVS10.UseVisualStyleBackColor = True
        '
        'RadioButton_PVS1
        '
        resources.ApplyResources(Me.RadioButton_PVS1, "RadioButton_PVS1")
        Me.RadioButton_PVS1.Name = "RadioButton_PVS1"
        Me.RadioButton_PVS1.UseVisualStyleBackColor = True
        '
        'NumericUpDown_PVS3
        '
        resources.ApplyResources(Me.NumericUpDown_PVS3, "NumericUpDown_PVS3")
        Me.NumericUpDown_PVS3.Name = "NumericUpDown_PVS3"
        Me.NumericUpDown_PVS3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'NumericUpDown28
        '
        resources.ApplyResources(Me.NumericUpDown28, "NumericUpDown28")
        Me.NumericUpDown28.DecimalPlaces = 6
        Me.NumericUpDown28.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown28.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown28.Name = "NumericUpDown28"
        Me.NumericUpDown28.Value = New Decimal(New Integer() {2, 0, 0, 131072})
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'NumericUpDown29
        '
        resources.ApplyResources(Me.NumericUpDown29, "NumericUpDown29")
        Me.NumericUpDown29.DecimalPlaces = 6
        Me.NumericUpDown29.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown29.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown29.Name = "NumericUpDown29"
        Me.NumericUpDown29.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'NumericUpDown30
        '
        resources.ApplyResources(Me.NumericUpDown30, "NumericUpDown30")
        Me.NumericUpDown30.DecimalPlaces = 6
        Me.NumericUpDown30.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown30.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown30.Name = "NumericUpDown30"
        Me.NumericUpDown30.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDown1
        '
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.DecimalPlaces = 1
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'NumericUpDown3
        '
        resources.ApplyResources(Me.NumericUpDown3, "NumericUpDown3")
        Me.NumericUpDown3.DecimalPlaces = 1
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'NumericUpDown2
        '
        resources.ApplyResources(Me.NumericUpDown2, "NumericUpDown2")
        Me.NumericUpDown2.DecimalPlaces = 1
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'NumericUpDown9
        '
        resources.ApplyResources(Me.NumericUpDown9, "NumericUpDown9")
        Me.NumericUpDown9.DecimalPlaces = 1
        Me.NumericUpDown9.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown9.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown9.Name = "NumericUpDown9"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'NumericUpDown8
        '
        resources.ApplyResources(Me.NumericUpDown8, "NumericUpDown8")
        Me.NumericUpDown8.DecimalPlaces = 1
        Me.NumericUpDown8.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown8.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'NumericUpDown4
        '
        resources.ApplyResources(Me.NumericUpDown4, "NumericUpDown4")
        Me.NumericUpDown4.DecimalPlaces = 4
        Me.NumericUpDown4.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown4.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown7
        '
        resources.ApplyResources(Me.NumericUpDown7, "NumericUpDown7")
        Me.NumericUpDown7.DecimalPlaces = 4
        Me.NumericUpDown7.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown7.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumericUpDown7.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'NumericUpDown5
        '
        resources.ApplyResources(Me.NumericUpDown5, "NumericUpDown5")
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'CheckBox5
        '
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'zg2
        '
        Me.zg2.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.zg2.EditButtons = System.Windows.Forms.MouseButtons.Left
        resources.ApplyResources(Me.zg2, "zg2")
        Me.zg2.MaximumSize = New System.Drawing.Size(3000, 3000)
        Me.zg2.MinimumSize = New System.Drawing.Size(50, 50)
        Me.zg2.Name = "zg2"
        Me.zg2.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.zg2.ScrollGrace = 0
        Me.zg2.ScrollMaxX = 0
        Me.zg2.ScrollMaxY = 0
        Me.zg2.ScrollMaxY2 = 0
        Me.zg2.ScrollMinX = 0
        Me.zg2.ScrollMinY = 0
        Me.zg2.ScrollMinY2 = 0
        '
        'zg1
        '
        Me.zg1.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.zg1.EditButtons = System.Windows.Forms.MouseButtons.Left
        resources.ApplyResources(Me.zg1, "zg1")
        Me.zg1.MaximumSize = New System.Drawing.Size(3000, 3000)
        Me.zg1.MinimumSize = New System.Drawing.Size(400, 300)
        Me.zg1.Name = "zg1"
        Me.zg1.PanModifierKeys = System.Windows.Forms.Keys.Shift
        Me.zg1.ScrollGrace = 0
        Me.zg1.ScrollMaxX = 0
        Me.zg1.ScrollMaxY = 0
        Me.zg1.ScrollMaxY2 = 0
        Me.zg1.ScrollMinX = 0
        Me.zg1.ScrollMinY = 0
        Me.zg1.ScrollMinY2 = 0
        '
        'NumericUpDown6
        '
        resources.ApplyResources(Me.NumericUpDown6, "NumericUpDown6")
        Me.NumericUpDown6.Name = "NumericUpDown6"
        '
        'EnableItemComboBox1
        '
        resources.ApplyResources(Me.EnableItemComboBox1, "EnableItemComboBox1")
        Me.EnableItemComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.EnableItemComboBox1.FormattingEnabled = True
        Me.EnableItemComboBox1.Name = "EnableItemComboBox1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'RPMlim_kurve
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.NumericUpDown6)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.CheckBox7)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.NumericUpDown3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.NumericUpDown13)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.NumericUpDown9)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.NumericUpDown8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.NumericUpDown4)
        Me.Controls.Add(Me.NumericUpDown7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumericUpDown5)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.NumericUpDown30)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.NumericUpDown28)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.NumericUpDown29)
        Me.Controls.Add(Me.EnableItemComboBox1)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.NumericUpDown12)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.NumericUpDown15)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.zg2)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.zg1)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label21)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "RPMlim_kurve"
        CType(Me.NumericUpDown_EM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_EM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_EM3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDown_EE1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_EE2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_EE3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.NumericUpDown_ES1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ES2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ES3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.NumericUpDown_PM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PM3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.NumericUpDown_PE1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PE3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.NumericUpDown_PS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PS3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.NumericUpDown_PVM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PVM3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.NumericUpDown_PVE1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PVE3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        CType(Me.NumericUpDown_PVS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PVS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
