Partial Class frmPathWay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ResidueData1 As KinGUIIControls.CompartmentResidueData = New KinGUIIControls.CompartmentResidueData()
        Dim Kinetic1 As Kinetic.Kinetic = New Kinetic.Kinetic()
        Dim DFOP1 As Kinetic.DFOP = New Kinetic.DFOP()
        Dim g1 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k11 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k21 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M01 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim FOMC1 As Kinetic.FOMC = New Kinetic.FOMC()
        Dim alpha1 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim beta1 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M01_2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim HS1 As Kinetic.HS = New Kinetic.HS()
        Dim kFast1 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim kSlow1 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M01_3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim tb1 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim SFO1 As Kinetic.SFO = New Kinetic.SFO()
        Dim M01_4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim RateConstant1 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim XML_Info1 As KinGUIIControls.CompartmentXML_Info = New KinGUIIControls.CompartmentXML_Info()
        Dim ResidueData2 As KinGUIIControls.CompartmentResidueData = New KinGUIIControls.CompartmentResidueData()
        Dim Kinetic2 As Kinetic.Kinetic = New Kinetic.Kinetic()
        Dim DFOP2 As Kinetic.DFOP = New Kinetic.DFOP()
        Dim g2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k12 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k22 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M02 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim FOMC2 As Kinetic.FOMC = New Kinetic.FOMC()
        Dim alpha2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim beta2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M02_2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim HS2 As Kinetic.HS = New Kinetic.HS()
        Dim kFast2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim kSlow2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M02_3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim tb2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim SFO2 As Kinetic.SFO = New Kinetic.SFO()
        Dim M02_4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim RateConstant2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim XML_Info2 As KinGUIIControls.CompartmentXML_Info = New KinGUIIControls.CompartmentXML_Info()
        Dim ResidueData3 As KinGUIIControls.CompartmentResidueData = New KinGUIIControls.CompartmentResidueData()
        Dim Kinetic3 As Kinetic.Kinetic = New Kinetic.Kinetic()
        Dim DFOP3 As Kinetic.DFOP = New Kinetic.DFOP()
        Dim g3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k13 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k23 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M03 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim FOMC3 As Kinetic.FOMC = New Kinetic.FOMC()
        Dim alpha3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim beta3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M03_2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim HS3 As Kinetic.HS = New Kinetic.HS()
        Dim kFast3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim kSlow3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M03_3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim tb3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim SFO3 As Kinetic.SFO = New Kinetic.SFO()
        Dim M03_4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim RateConstant3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim XML_Info3 As KinGUIIControls.CompartmentXML_Info = New KinGUIIControls.CompartmentXML_Info()
        Dim ResidueData4 As KinGUIIControls.CompartmentResidueData = New KinGUIIControls.CompartmentResidueData()
        Dim Kinetic4 As Kinetic.Kinetic = New Kinetic.Kinetic()
        Dim DFOP4 As Kinetic.DFOP = New Kinetic.DFOP()
        Dim g4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k14 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k24 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M04 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim FOMC4 As Kinetic.FOMC = New Kinetic.FOMC()
        Dim alpha4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim beta4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M04_2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim HS4 As Kinetic.HS = New Kinetic.HS()
        Dim kFast4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim kSlow4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M04_3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim tb4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim SFO4 As Kinetic.SFO = New Kinetic.SFO()
        Dim M04_4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim RateConstant4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim XML_Info4 As KinGUIIControls.CompartmentXML_Info = New KinGUIIControls.CompartmentXML_Info()
        Dim ResidueData5 As KinGUIIControls.CompartmentResidueData = New KinGUIIControls.CompartmentResidueData()
        Dim Kinetic5 As Kinetic.Kinetic = New Kinetic.Kinetic()
        Dim DFOP5 As Kinetic.DFOP = New Kinetic.DFOP()
        Dim g5 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k15 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim k25 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M05 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim FOMC5 As Kinetic.FOMC = New Kinetic.FOMC()
        Dim alpha5 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim beta5 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M05_2 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim HS5 As Kinetic.HS = New Kinetic.HS()
        Dim kFast5 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim kSlow5 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim M05_3 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim tb5 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim SFO5 As Kinetic.SFO = New Kinetic.SFO()
        Dim M05_4 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim RateConstant5 As Kinetic.KineticParameter = New Kinetic.KineticParameter()
        Dim XML_Info5 As KinGUIIControls.CompartmentXML_Info = New KinGUIIControls.CompartmentXML_Info()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLoadResidueData = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLoadKinGUIIModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReassignresiduesFromFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveKinGUIIModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunInclBatchScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAppendBatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiNewBatchFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiInstallPackages = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUpdatePackages = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiData = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiReassignResidueData = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGetInitialValues = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSwitchView = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiViewRScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOptimizer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SinkA0 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkD3 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkC3 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkB3 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkA3 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkD2 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkC2 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkB2 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkA2 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkD1 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkC1 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkB1 = New KinGUIIControls.KinGUIICompartment()
        Me.SinkA1 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow39 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpD3 = New KinGUIIControls.KinGUIICompartment()
        Me.CmpD2 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow34 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpC3 = New KinGUIIControls.KinGUIICompartment()
        Me.CmpC2 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow21 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpB3 = New KinGUIIControls.KinGUIICompartment()
        Me.CmpB2 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow13 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpA3 = New KinGUIIControls.KinGUIICompartment()
        Me.CmpA2 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow38 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpD1 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow33 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpC1 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow37 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow32 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow20 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpB1 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow19 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow36 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow31 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow9 = New KinGUIIControls.KinGUIIArrow()
        Me.CmpA1 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow18 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow14 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow30 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow12 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow17 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow35 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow29 = New KinGUIIControls.KinGUIIArrow()
        Me.ArrowA0Sink = New KinGUIIControls.KinGUIIArrow()
        Me.CmpA0 = New KinGUIIControls.KinGUIICompartment()
        Me.KinGUIIArrow16 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow28 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow6 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow15 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow10 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow11 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow4 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow3 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow27 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow8 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow26 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow25 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow24 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow7 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow23 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow22 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow2 = New KinGUIIControls.KinGUIIArrow()
        Me.KinGUIIArrow5 = New KinGUIIControls.KinGUIIArrow()
        Me.ArrowA0A1 = New KinGUIIControls.KinGUIIArrow()
        Me.tsmiShowchangelog = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 699)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(919, 22)
        Me.StatusStrip.SizingGrip = False
        Me.StatusStrip.TabIndex = 11
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tsStatusLabel
        '
        Me.tsStatusLabel.Name = "tsStatusLabel"
        Me.tsStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'MenuStrip
        '
        Me.MenuStrip.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiData, Me.tsmiView, Me.tsmiProject, Me.tsmiOptimizer, Me.tsmiRun, Me.AboutToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(919, 26)
        Me.MenuStrip.TabIndex = 12
        Me.MenuStrip.Text = "MenuStrip"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLoad, Me.tsmiSave, Me.tsmiReset, Me.tsmiPreferences, Me.tsmiExit, Me.tsmiShowchangelog})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(60, 22)
        Me.tsmiFile.Text = "&File"
        '
        'tsmiLoad
        '
        Me.tsmiLoad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLoadResidueData, Me.tsmiLoadKinGUIIModel, Me.tsmiReassignresiduesFromFile})
        Me.tsmiLoad.Name = "tsmiLoad"
        Me.tsmiLoad.Size = New System.Drawing.Size(236, 22)
        Me.tsmiLoad.Text = "&Load"
        '
        'tsmiLoadResidueData
        '
        Me.tsmiLoadResidueData.Name = "tsmiLoadResidueData"
        Me.tsmiLoadResidueData.Size = New System.Drawing.Size(396, 22)
        Me.tsmiLoadResidueData.Text = "&Residue data"
        '
        'tsmiLoadKinGUIIModel
        '
        Me.tsmiLoadKinGUIIModel.Name = "tsmiLoadKinGUIIModel"
        Me.tsmiLoadKinGUIIModel.Size = New System.Drawing.Size(396, 22)
        Me.tsmiLoadKinGUIIModel.Text = "&KinGUII model"
        '
        'tsmiReassignresiduesFromFile
        '
        Me.tsmiReassignresiduesFromFile.Name = "tsmiReassignresiduesFromFile"
        Me.tsmiReassignresiduesFromFile.Size = New System.Drawing.Size(396, 22)
        Me.tsmiReassignresiduesFromFile.Text = "Re&assign residue data from file"
        '
        'tsmiSave
        '
        Me.tsmiSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiSaveKinGUIIModel, Me.tsmiRScript, Me.RunInclBatchScriptToolStripMenuItem})
        Me.tsmiSave.Name = "tsmiSave"
        Me.tsmiSave.Size = New System.Drawing.Size(236, 22)
        Me.tsmiSave.Text = "&Save"
        '
        'tsmiSaveKinGUIIModel
        '
        Me.tsmiSaveKinGUIIModel.Name = "tsmiSaveKinGUIIModel"
        Me.tsmiSaveKinGUIIModel.Size = New System.Drawing.Size(306, 22)
        Me.tsmiSaveKinGUIIModel.Text = "&KinGUII model"
        '
        'tsmiRScript
        '
        Me.tsmiRScript.Name = "tsmiRScript"
        Me.tsmiRScript.Size = New System.Drawing.Size(306, 22)
        Me.tsmiRScript.Text = "&R-Script"
        '
        'RunInclBatchScriptToolStripMenuItem
        '
        Me.RunInclBatchScriptToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAppendBatch, Me.tsmiNewBatchFile})
        Me.RunInclBatchScriptToolStripMenuItem.Name = "RunInclBatchScriptToolStripMenuItem"
        Me.RunInclBatchScriptToolStripMenuItem.Size = New System.Drawing.Size(306, 22)
        Me.RunInclBatchScriptToolStripMenuItem.Text = "Run incl. &batch script"
        Me.RunInclBatchScriptToolStripMenuItem.Visible = False
        '
        'tsmiAppendBatch
        '
        Me.tsmiAppendBatch.Name = "tsmiAppendBatch"
        Me.tsmiAppendBatch.Size = New System.Drawing.Size(146, 22)
        Me.tsmiAppendBatch.Text = "&Append"
        '
        'tsmiNewBatchFile
        '
        Me.tsmiNewBatchFile.Name = "tsmiNewBatchFile"
        Me.tsmiNewBatchFile.Size = New System.Drawing.Size(146, 22)
        Me.tsmiNewBatchFile.Text = "&New"
        '
        'tsmiReset
        '
        Me.tsmiReset.Name = "tsmiReset"
        Me.tsmiReset.Size = New System.Drawing.Size(236, 22)
        Me.tsmiReset.Text = "&Reset Workspace"
        '
        'tsmiPreferences
        '
        Me.tsmiPreferences.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiPath, Me.tsmiInstallPackages, Me.tsmiUpdatePackages})
        Me.tsmiPreferences.Name = "tsmiPreferences"
        Me.tsmiPreferences.Size = New System.Drawing.Size(236, 22)
        Me.tsmiPreferences.Text = "&Preferences"
        '
        'tsmiPath
        '
        Me.tsmiPath.Name = "tsmiPath"
        Me.tsmiPath.Size = New System.Drawing.Size(246, 22)
        Me.tsmiPath.Text = "&Paths"
        '
        'tsmiInstallPackages
        '
        Me.tsmiInstallPackages.Name = "tsmiInstallPackages"
        Me.tsmiInstallPackages.Size = New System.Drawing.Size(246, 22)
        Me.tsmiInstallPackages.Text = "&Install packages"
        Me.tsmiInstallPackages.Visible = False
        '
        'tsmiUpdatePackages
        '
        Me.tsmiUpdatePackages.Name = "tsmiUpdatePackages"
        Me.tsmiUpdatePackages.Size = New System.Drawing.Size(246, 22)
        Me.tsmiUpdatePackages.Text = "&Update  packages"
        Me.tsmiUpdatePackages.Visible = False
        '
        'tsmiExit
        '
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(236, 22)
        Me.tsmiExit.Text = "&Exit"
        '
        'tsmiData
        '
        Me.tsmiData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiReassignResidueData, Me.tsmiGetInitialValues})
        Me.tsmiData.Name = "tsmiData"
        Me.tsmiData.Size = New System.Drawing.Size(60, 22)
        Me.tsmiData.Text = "&Data"
        '
        'tsmiReassignResidueData
        '
        Me.tsmiReassignResidueData.Name = "tsmiReassignResidueData"
        Me.tsmiReassignResidueData.Size = New System.Drawing.Size(296, 22)
        Me.tsmiReassignResidueData.Text = "&Reassign residue data"
        Me.tsmiReassignResidueData.ToolTipText = "Not availabe if 'Load KinGUII model' was used"
        '
        'tsmiGetInitialValues
        '
        Me.tsmiGetInitialValues.Name = "tsmiGetInitialValues"
        Me.tsmiGetInitialValues.Size = New System.Drawing.Size(296, 22)
        Me.tsmiGetInitialValues.Text = "&Get initial values"
        '
        'tsmiView
        '
        Me.tsmiView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.tsmiSwitchView, Me.tsmiViewRScript, Me.tsmiResults})
        Me.tsmiView.Name = "tsmiView"
        Me.tsmiView.Size = New System.Drawing.Size(60, 22)
        Me.tsmiView.Text = "&View"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(303, 6)
        '
        'tsmiSwitchView
        '
        Me.tsmiSwitchView.Name = "tsmiSwitchView"
        Me.tsmiSwitchView.Size = New System.Drawing.Size(306, 22)
        Me.tsmiSwitchView.Text = "Used compartments only"
        '
        'tsmiViewRScript
        '
        Me.tsmiViewRScript.Name = "tsmiViewRScript"
        Me.tsmiViewRScript.Size = New System.Drawing.Size(306, 22)
        Me.tsmiViewRScript.Text = "R-&script"
        '
        'tsmiResults
        '
        Me.tsmiResults.Name = "tsmiResults"
        Me.tsmiResults.Size = New System.Drawing.Size(306, 22)
        Me.tsmiResults.Text = "&Results"
        '
        'tsmiProject
        '
        Me.tsmiProject.Name = "tsmiProject"
        Me.tsmiProject.Size = New System.Drawing.Size(90, 22)
        Me.tsmiProject.Text = "&Project"
        '
        'tsmiOptimizer
        '
        Me.tsmiOptimizer.Checked = True
        Me.tsmiOptimizer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmiOptimizer.Name = "tsmiOptimizer"
        Me.tsmiOptimizer.Size = New System.Drawing.Size(110, 22)
        Me.tsmiOptimizer.Text = "&Optimizer"
        '
        'tsmiRun
        '
        Me.tsmiRun.Name = "tsmiRun"
        Me.tsmiRun.Size = New System.Drawing.Size(50, 22)
        Me.tsmiRun.Text = "&Run"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(70, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'SinkA0
        '
        Me.SinkA0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SinkA0.Comp_Metabolites = New String(-1) {}
        Me.SinkA0.Comp_Parents = New String(-1) {}
        ResidueData1.NameFromFile = ""
        ResidueData1.ResidueData = New String(-1) {}
        ResidueData1.Weights = New String(-1) {}
        Me.SinkA0.CompartmentResidueData = ResidueData1
        Me.SinkA0.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinkA0.ForeColor = System.Drawing.Color.Gray
        DFOP1.Category = "Kinetic"
        DFOP1.Description = "Double First Order" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bi-exponential"
        DFOP1.DT501 = "6.931"
        DFOP1.DT502 = "69.315"
        g1.InitialValue = "0.5"
        g1.ParameterName = "ParameterName"
        g1.UpperBound = "Inf"
        DFOP1.g = g1
        k11.InitialValue = "0.1"
        k11.ParameterName = "ParameterName"
        k11.UpperBound = "Inf"
        DFOP1.k1 = k11
        k21.InitialValue = "0.01"
        k21.ParameterName = "ParameterName"
        k21.UpperBound = "Inf"
        DFOP1.k2 = k21
        M01.InitialValue = "0.1"
        M01.ParameterName = "ParameterName"
        M01.UpperBound = "Inf"
        DFOP1.M0 = M01
        DFOP1.mg = "0.5"
        DFOP1.mk1 = "0.1"
        DFOP1.mk2 = "0.01"
        DFOP1.Name = "DFOP"
        DFOP1.Used = False
        Kinetic1.DFOP = DFOP1
        alpha1.InitialValue = "0.1"
        alpha1.ParameterName = "ParameterName"
        alpha1.UpperBound = "Inf"
        FOMC1.alpha = alpha1
        beta1.InitialValue = "0.1"
        beta1.ParameterName = "ParameterName"
        beta1.UpperBound = "Inf"
        FOMC1.beta = beta1
        FOMC1.Category = "Kinetic"
        FOMC1.Description = "First Order Multi Compartment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gustafson and Holden"
        M01_2.InitialValue = "0.1"
        M01_2.ParameterName = "ParameterName"
        M01_2.UpperBound = "Inf"
        FOMC1.M0 = M01_2
        FOMC1.mAlpha = "0.1"
        FOMC1.mBeta = "0.1"
        FOMC1.Name = "FOMC"
        FOMC1.Used = False
        Kinetic1.FOMC = FOMC1
        HS1.Category = "Kinetic"
        HS1.Description = "Hockey Stick"
        HS1.DT50Fast = "6.931"
        HS1.DT50Slow = "69.315"
        kFast1.InitialValue = "0.1"
        kFast1.ParameterName = "ParameterName"
        kFast1.UpperBound = "Inf"
        HS1.kFast = kFast1
        kSlow1.InitialValue = "0.01"
        kSlow1.ParameterName = "ParameterName"
        kSlow1.UpperBound = "Inf"
        HS1.kSlow = kSlow1
        M01_3.InitialValue = "0.1"
        M01_3.ParameterName = "ParameterName"
        M01_3.UpperBound = "Inf"
        HS1.M0 = M01_3
        HS1.mkFast = "0.1"
        HS1.mkSlow = "0.01"
        HS1.mtb = "3"
        HS1.Name = "HS"
        tb1.InitialValue = "3"
        tb1.ParameterName = "ParameterName"
        tb1.UpperBound = "Inf"
        HS1.tb = tb1
        HS1.Used = False
        Kinetic1.HS = HS1
        SFO1.Category = "Kinetic"
        SFO1.Description = "Single First Order"
        SFO1.DT50 = "6.931"
        SFO1.DT90 = "23.026"
        M01_4.InitialValue = "0.1"
        M01_4.ParameterName = "ParameterName"
        M01_4.UpperBound = "Inf"
        SFO1.M0 = M01_4
        SFO1.mRateConstant = "0.1"
        SFO1.Name = "SFO"
        RateConstant1.InitialValue = "0.1"
        RateConstant1.ParameterName = "ParameterName"
        RateConstant1.UpperBound = "Inf"
        SFO1.RateConstant = RateConstant1
        SFO1.Used = True
        Kinetic1.SFO = SFO1
        Me.SinkA0.Kinetic = Kinetic1
        Me.SinkA0.Location = New System.Drawing.Point(635, 53)
        Me.SinkA0.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        Me.SinkA0.Name = "SinkA0"
        Me.SinkA0.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.SinkA0.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.SinkA0.Size = New System.Drawing.Size(55, 55)
        Me.SinkA0.TabIndex = 9
        Me.SinkA0.Text = "Sink"
        Me.SinkA0.UseVisualStyleBackColor = False
        XML_Info1.Comp_Metabolites = New String(-1) {}
        XML_Info1.Comp_Parents = New String(-1) {}
        XML_Info1.CompartmentName = ""
        XML_Info1.CompartmentResidueData = ResidueData1
        XML_Info1.Connected = False
        XML_Info1.Kinetic = Kinetic1
        XML_Info1.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        XML_Info1.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        XML_Info1.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A0
        Me.SinkA0.XML_Info = XML_Info1
        '
        'SinkD3
        '
        Me.SinkD3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SinkD3.Comp_Metabolites = New String(-1) {}
        Me.SinkD3.Comp_Parents = New String(-1) {}
        ResidueData2.NameFromFile = ""
        ResidueData2.ResidueData = New String(-1) {}
        ResidueData2.Weights = New String(-1) {}
        Me.SinkD3.CompartmentResidueData = ResidueData2
        Me.SinkD3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinkD3.ForeColor = System.Drawing.Color.Gray
        DFOP2.Category = "Kinetic"
        DFOP2.Description = "Double First Order" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bi-exponential"
        DFOP2.DT501 = "6.931"
        DFOP2.DT502 = "69.315"
        g2.InitialValue = "0.5"
        g2.ParameterName = "ParameterName"
        g2.UpperBound = "Inf"
        DFOP2.g = g2
        k12.InitialValue = "0.1"
        k12.ParameterName = "ParameterName"
        k12.UpperBound = "Inf"
        DFOP2.k1 = k12
        k22.InitialValue = "0.01"
        k22.ParameterName = "ParameterName"
        k22.UpperBound = "Inf"
        DFOP2.k2 = k22
        M02.InitialValue = "0.1"
        M02.ParameterName = "ParameterName"
        M02.UpperBound = "Inf"
        DFOP2.M0 = M02
        DFOP2.mg = "0.5"
        DFOP2.mk1 = "0.1"
        DFOP2.mk2 = "0.01"
        DFOP2.Name = "DFOP"
        DFOP2.Used = False
        Kinetic2.DFOP = DFOP2
        alpha2.InitialValue = "0.1"
        alpha2.ParameterName = "ParameterName"
        alpha2.UpperBound = "Inf"
        FOMC2.alpha = alpha2
        beta2.InitialValue = "0.1"
        beta2.ParameterName = "ParameterName"
        beta2.UpperBound = "Inf"
        FOMC2.beta = beta2
        FOMC2.Category = "Kinetic"
        FOMC2.Description = "First Order Multi Compartment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gustafson and Holden"
        M02_2.InitialValue = "0.1"
        M02_2.ParameterName = "ParameterName"
        M02_2.UpperBound = "Inf"
        FOMC2.M0 = M02_2
        FOMC2.mAlpha = "0.1"
        FOMC2.mBeta = "0.1"
        FOMC2.Name = "FOMC"
        FOMC2.Used = False
        Kinetic2.FOMC = FOMC2
        HS2.Category = "Kinetic"
        HS2.Description = "Hockey Stick"
        HS2.DT50Fast = "6.931"
        HS2.DT50Slow = "69.315"
        kFast2.InitialValue = "0.1"
        kFast2.ParameterName = "ParameterName"
        kFast2.UpperBound = "Inf"
        HS2.kFast = kFast2
        kSlow2.InitialValue = "0.01"
        kSlow2.ParameterName = "ParameterName"
        kSlow2.UpperBound = "Inf"
        HS2.kSlow = kSlow2
        M02_3.InitialValue = "0.1"
        M02_3.ParameterName = "ParameterName"
        M02_3.UpperBound = "Inf"
        HS2.M0 = M02_3
        HS2.mkFast = "0.1"
        HS2.mkSlow = "0.01"
        HS2.mtb = "3"
        HS2.Name = "HS"
        tb2.InitialValue = "3"
        tb2.ParameterName = "ParameterName"
        tb2.UpperBound = "Inf"
        HS2.tb = tb2
        HS2.Used = False
        Kinetic2.HS = HS2
        SFO2.Category = "Kinetic"
        SFO2.Description = "Single First Order"
        SFO2.DT50 = "6.931"
        SFO2.DT90 = "23.026"
        M02_4.InitialValue = "0.1"
        M02_4.ParameterName = "ParameterName"
        M02_4.UpperBound = "Inf"
        SFO2.M0 = M02_4
        SFO2.mRateConstant = "0.1"
        SFO2.Name = "SFO"
        RateConstant2.InitialValue = "0.1"
        RateConstant2.ParameterName = "ParameterName"
        RateConstant2.UpperBound = "Inf"
        SFO2.RateConstant = RateConstant2
        SFO2.Used = True
        Kinetic2.SFO = SFO2
        Me.SinkD3.Kinetic = Kinetic2
        Me.SinkD3.Location = New System.Drawing.Point(837, 631)
        Me.SinkD3.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        Me.SinkD3.Name = "SinkD3"
        Me.SinkD3.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.SinkD3.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.D3
        Me.SinkD3.Size = New System.Drawing.Size(55, 55)
        Me.SinkD3.TabIndex = 9
        Me.SinkD3.Text = "Sink"
        Me.SinkD3.UseVisualStyleBackColor = False
        XML_Info2.Comp_Metabolites = New String(-1) {}
        XML_Info2.Comp_Parents = New String(-1) {}
        XML_Info2.CompartmentName = ""
        XML_Info2.CompartmentResidueData = ResidueData2
        XML_Info2.Connected = False
        XML_Info2.Kinetic = Kinetic2
        XML_Info2.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        XML_Info2.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        XML_Info2.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.D3
        Me.SinkD3.XML_Info = XML_Info2
        '
        'SinkC3
        '
        Me.SinkC3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SinkC3.Comp_Metabolites = New String(-1) {}
        Me.SinkC3.Comp_Parents = New String(-1) {}
        ResidueData3.NameFromFile = ""
        ResidueData3.ResidueData = New String(-1) {}
        ResidueData3.Weights = New String(-1) {}
        Me.SinkC3.CompartmentResidueData = ResidueData3
        Me.SinkC3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinkC3.ForeColor = System.Drawing.Color.Gray
        DFOP3.Category = "Kinetic"
        DFOP3.Description = "Double First Order" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bi-exponential"
        DFOP3.DT501 = "6.931"
        DFOP3.DT502 = "69.315"
        g3.InitialValue = "0.5"
        g3.ParameterName = "ParameterName"
        g3.UpperBound = "Inf"
        DFOP3.g = g3
        k13.InitialValue = "0.1"
        k13.ParameterName = "ParameterName"
        k13.UpperBound = "Inf"
        DFOP3.k1 = k13
        k23.InitialValue = "0.01"
        k23.ParameterName = "ParameterName"
        k23.UpperBound = "Inf"
        DFOP3.k2 = k23
        M03.InitialValue = "0.1"
        M03.ParameterName = "ParameterName"
        M03.UpperBound = "Inf"
        DFOP3.M0 = M03
        DFOP3.mg = "0.5"
        DFOP3.mk1 = "0.1"
        DFOP3.mk2 = "0.01"
        DFOP3.Name = "DFOP"
        DFOP3.Used = False
        Kinetic3.DFOP = DFOP3
        alpha3.InitialValue = "0.1"
        alpha3.ParameterName = "ParameterName"
        alpha3.UpperBound = "Inf"
        FOMC3.alpha = alpha3
        beta3.InitialValue = "0.1"
        beta3.ParameterName = "ParameterName"
        beta3.UpperBound = "Inf"
        FOMC3.beta = beta3
        FOMC3.Category = "Kinetic"
        FOMC3.Description = "First Order Multi Compartment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gustafson and Holden"
        M03_2.InitialValue = "0.1"
        M03_2.ParameterName = "ParameterName"
        M03_2.UpperBound = "Inf"
        FOMC3.M0 = M03_2
        FOMC3.mAlpha = "0.1"
        FOMC3.mBeta = "0.1"
        FOMC3.Name = "FOMC"
        FOMC3.Used = False
        Kinetic3.FOMC = FOMC3
        HS3.Category = "Kinetic"
        HS3.Description = "Hockey Stick"
        HS3.DT50Fast = "6.931"
        HS3.DT50Slow = "69.315"
        kFast3.InitialValue = "0.1"
        kFast3.ParameterName = "ParameterName"
        kFast3.UpperBound = "Inf"
        HS3.kFast = kFast3
        kSlow3.InitialValue = "0.01"
        kSlow3.ParameterName = "ParameterName"
        kSlow3.UpperBound = "Inf"
        HS3.kSlow = kSlow3
        M03_3.InitialValue = "0.1"
        M03_3.ParameterName = "ParameterName"
        M03_3.UpperBound = "Inf"
        HS3.M0 = M03_3
        HS3.mkFast = "0.1"
        HS3.mkSlow = "0.01"
        HS3.mtb = "3"
        HS3.Name = "HS"
        tb3.InitialValue = "3"
        tb3.ParameterName = "ParameterName"
        tb3.UpperBound = "Inf"
        HS3.tb = tb3
        HS3.Used = False
        Kinetic3.HS = HS3
        SFO3.Category = "Kinetic"
        SFO3.Description = "Single First Order"
        SFO3.DT50 = "6.931"
        SFO3.DT90 = "23.026"
        M03_4.InitialValue = "0.1"
        M03_4.ParameterName = "ParameterName"
        M03_4.UpperBound = "Inf"
        SFO3.M0 = M03_4
        SFO3.mRateConstant = "0.1"
        SFO3.Name = "SFO"
        RateConstant3.InitialValue = "0.1"
        RateConstant3.ParameterName = "ParameterName"
        RateConstant3.UpperBound = "Inf"
        SFO3.RateConstant = RateConstant3
        SFO3.Used = True
        Kinetic3.SFO = SFO3
        Me.SinkC3.Kinetic = Kinetic3
        Me.SinkC3.Location = New System.Drawing.Point(607, 632)
        Me.SinkC3.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        Me.SinkC3.Name = "SinkC3"
        Me.SinkC3.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.SinkC3.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        Me.SinkC3.Size = New System.Drawing.Size(55, 55)
        Me.SinkC3.TabIndex = 9
        Me.SinkC3.Text = "Sink"
        Me.SinkC3.UseVisualStyleBackColor = False
        XML_Info3.Comp_Metabolites = New String(-1) {}
        XML_Info3.Comp_Parents = New String(-1) {}
        XML_Info3.CompartmentName = ""
        XML_Info3.CompartmentResidueData = ResidueData3
        XML_Info3.Connected = False
        XML_Info3.Kinetic = Kinetic3
        XML_Info3.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        XML_Info3.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        XML_Info3.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.C3
        Me.SinkC3.XML_Info = XML_Info3
        '
        'SinkB3
        '
        Me.SinkB3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SinkB3.Comp_Metabolites = New String(-1) {}
        Me.SinkB3.Comp_Parents = New String(-1) {}
        ResidueData4.NameFromFile = ""
        ResidueData4.ResidueData = New String(-1) {}
        ResidueData4.Weights = New String(-1) {}
        Me.SinkB3.CompartmentResidueData = ResidueData4
        Me.SinkB3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinkB3.ForeColor = System.Drawing.Color.Gray
        DFOP4.Category = "Kinetic"
        DFOP4.Description = "Double First Order" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bi-exponential"
        DFOP4.DT501 = "6.931"
        DFOP4.DT502 = "69.315"
        g4.InitialValue = "0.5"
        g4.ParameterName = "ParameterName"
        g4.UpperBound = "Inf"
        DFOP4.g = g4
        k14.InitialValue = "0.1"
        k14.ParameterName = "ParameterName"
        k14.UpperBound = "Inf"
        DFOP4.k1 = k14
        k24.InitialValue = "0.01"
        k24.ParameterName = "ParameterName"
        k24.UpperBound = "Inf"
        DFOP4.k2 = k24
        M04.InitialValue = "0.1"
        M04.ParameterName = "ParameterName"
        M04.UpperBound = "Inf"
        DFOP4.M0 = M04
        DFOP4.mg = "0.5"
        DFOP4.mk1 = "0.1"
        DFOP4.mk2 = "0.01"
        DFOP4.Name = "DFOP"
        DFOP4.Used = False
        Kinetic4.DFOP = DFOP4
        alpha4.InitialValue = "0.1"
        alpha4.ParameterName = "ParameterName"
        alpha4.UpperBound = "Inf"
        FOMC4.alpha = alpha4
        beta4.InitialValue = "0.1"
        beta4.ParameterName = "ParameterName"
        beta4.UpperBound = "Inf"
        FOMC4.beta = beta4
        FOMC4.Category = "Kinetic"
        FOMC4.Description = "First Order Multi Compartment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gustafson and Holden"
        M04_2.InitialValue = "0.1"
        M04_2.ParameterName = "ParameterName"
        M04_2.UpperBound = "Inf"
        FOMC4.M0 = M04_2
        FOMC4.mAlpha = "0.1"
        FOMC4.mBeta = "0.1"
        FOMC4.Name = "FOMC"
        FOMC4.Used = False
        Kinetic4.FOMC = FOMC4
        HS4.Category = "Kinetic"
        HS4.Description = "Hockey Stick"
        HS4.DT50Fast = "6.931"
        HS4.DT50Slow = "69.315"
        kFast4.InitialValue = "0.1"
        kFast4.ParameterName = "ParameterName"
        kFast4.UpperBound = "Inf"
        HS4.kFast = kFast4
        kSlow4.InitialValue = "0.01"
        kSlow4.ParameterName = "ParameterName"
        kSlow4.UpperBound = "Inf"
        HS4.kSlow = kSlow4
        M04_3.InitialValue = "0.1"
        M04_3.ParameterName = "ParameterName"
        M04_3.UpperBound = "Inf"
        HS4.M0 = M04_3
        HS4.mkFast = "0.1"
        HS4.mkSlow = "0.01"
        HS4.mtb = "3"
        HS4.Name = "HS"
        tb4.InitialValue = "3"
        tb4.ParameterName = "ParameterName"
        tb4.UpperBound = "Inf"
        HS4.tb = tb4
        HS4.Used = False
        Kinetic4.HS = HS4
        SFO4.Category = "Kinetic"
        SFO4.Description = "Single First Order"
        SFO4.DT50 = "6.931"
        SFO4.DT90 = "23.026"
        M04_4.InitialValue = "0.1"
        M04_4.ParameterName = "ParameterName"
        M04_4.UpperBound = "Inf"
        SFO4.M0 = M04_4
        SFO4.mRateConstant = "0.1"
        SFO4.Name = "SFO"
        RateConstant4.InitialValue = "0.1"
        RateConstant4.ParameterName = "ParameterName"
        RateConstant4.UpperBound = "Inf"
        SFO4.RateConstant = RateConstant4
        SFO4.Used = True
        Kinetic4.SFO = SFO4
        Me.SinkB3.Kinetic = Kinetic4
        Me.SinkB3.Location = New System.Drawing.Point(374, 631)
        Me.SinkB3.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        Me.SinkB3.Name = "SinkB3"
        Me.SinkB3.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.SinkB3.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        Me.SinkB3.Size = New System.Drawing.Size(55, 55)
        Me.SinkB3.TabIndex = 9
        Me.SinkB3.Text = "Sink"
        Me.SinkB3.UseVisualStyleBackColor = False
        XML_Info4.Comp_Metabolites = New String(-1) {}
        XML_Info4.Comp_Parents = New String(-1) {}
        XML_Info4.CompartmentName = ""
        XML_Info4.CompartmentResidueData = ResidueData4
        XML_Info4.Connected = False
        XML_Info4.Kinetic = Kinetic4
        XML_Info4.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        XML_Info4.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        XML_Info4.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.B3
        Me.SinkB3.XML_Info = XML_Info4
        '
        'SinkA3
        '
        Me.SinkA3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SinkA3.Comp_Metabolites = New String(-1) {}
        Me.SinkA3.Comp_Parents = New String(-1) {}
        ResidueData5.NameFromFile = ""
        ResidueData5.ResidueData = New String(-1) {}
        ResidueData5.Weights = New String(-1) {}
        Me.SinkA3.CompartmentResidueData = ResidueData5
        Me.SinkA3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinkA3.ForeColor = System.Drawing.Color.Gray
        DFOP5.Category = "Kinetic"
        DFOP5.Description = "Double First Order" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bi-exponential"
        DFOP5.DT501 = "6.931"
        DFOP5.DT502 = "69.315"
        g5.InitialValue = "0.5"
        g5.ParameterName = "ParameterName"
        g5.UpperBound = "Inf"
        DFOP5.g = g5
        k15.InitialValue = "0.1"
        k15.ParameterName = "ParameterName"
        k15.UpperBound = "Inf"
        DFOP5.k1 = k15
        k25.InitialValue = "0.01"
        k25.ParameterName = "ParameterName"
        k25.UpperBound = "Inf"
        DFOP5.k2 = k25
        M05.InitialValue = "0.1"
        M05.ParameterName = "ParameterName"
        M05.UpperBound = "Inf"
        DFOP5.M0 = M05
        DFOP5.mg = "0.5"
        DFOP5.mk1 = "0.1"
        DFOP5.mk2 = "0.01"
        DFOP5.Name = "DFOP"
        DFOP5.Used = False
        Kinetic5.DFOP = DFOP5
        alpha5.InitialValue = "0.1"
        alpha5.ParameterName = "ParameterName"
        alpha5.UpperBound = "Inf"
        FOMC5.alpha = alpha5
        beta5.InitialValue = "0.1"
        beta5.ParameterName = "ParameterName"
        beta5.UpperBound = "Inf"
        FOMC5.beta = beta5
        FOMC5.Category = "Kinetic"
        FOMC5.Description = "First Order Multi Compartment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gustafson and Holden"
        M05_2.InitialValue = "0.1"
        M05_2.ParameterName = "ParameterName"
        M05_2.UpperBound = "Inf"
        FOMC5.M0 = M05_2
        FOMC5.mAlpha = "0.1"
        FOMC5.mBeta = "0.1"
        FOMC5.Name = "FOMC"
        FOMC5.Used = False
        Kinetic5.FOMC = FOMC5
        HS5.Category = "Kinetic"
        HS5.Description = "Hockey Stick"
        HS5.DT50Fast = "6.931"
        HS5.DT50Slow = "69.315"
        kFast5.InitialValue = "0.1"
        kFast5.ParameterName = "ParameterName"
        kFast5.UpperBound = "Inf"
        HS5.kFast = kFast5
        kSlow5.InitialValue = "0.01"
        kSlow5.ParameterName = "ParameterName"
        kSlow5.UpperBound = "Inf"
        HS5.kSlow = kSlow5
        M05_3.InitialValue = "0.1"
        M05_3.ParameterName = "ParameterName"
        M05_3.UpperBound = "Inf"
        HS5.M0 = M05_3
        HS5.mkFast = "0.1"
        HS5.mkSlow = "0.01"
        HS5.mtb = "3"
        HS5.Name = "HS"
        tb5.InitialValue = "3"
        tb5.ParameterName = "ParameterName"
        tb5.UpperBound = "Inf"
        HS5.tb = tb5
        HS5.Used = False
        Kinetic5.HS = HS5
        SFO5.Category = "Kinetic"
        SFO5.Description = "Single First Order"
        SFO5.DT50 = "6.931"
        SFO5.DT90 = "23.026"
        M05_4.InitialValue = "0.1"
        M05_4.ParameterName = "ParameterName"
        M05_4.UpperBound = "Inf"
        SFO5.M0 = M05_4
        SFO5.mRateConstant = "0.1"
        SFO5.Name = "SFO"
        RateConstant5.InitialValue = "0.1"
        RateConstant5.ParameterName = "ParameterName"
        RateConstant5.UpperBound = "Inf"
        SFO5.RateConstant = RateConstant5
        SFO5.Used = True
        Kinetic5.SFO = SFO5
        Me.SinkA3.Kinetic = Kinetic5
        Me.SinkA3.Location = New System.Drawing.Point(141, 632)
        Me.SinkA3.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        Me.SinkA3.Name = "SinkA3"
        Me.SinkA3.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        Me.SinkA3.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A3
        Me.SinkA3.Size = New System.Drawing.Size(55, 55)
        Me.SinkA3.TabIndex = 9
        Me.SinkA3.Text = "Sink"
        Me.SinkA3.UseVisualStyleBackColor = False
        XML_Info5.Comp_Metabolites = New String(-1) {}
        XML_Info5.Comp_Parents = New String(-1) {}
        XML_Info5.CompartmentName = ""
        XML_Info5.CompartmentResidueData = ResidueData5
        XML_Info5.Connected = False
        XML_Info5.Kinetic = Kinetic5
        XML_Info5.MetaboliteFFArray = New KinGUIIControls.MetaboliteFF(-1) {}
        XML_Info5.PathwayPosition = KinGUIIControls.KinGUIIControls.ePosition.Sink
        XML_Info5.SinkParentPosition = KinGUIIControls.KinGUIIControls.ePosition.A3
        Me.SinkA3.XML_Info = XML_Info5
        '
        'SinkD2
        '
        Me.SinkD2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SinkD2.Comp_Metabolites = New String(-1) {}
        Me.SinkD2.Comp_Parents = New String(-1) {}
        Me.InitializeSinks()
        Me.InitializeSecondAndThirdMetabolites()
        Me.InitializeFirstMetabolites()
        Me.InitializeParentAndLayout()
    End Sub

End Class
