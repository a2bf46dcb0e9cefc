Partial Class frmModelProperties
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModelProperties))
        Me.cbxModelSelection = New System.Windows.Forms.ComboBox
        Me.lblEquation = New System.Windows.Forms.Label
        Me.ckbUsed = New System.Windows.Forms.CheckBox
        Me.grbKinParAndStateVar = New System.Windows.Forms.GroupBox
        Me.cbxTopmost = New System.Windows.Forms.CheckBox
        Me.ckbKinPar03Fixed = New System.Windows.Forms.CheckBox
        Me.ckbKinPar02Fixed = New System.Windows.Forms.CheckBox
        Me.ckbKinPar01Fixed = New System.Windows.Forms.CheckBox
        Me.nudStateVarInitialValue = New System.Windows.Forms.NumericUpDown
        Me.txtStateVarUpperBound = New System.Windows.Forms.TextBox
        Me.txtStateVarLowerBound = New System.Windows.Forms.TextBox
        Me.ckbStateVarFixed = New System.Windows.Forms.CheckBox
        Me.nudKinPar03InitialValue = New System.Windows.Forms.NumericUpDown
        Me.nudKinPar02InitialValue = New System.Windows.Forms.NumericUpDown
        Me.nudKinPar01InitialValue = New System.Windows.Forms.NumericUpDown
        Me.txtKinPar03UpperBound = New System.Windows.Forms.TextBox
        Me.txtKinPar02UpperBound = New System.Windows.Forms.TextBox
        Me.txtKinPar01UpperBound = New System.Windows.Forms.TextBox
        Me.txtKinPar03LowerBound = New System.Windows.Forms.TextBox
        Me.txtKinPar02LowerBound = New System.Windows.Forms.TextBox
        Me.txtKinPar01LowerBound = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblFixed = New System.Windows.Forms.Label
        Me.grbMetFF = New System.Windows.Forms.GroupBox
        Me.txtMetFF05UpperBound = New System.Windows.Forms.TextBox
        Me.nudMetFF05InitialValue = New System.Windows.Forms.NumericUpDown
        Me.nudMetFF04InitialValue = New System.Windows.Forms.NumericUpDown
        Me.nudMetFF03InitialValue = New System.Windows.Forms.NumericUpDown
        Me.nudMetFF02InitialValue = New System.Windows.Forms.NumericUpDown
        Me.nudMetFF01InitialValue = New System.Windows.Forms.NumericUpDown
        Me.txtMetFF04UpperBound = New System.Windows.Forms.TextBox
        Me.cbxSink = New System.Windows.Forms.CheckBox
        Me.txtMetFF03UpperBound = New System.Windows.Forms.TextBox
        Me.txtMetFF02UpperBound = New System.Windows.Forms.TextBox
        Me.txtMetFF01UpperBound = New System.Windows.Forms.TextBox
        Me.txtMetFF05LowerBound = New System.Windows.Forms.TextBox
        Me.txtMetFF04LowerBound = New System.Windows.Forms.TextBox
        Me.txtMetFF03LowerBound = New System.Windows.Forms.TextBox
        Me.txtMetFF02LowerBound = New System.Windows.Forms.TextBox
        Me.txtMetFF01LowerBound = New System.Windows.Forms.TextBox
        Me.ckbMetFF05Fixed = New System.Windows.Forms.CheckBox
        Me.ckbMetFF04Fixed = New System.Windows.Forms.CheckBox
        Me.ckbMetFF03Fixed = New System.Windows.Forms.CheckBox
        Me.ckbMetFF02Fixed = New System.Windows.Forms.CheckBox
        Me.ckbMetFF01Fixed = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.zedGraph = New ZedGraph.ZedGraphControl
        Me.PgridKinetic = New PropertyGridEx.PropertyGridEx
        Me.btnOK = New System.Windows.Forms.Button
        Me.tcResidueInfo = New System.Windows.Forms.TabControl
        Me.tpResidueGraph = New System.Windows.Forms.TabPage
        Me.tpResidueProperties = New System.Windows.Forms.TabPage
        Me.PGridResidueData = New PropertyGridEx.PropertyGridEx
        Me.grbKinParAndStateVar.SuspendLayout()
        CType(Me.nudStateVarInitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKinPar03InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKinPar02InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKinPar01InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbMetFF.SuspendLayout()
        CType(Me.nudMetFF05InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMetFF04InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMetFF03InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMetFF02InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMetFF01InitialValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcResidueInfo.SuspendLayout()
        Me.tpResidueGraph.SuspendLayout()
        Me.tpResidueProperties.SuspendLayout()
        Me.SuspendLayout()
        'cbxModelSelection
        Me.cbxModelSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxModelSelection.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxModelSelection.FormattingEnabled = True
        Me.cbxModelSelection.Items.AddRange(New Object() {"SFO  (Single First Order)", "DFOP (Double First Order in Parallel)", "HS   (Hockey Stick)", "FOMC (First Order Multi Compartments)"})
        Me.cbxModelSelection.Location = New System.Drawing.Point(22, 25)
        Me.cbxModelSelection.MaxDropDownItems = 4
        Me.cbxModelSelection.Name = "cbxModelSelection"
        Me.cbxModelSelection.Size = New System.Drawing.Size(459, 26)
        Me.cbxModelSelection.TabIndex = 1
        Me.cbxModelSelection.Text = "SFO  (Single First Order)"
        'lblEquation
        Me.lblEquation.AutoSize = True
        Me.lblEquation.Font = New System.Drawing.Font("Courier New", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquation.Location = New System.Drawing.Point(21, 64)
        Me.lblEquation.Name = "lblEquation"
        Me.lblEquation.Size = New System.Drawing.Size(89, 19)
        Me.lblEquation.TabIndex = 0
        Me.lblEquation.Text = "Equation"
        'ckbUsed
        Me.ckbUsed.AutoSize = True
        Me.ckbUsed.Enabled = False
        Me.ckbUsed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbUsed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbUsed.Location = New System.Drawing.Point(487, 26)
        Me.ckbUsed.Name = "ckbUsed"
        Me.ckbUsed.Size = New System.Drawing.Size(64, 22)
        Me.ckbUsed.TabIndex = 1
        Me.ckbUsed.Text = "used"
        Me.ckbUsed.UseVisualStyleBackColor = True
        Me.ckbUsed.Visible = False
        'grbKinParAndStateVar
        Me.grbKinParAndStateVar.Controls.Add(Me.cbxTopmost)
        Me.grbKinParAndStateVar.Controls.Add(Me.ckbKinPar03Fixed)
        Me.grbKinParAndStateVar.Controls.Add(Me.ckbKinPar02Fixed)
        Me.grbKinParAndStateVar.Controls.Add(Me.ckbKinPar01Fixed)
        Me.grbKinParAndStateVar.Controls.Add(Me.nudStateVarInitialValue)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtStateVarUpperBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtStateVarLowerBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.ckbStateVarFixed)
        Me.grbKinParAndStateVar.Controls.Add(Me.nudKinPar03InitialValue)
        Me.grbKinParAndStateVar.Controls.Add(Me.nudKinPar02InitialValue)
        Me.grbKinParAndStateVar.Controls.Add(Me.nudKinPar01InitialValue)
        Me.grbKinParAndStateVar.Controls.Add(Me.ckbUsed)
        Me.grbKinParAndStateVar.Controls.Add(Me.cbxModelSelection)
        Me.grbKinParAndStateVar.Controls.Add(Me.lblEquation)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtKinPar03UpperBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtKinPar02UpperBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtKinPar01UpperBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtKinPar03LowerBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtKinPar02LowerBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.txtKinPar01LowerBound)
        Me.grbKinParAndStateVar.Controls.Add(Me.Label3)
        Me.grbKinParAndStateVar.Controls.Add(Me.Label2)
        Me.grbKinParAndStateVar.Controls.Add(Me.Label1)
        Me.grbKinParAndStateVar.Controls.Add(Me.lblFixed)
        Me.grbKinParAndStateVar.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbKinParAndStateVar.Location = New System.Drawing.Point(12, 12)
        Me.grbKinParAndStateVar.Name = "grbKinParAndStateVar"
        Me.grbKinParAndStateVar.Size = New System.Drawing.Size(590, 229)
        Me.grbKinParAndStateVar.TabIndex = 0
        Me.grbKinParAndStateVar.TabStop = False
        Me.grbKinParAndStateVar.Text = "Kinetic Parameters and State Variables"
        'cbxTopmost
        Me.cbxTopmost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTopmost.AutoSize = True
        Me.cbxTopmost.Checked = True
        Me.cbxTopmost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxTopmost.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTopmost.Location = New System.Drawing.Point(486, -2)
        Me.cbxTopmost.Name = "cbxTopmost"
        Me.cbxTopmost.Size = New System.Drawing.Size(97, 22)
        Me.cbxTopmost.TabIndex = 1
        Me.cbxTopmost.Text = "Topmost"
        Me.cbxTopmost.UseVisualStyleBackColor = True
        'ckbKinPar03Fixed
        Me.ckbKinPar03Fixed.AutoSize = True
        Me.ckbKinPar03Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbKinPar03Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbKinPar03Fixed.Location = New System.Drawing.Point(338, 97)
        Me.ckbKinPar03Fixed.Name = "ckbKinPar03Fixed"
        Me.ckbKinPar03Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbKinPar03Fixed.TabIndex = 11
        Me.ckbKinPar03Fixed.Text = "KP03"
        Me.ckbKinPar03Fixed.UseVisualStyleBackColor = True
        'ckbKinPar02Fixed
        Me.ckbKinPar02Fixed.AutoSize = True
        Me.ckbKinPar02Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbKinPar02Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbKinPar02Fixed.Location = New System.Drawing.Point(254, 96)
        Me.ckbKinPar02Fixed.Name = "ckbKinPar02Fixed"
        Me.ckbKinPar02Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbKinPar02Fixed.TabIndex = 10
        Me.ckbKinPar02Fixed.Text = "KP02"
        Me.ckbKinPar02Fixed.UseVisualStyleBackColor = True
        'ckbKinPar01Fixed
        Me.ckbKinPar01Fixed.AutoSize = True
        Me.ckbKinPar01Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbKinPar01Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbKinPar01Fixed.Location = New System.Drawing.Point(170, 96)
        Me.ckbKinPar01Fixed.Name = "ckbKinPar01Fixed"
        Me.ckbKinPar01Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbKinPar01Fixed.TabIndex = 12
        Me.ckbKinPar01Fixed.Text = "KP01"
        Me.ckbKinPar01Fixed.UseVisualStyleBackColor = True
        'nudStateVarInitialValue
        Me.nudStateVarInitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudStateVarInitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudStateVarInitialValue.DecimalPlaces = 2
        Me.nudStateVarInitialValue.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudStateVarInitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudStateVarInitialValue.Location = New System.Drawing.Point(499, 121)
        Me.nudStateVarInitialValue.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudStateVarInitialValue.Name = "nudStateVarInitialValue"
        Me.nudStateVarInitialValue.Size = New System.Drawing.Size(77, 24)
        Me.nudStateVarInitialValue.TabIndex = 9
        Me.nudStateVarInitialValue.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'txtStateVarUpperBound
        Me.txtStateVarUpperBound.BackColor = System.Drawing.Color.Lime
        Me.txtStateVarUpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStateVarUpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStateVarUpperBound.Location = New System.Drawing.Point(500, 191)
        Me.txtStateVarUpperBound.Name = "txtStateVarUpperBound"
        Me.txtStateVarUpperBound.Size = New System.Drawing.Size(76, 26)
        Me.txtStateVarUpperBound.TabIndex = 8
        'txtStateVarLowerBound
        Me.txtStateVarLowerBound.BackColor = System.Drawing.Color.Lime
        Me.txtStateVarLowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStateVarLowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStateVarLowerBound.Location = New System.Drawing.Point(500, 159)
        Me.txtStateVarLowerBound.Name = "txtStateVarLowerBound"
        Me.txtStateVarLowerBound.Size = New System.Drawing.Size(76, 26)
        Me.txtStateVarLowerBound.TabIndex = 7
        'ckbStateVarFixed
        Me.ckbStateVarFixed.AutoSize = True
        Me.ckbStateVarFixed.Checked = True
        Me.ckbStateVarFixed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbStateVarFixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbStateVarFixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbStateVarFixed.Location = New System.Drawing.Point(500, 96)
        Me.ckbStateVarFixed.Name = "ckbStateVarFixed"
        Me.ckbStateVarFixed.Size = New System.Drawing.Size(74, 22)
        Me.ckbStateVarFixed.TabIndex = 6
        Me.ckbStateVarFixed.Text = "State"
        Me.ckbStateVarFixed.UseVisualStyleBackColor = True
        'nudKinPar03InitialValue
        Me.nudKinPar03InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudKinPar03InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudKinPar03InitialValue.DecimalPlaces = 4
        Me.nudKinPar03InitialValue.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKinPar03InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudKinPar03InitialValue.Location = New System.Drawing.Point(335, 121)
        Me.nudKinPar03InitialValue.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudKinPar03InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.nudKinPar03InitialValue.Name = "nudKinPar03InitialValue"
        Me.nudKinPar03InitialValue.Size = New System.Drawing.Size(78, 24)
        Me.nudKinPar03InitialValue.TabIndex = 3
        Me.nudKinPar03InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'nudKinPar02InitialValue
        Me.nudKinPar02InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudKinPar02InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudKinPar02InitialValue.DecimalPlaces = 4
        Me.nudKinPar02InitialValue.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKinPar02InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudKinPar02InitialValue.Location = New System.Drawing.Point(251, 121)
        Me.nudKinPar02InitialValue.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudKinPar02InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.nudKinPar02InitialValue.Name = "nudKinPar02InitialValue"
        Me.nudKinPar02InitialValue.Size = New System.Drawing.Size(78, 24)
        Me.nudKinPar02InitialValue.TabIndex = 3
        Me.nudKinPar02InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'nudKinPar01InitialValue
        Me.nudKinPar01InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudKinPar01InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudKinPar01InitialValue.DecimalPlaces = 4
        Me.nudKinPar01InitialValue.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudKinPar01InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudKinPar01InitialValue.Location = New System.Drawing.Point(167, 121)
        Me.nudKinPar01InitialValue.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudKinPar01InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.nudKinPar01InitialValue.Name = "nudKinPar01InitialValue"
        Me.nudKinPar01InitialValue.Size = New System.Drawing.Size(79, 24)
        Me.nudKinPar01InitialValue.TabIndex = 3
        Me.nudKinPar01InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'txtKinPar03UpperBound
        Me.txtKinPar03UpperBound.BackColor = System.Drawing.Color.Yellow
        Me.txtKinPar03UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKinPar03UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKinPar03UpperBound.Location = New System.Drawing.Point(335, 191)
        Me.txtKinPar03UpperBound.Name = "txtKinPar03UpperBound"
        Me.txtKinPar03UpperBound.Size = New System.Drawing.Size(77, 26)
        Me.txtKinPar03UpperBound.TabIndex = 2
        'txtKinPar02UpperBound
        Me.txtKinPar02UpperBound.BackColor = System.Drawing.Color.Yellow
        Me.txtKinPar02UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKinPar02UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKinPar02UpperBound.Location = New System.Drawing.Point(251, 190)
        Me.txtKinPar02UpperBound.Name = "txtKinPar02UpperBound"
        Me.txtKinPar02UpperBound.Size = New System.Drawing.Size(79, 26)
        Me.txtKinPar02UpperBound.TabIndex = 2
        'txtKinPar01UpperBound
        Me.txtKinPar01UpperBound.BackColor = System.Drawing.Color.Yellow
        Me.txtKinPar01UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKinPar01UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKinPar01UpperBound.Location = New System.Drawing.Point(167, 190)
        Me.txtKinPar01UpperBound.Name = "txtKinPar01UpperBound"
        Me.txtKinPar01UpperBound.Size = New System.Drawing.Size(78, 26)
        Me.txtKinPar01UpperBound.TabIndex = 2
        'txtKinPar03LowerBound
        Me.txtKinPar03LowerBound.BackColor = System.Drawing.Color.Yellow
        Me.txtKinPar03LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKinPar03LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKinPar03LowerBound.Location = New System.Drawing.Point(335, 159)
        Me.txtKinPar03LowerBound.Name = "txtKinPar03LowerBound"
        Me.txtKinPar03LowerBound.Size = New System.Drawing.Size(77, 26)
        Me.txtKinPar03LowerBound.TabIndex = 2
        'txtKinPar02LowerBound
        Me.txtKinPar02LowerBound.BackColor = System.Drawing.Color.Yellow
        Me.txtKinPar02LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKinPar02LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKinPar02LowerBound.Location = New System.Drawing.Point(251, 158)
        Me.txtKinPar02LowerBound.Name = "txtKinPar02LowerBound"
        Me.txtKinPar02LowerBound.Size = New System.Drawing.Size(79, 26)
        Me.txtKinPar02LowerBound.TabIndex = 2
        'txtKinPar01LowerBound
        Me.txtKinPar01LowerBound.BackColor = System.Drawing.Color.Yellow
        Me.txtKinPar01LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKinPar01LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKinPar01LowerBound.Location = New System.Drawing.Point(167, 158)
        Me.txtKinPar01LowerBound.Name = "txtKinPar01LowerBound"
        Me.txtKinPar01LowerBound.Size = New System.Drawing.Size(78, 26)
        Me.txtKinPar01LowerBound.TabIndex = 2
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Upper Bound"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 161)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Lower Bound"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Initial Value"
        'lblFixed
        Me.lblFixed.AutoSize = True
        Me.lblFixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixed.Location = New System.Drawing.Point(19, 96)
        Me.lblFixed.Name = "lblFixed"
        Me.lblFixed.Size = New System.Drawing.Size(58, 18)
        Me.lblFixed.TabIndex = 0
        Me.lblFixed.Text = "Fixed"
        'grbMetFF
        Me.grbMetFF.Controls.Add(Me.txtMetFF05UpperBound)
        Me.grbMetFF.Controls.Add(Me.nudMetFF05InitialValue)
        Me.grbMetFF.Controls.Add(Me.nudMetFF04InitialValue)
        Me.grbMetFF.Controls.Add(Me.nudMetFF03InitialValue)
        Me.grbMetFF.Controls.Add(Me.nudMetFF02InitialValue)
        Me.grbMetFF.Controls.Add(Me.nudMetFF01InitialValue)
        Me.grbMetFF.Controls.Add(Me.txtMetFF04UpperBound)
        Me.grbMetFF.Controls.Add(Me.cbxSink)
        Me.grbMetFF.Controls.Add(Me.txtMetFF03UpperBound)
        Me.grbMetFF.Controls.Add(Me.txtMetFF02UpperBound)
        Me.grbMetFF.Controls.Add(Me.txtMetFF01UpperBound)
        Me.grbMetFF.Controls.Add(Me.txtMetFF05LowerBound)
        Me.grbMetFF.Controls.Add(Me.txtMetFF04LowerBound)
        Me.grbMetFF.Controls.Add(Me.txtMetFF03LowerBound)
        Me.grbMetFF.Controls.Add(Me.txtMetFF02LowerBound)
        Me.grbMetFF.Controls.Add(Me.txtMetFF01LowerBound)
        Me.grbMetFF.Controls.Add(Me.ckbMetFF05Fixed)
        Me.grbMetFF.Controls.Add(Me.ckbMetFF04Fixed)
        Me.grbMetFF.Controls.Add(Me.ckbMetFF03Fixed)
        Me.grbMetFF.Controls.Add(Me.ckbMetFF02Fixed)
        Me.grbMetFF.Controls.Add(Me.ckbMetFF01Fixed)
        Me.grbMetFF.Controls.Add(Me.Label4)
        Me.grbMetFF.Controls.Add(Me.Label5)
        Me.grbMetFF.Controls.Add(Me.Label6)
        Me.grbMetFF.Controls.Add(Me.Label7)
        Me.grbMetFF.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbMetFF.Location = New System.Drawing.Point(12, 247)
        Me.grbMetFF.Name = "grbMetFF"
        Me.grbMetFF.Size = New System.Drawing.Size(590, 166)
        Me.grbMetFF.TabIndex = 1
        Me.grbMetFF.TabStop = False
        Me.grbMetFF.Text = "Formation Fraction Parameters"
        'txtMetFF05UpperBound
        Me.txtMetFF05UpperBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF05UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF05UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF05UpperBound.Location = New System.Drawing.Point(498, 129)
        Me.txtMetFF05UpperBound.Name = "txtMetFF05UpperBound"
        Me.txtMetFF05UpperBound.Size = New System.Drawing.Size(73, 26)
        Me.txtMetFF05UpperBound.TabIndex = 2
        'nudMetFF05InitialValue
        Me.nudMetFF05InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nudMetFF05InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMetFF05InitialValue.DecimalPlaces = 2
        Me.nudMetFF05InitialValue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMetFF05InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF05InitialValue.Location = New System.Drawing.Point(498, 65)
        Me.nudMetFF05InitialValue.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMetFF05InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF05InitialValue.Name = "nudMetFF05InitialValue"
        Me.nudMetFF05InitialValue.Size = New System.Drawing.Size(74, 26)
        Me.nudMetFF05InitialValue.TabIndex = 3
        Me.nudMetFF05InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'nudMetFF04InitialValue
        Me.nudMetFF04InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nudMetFF04InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMetFF04InitialValue.DecimalPlaces = 2
        Me.nudMetFF04InitialValue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMetFF04InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF04InitialValue.Location = New System.Drawing.Point(416, 65)
        Me.nudMetFF04InitialValue.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMetFF04InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF04InitialValue.Name = "nudMetFF04InitialValue"
        Me.nudMetFF04InitialValue.Size = New System.Drawing.Size(77, 26)
        Me.nudMetFF04InitialValue.TabIndex = 3
        Me.nudMetFF04InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'nudMetFF03InitialValue
        Me.nudMetFF03InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nudMetFF03InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMetFF03InitialValue.DecimalPlaces = 2
        Me.nudMetFF03InitialValue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMetFF03InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF03InitialValue.Location = New System.Drawing.Point(332, 65)
        Me.nudMetFF03InitialValue.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMetFF03InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF03InitialValue.Name = "nudMetFF03InitialValue"
        Me.nudMetFF03InitialValue.Size = New System.Drawing.Size(79, 26)
        Me.nudMetFF03InitialValue.TabIndex = 3
        Me.nudMetFF03InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'nudMetFF02InitialValue
        Me.nudMetFF02InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nudMetFF02InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMetFF02InitialValue.DecimalPlaces = 2
        Me.nudMetFF02InitialValue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMetFF02InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF02InitialValue.Location = New System.Drawing.Point(248, 65)
        Me.nudMetFF02InitialValue.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMetFF02InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF02InitialValue.Name = "nudMetFF02InitialValue"
        Me.nudMetFF02InitialValue.Size = New System.Drawing.Size(79, 26)
        Me.nudMetFF02InitialValue.TabIndex = 3
        Me.nudMetFF02InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'nudMetFF01InitialValue
        Me.nudMetFF01InitialValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nudMetFF01InitialValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMetFF01InitialValue.DecimalPlaces = 2
        Me.nudMetFF01InitialValue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMetFF01InitialValue.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF01InitialValue.Location = New System.Drawing.Point(167, 65)
        Me.nudMetFF01InitialValue.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMetFF01InitialValue.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudMetFF01InitialValue.Name = "nudMetFF01InitialValue"
        Me.nudMetFF01InitialValue.Size = New System.Drawing.Size(76, 26)
        Me.nudMetFF01InitialValue.TabIndex = 3
        Me.nudMetFF01InitialValue.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        'txtMetFF04UpperBound
        Me.txtMetFF04UpperBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF04UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF04UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF04UpperBound.Location = New System.Drawing.Point(416, 129)
        Me.txtMetFF04UpperBound.Name = "txtMetFF04UpperBound"
        Me.txtMetFF04UpperBound.Size = New System.Drawing.Size(76, 26)
        Me.txtMetFF04UpperBound.TabIndex = 2
        'cbxSink
        Me.cbxSink.AutoSize = True
        Me.cbxSink.Enabled = False
        Me.cbxSink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxSink.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxSink.Location = New System.Drawing.Point(499, 0)
        Me.cbxSink.Name = "cbxSink"
        Me.cbxSink.Size = New System.Drawing.Size(64, 22)
        Me.cbxSink.TabIndex = 1
        Me.cbxSink.Text = "Sink"
        Me.cbxSink.UseVisualStyleBackColor = True
        'txtMetFF03UpperBound
        Me.txtMetFF03UpperBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF03UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF03UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF03UpperBound.Location = New System.Drawing.Point(332, 129)
        Me.txtMetFF03UpperBound.Name = "txtMetFF03UpperBound"
        Me.txtMetFF03UpperBound.Size = New System.Drawing.Size(78, 26)
        Me.txtMetFF03UpperBound.TabIndex = 2
        'txtMetFF02UpperBound
        Me.txtMetFF02UpperBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF02UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF02UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF02UpperBound.Location = New System.Drawing.Point(248, 129)
        Me.txtMetFF02UpperBound.Name = "txtMetFF02UpperBound"
        Me.txtMetFF02UpperBound.Size = New System.Drawing.Size(78, 26)
        Me.txtMetFF02UpperBound.TabIndex = 2
        'txtMetFF01UpperBound
        Me.txtMetFF01UpperBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF01UpperBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF01UpperBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF01UpperBound.Location = New System.Drawing.Point(167, 129)
        Me.txtMetFF01UpperBound.Name = "txtMetFF01UpperBound"
        Me.txtMetFF01UpperBound.Size = New System.Drawing.Size(75, 26)
        Me.txtMetFF01UpperBound.TabIndex = 2
        'txtMetFF05LowerBound
        Me.txtMetFF05LowerBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF05LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF05LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF05LowerBound.Location = New System.Drawing.Point(498, 97)
        Me.txtMetFF05LowerBound.Name = "txtMetFF05LowerBound"
        Me.txtMetFF05LowerBound.Size = New System.Drawing.Size(73, 26)
        Me.txtMetFF05LowerBound.TabIndex = 2
        'txtMetFF04LowerBound
        Me.txtMetFF04LowerBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF04LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF04LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF04LowerBound.Location = New System.Drawing.Point(416, 97)
        Me.txtMetFF04LowerBound.Name = "txtMetFF04LowerBound"
        Me.txtMetFF04LowerBound.Size = New System.Drawing.Size(76, 26)
        Me.txtMetFF04LowerBound.TabIndex = 2
        'txtMetFF03LowerBound
        Me.txtMetFF03LowerBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF03LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF03LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF03LowerBound.Location = New System.Drawing.Point(332, 97)
        Me.txtMetFF03LowerBound.Name = "txtMetFF03LowerBound"
        Me.txtMetFF03LowerBound.Size = New System.Drawing.Size(78, 26)
        Me.txtMetFF03LowerBound.TabIndex = 2
        'txtMetFF02LowerBound
        Me.txtMetFF02LowerBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF02LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF02LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF02LowerBound.Location = New System.Drawing.Point(248, 97)
        Me.txtMetFF02LowerBound.Name = "txtMetFF02LowerBound"
        Me.txtMetFF02LowerBound.Size = New System.Drawing.Size(78, 26)
        Me.txtMetFF02LowerBound.TabIndex = 2
        'txtMetFF01LowerBound
        Me.txtMetFF01LowerBound.BackColor = System.Drawing.Color.Cyan
        Me.txtMetFF01LowerBound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMetFF01LowerBound.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetFF01LowerBound.Location = New System.Drawing.Point(167, 97)
        Me.txtMetFF01LowerBound.Name = "txtMetFF01LowerBound"
        Me.txtMetFF01LowerBound.Size = New System.Drawing.Size(75, 26)
        Me.txtMetFF01LowerBound.TabIndex = 2
        'ckbMetFF05Fixed
        Me.ckbMetFF05Fixed.AutoSize = True
        Me.ckbMetFF05Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbMetFF05Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbMetFF05Fixed.Location = New System.Drawing.Point(498, 34)
        Me.ckbMetFF05Fixed.Name = "ckbMetFF05Fixed"
        Me.ckbMetFF05Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbMetFF05Fixed.TabIndex = 1
        Me.ckbMetFF05Fixed.Text = "KP01"
        Me.ckbMetFF05Fixed.UseVisualStyleBackColor = True
        'ckbMetFF04Fixed
        Me.ckbMetFF04Fixed.AutoSize = True
        Me.ckbMetFF04Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbMetFF04Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbMetFF04Fixed.Location = New System.Drawing.Point(416, 33)
        Me.ckbMetFF04Fixed.Name = "ckbMetFF04Fixed"
        Me.ckbMetFF04Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbMetFF04Fixed.TabIndex = 1
        Me.ckbMetFF04Fixed.Text = "KP01"
        Me.ckbMetFF04Fixed.UseVisualStyleBackColor = True
        'ckbMetFF03Fixed
        Me.ckbMetFF03Fixed.AutoSize = True
        Me.ckbMetFF03Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbMetFF03Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbMetFF03Fixed.Location = New System.Drawing.Point(332, 34)
        Me.ckbMetFF03Fixed.Name = "ckbMetFF03Fixed"
        Me.ckbMetFF03Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbMetFF03Fixed.TabIndex = 1
        Me.ckbMetFF03Fixed.Text = "KP01"
        Me.ckbMetFF03Fixed.UseVisualStyleBackColor = True
        'ckbMetFF02Fixed
        Me.ckbMetFF02Fixed.AutoSize = True
        Me.ckbMetFF02Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbMetFF02Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbMetFF02Fixed.Location = New System.Drawing.Point(248, 34)
        Me.ckbMetFF02Fixed.Name = "ckbMetFF02Fixed"
        Me.ckbMetFF02Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbMetFF02Fixed.TabIndex = 1
        Me.ckbMetFF02Fixed.Text = "KP01"
        Me.ckbMetFF02Fixed.UseVisualStyleBackColor = True
        'ckbMetFF01Fixed
        Me.ckbMetFF01Fixed.AutoSize = True
        Me.ckbMetFF01Fixed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckbMetFF01Fixed.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckbMetFF01Fixed.Location = New System.Drawing.Point(167, 33)
        Me.ckbMetFF01Fixed.Name = "ckbMetFF01Fixed"
        Me.ckbMetFF01Fixed.Size = New System.Drawing.Size(64, 22)
        Me.ckbMetFF01Fixed.TabIndex = 1
        Me.ckbMetFF01Fixed.Text = "KP01"
        Me.ckbMetFF01Fixed.UseVisualStyleBackColor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Upper Bound"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(19, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 18)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Lower Bound"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 18)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Initial Value"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Fixed"
        'zedGraph
        Me.zedGraph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.zedGraph.Location = New System.Drawing.Point(3, 3)
        Me.zedGraph.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.zedGraph.Name = "zedGraph"
        Me.zedGraph.ScrollGrace = 0
        Me.zedGraph.ScrollMaxX = 0
        Me.zedGraph.ScrollMaxY = 0
        Me.zedGraph.ScrollMaxY2 = 0
        Me.zedGraph.ScrollMinX = 0
        Me.zedGraph.ScrollMinY = 0
        Me.zedGraph.ScrollMinY2 = 0
        Me.zedGraph.Size = New System.Drawing.Size(576, 303)
        Me.zedGraph.TabIndex = 0
        'PgridKinetic
        Me.PgridKinetic.DocCommentDescription.AutoEllipsis = True
        Me.PgridKinetic.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.PgridKinetic.DocCommentDescription.Location = New System.Drawing.Point(3, 18)
        Me.PgridKinetic.DocCommentDescription.Name = ""
        Me.PgridKinetic.DocCommentDescription.Size = New System.Drawing.Size(507, 37)
        Me.PgridKinetic.DocCommentDescription.TabIndex = 1
        Me.PgridKinetic.DocCommentImage = Nothing
        Me.PgridKinetic.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.PgridKinetic.DocCommentTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PgridKinetic.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.PgridKinetic.DocCommentTitle.Name = ""
        Me.PgridKinetic.DocCommentTitle.Size = New System.Drawing.Size(507, 15)
        Me.PgridKinetic.DocCommentTitle.TabIndex = 0
        Me.PgridKinetic.DocCommentTitle.UseMnemonic = False
        Me.PgridKinetic.DrawFlatToolbar = True
        Me.PgridKinetic.Location = New System.Drawing.Point(619, 12)
        Me.PgridKinetic.Name = "PgridKinetic"
        Me.PgridKinetic.Size = New System.Drawing.Size(513, 747)
        Me.PgridKinetic.TabIndex = 3
        Me.PgridKinetic.ToolStrip.AccessibleName = "ToolBar"
        Me.PgridKinetic.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.PgridKinetic.ToolStrip.AllowMerge = False
        Me.PgridKinetic.ToolStrip.AutoSize = False
        Me.PgridKinetic.ToolStrip.CanOverflow = False
        Me.PgridKinetic.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.PgridKinetic.ToolStrip.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PgridKinetic.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PgridKinetic.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.PgridKinetic.ToolStrip.Name = ""
        Me.PgridKinetic.ToolStrip.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.PgridKinetic.ToolStrip.Size = New System.Drawing.Size(513, 25)
        Me.PgridKinetic.ToolStrip.TabIndex = 1
        Me.PgridKinetic.ToolStrip.TabStop = True
        Me.PgridKinetic.ToolStrip.Text = "PropertyGridToolBar"
        'btnOK
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(991, 769)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(141, 31)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "&Ok"
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Visible = False
        'tcResidueInfo
        Me.tcResidueInfo.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcResidueInfo.Controls.Add(Me.tpResidueGraph)
        Me.tcResidueInfo.Controls.Add(Me.tpResidueProperties)
        Me.tcResidueInfo.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcResidueInfo.Location = New System.Drawing.Point(12, 423)
        Me.tcResidueInfo.Name = "tcResidueInfo"
        Me.tcResidueInfo.SelectedIndex = 0
        Me.tcResidueInfo.Size = New System.Drawing.Size(590, 343)
        Me.tcResidueInfo.TabIndex = 5
        'tpResidueGraph
        Me.tpResidueGraph.Controls.Add(Me.zedGraph)
        Me.tpResidueGraph.Location = New System.Drawing.Point(4, 30)
        Me.tpResidueGraph.Name = "tpResidueGraph"
        Me.tpResidueGraph.Padding = New System.Windows.Forms.Padding(3)
        Me.tpResidueGraph.Size = New System.Drawing.Size(582, 309)
        Me.tpResidueGraph.TabIndex = 0
        Me.tpResidueGraph.Text = "Residue graph"
        Me.tpResidueGraph.UseVisualStyleBackColor = True
        'tpResidueProperties
        Me.tpResidueProperties.Controls.Add(Me.PGridResidueData)
        Me.tpResidueProperties.Location = New System.Drawing.Point(4, 30)
        Me.tpResidueProperties.Name = "tpResidueProperties"
        Me.tpResidueProperties.Padding = New System.Windows.Forms.Padding(3)
        Me.tpResidueProperties.Size = New System.Drawing.Size(582, 309)
        Me.tpResidueProperties.TabIndex = 1
        Me.tpResidueProperties.Text = "Residue data"
        Me.tpResidueProperties.UseVisualStyleBackColor = True
        'PGridResidueData
        Me.PGridResidueData.DocCommentDescription.AutoEllipsis = True
        Me.PGridResidueData.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.PGridResidueData.DocCommentDescription.Location = New System.Drawing.Point(3, 24)
        Me.PGridResidueData.DocCommentDescription.Margin = New System.Windows.Forms.Padding(609953, 0, 609953, 0)
        Me.PGridResidueData.DocCommentDescription.Name = ""
        Me.PGridResidueData.DocCommentDescription.Size = New System.Drawing.Size(954, 54)
        Me.PGridResidueData.DocCommentDescription.TabIndex = 1
        Me.PGridResidueData.DocCommentImage = Nothing
        Me.PGridResidueData.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.PGridResidueData.DocCommentTitle.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.PGridResidueData.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.PGridResidueData.DocCommentTitle.Margin = New System.Windows.Forms.Padding(609953, 0, 609953, 0)
        Me.PGridResidueData.DocCommentTitle.Name = ""
        Me.PGridResidueData.DocCommentTitle.Size = New System.Drawing.Size(954, 21)
        Me.PGridResidueData.DocCommentTitle.TabIndex = 0
        Me.PGridResidueData.DocCommentTitle.UseMnemonic = False
        Me.PGridResidueData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PGridResidueData.Location = New System.Drawing.Point(3, 3)
        Me.PGridResidueData.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PGridResidueData.Name = "PGridResidueData"
        Me.PGridResidueData.Size = New System.Drawing.Size(576, 303)
        Me.PGridResidueData.TabIndex = 0
        Me.PGridResidueData.ToolbarVisible = False
        Me.PGridResidueData.ToolStrip.AccessibleName = "ToolBar"
        Me.PGridResidueData.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.PGridResidueData.ToolStrip.AllowMerge = False
        Me.PGridResidueData.ToolStrip.AutoSize = False
        Me.PGridResidueData.ToolStrip.CanOverflow = False
        Me.PGridResidueData.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.PGridResidueData.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PGridResidueData.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.PGridResidueData.ToolStrip.Name = ""
        Me.PGridResidueData.ToolStrip.Padding = New System.Windows.Forms.Padding(365972, 0, 219583, 0)
        Me.PGridResidueData.ToolStrip.Size = New System.Drawing.Size(34046639, 44006)
        Me.PGridResidueData.ToolStrip.TabIndex = 1
        Me.PGridResidueData.ToolStrip.TabStop = True
        Me.PGridResidueData.ToolStrip.Text = "PropertyGridToolBar"
        Me.PGridResidueData.ToolStrip.Visible = False
        'frmModelProperties
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(1144, 807)
        Me.Controls.Add(Me.tcResidueInfo)
        Me.Controls.Add(Me.grbKinParAndStateVar)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PgridKinetic)
        Me.Controls.Add(Me.grbMetFF)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmModelProperties"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmModelProperties"
        Me.TopMost = True
        Me.grbKinParAndStateVar.ResumeLayout(False)
        Me.grbKinParAndStateVar.PerformLayout()
        CType(Me.nudStateVarInitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKinPar03InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKinPar02InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKinPar01InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbMetFF.ResumeLayout(False)
        Me.grbMetFF.PerformLayout()
        CType(Me.nudMetFF05InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMetFF04InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMetFF03InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMetFF02InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMetFF01InitialValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcResidueInfo.ResumeLayout(False)
        Me.tpResidueGraph.ResumeLayout(False)
        Me.tpResidueProperties.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
