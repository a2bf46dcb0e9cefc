<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResidueData
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResidueData))
        Me.zedGraph = New ZedGraph.ZedGraphControl()
        Me.txtNameFromFile = New System.Windows.Forms.TextBox()
        Me.cbxPathwayPosition = New System.Windows.Forms.ComboBox()
        Me.dgvOvervievResidues = New System.Windows.Forms.DataGridView()
        Me.hsbNextPrevCompartment = New System.Windows.Forms.HScrollBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PGrid = New PropertyGridEx.PropertyGridEx()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mtbCompartmentName = New System.Windows.Forms.MaskedTextBox()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.nudOpacity = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxTopMost = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnShrink = New System.Windows.Forms.Button()
        Me.btnShowGraph = New System.Windows.Forms.Button()
        Me.btnResetPathWay = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgvOvervievResidues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip.SuspendLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'zedGraph
        '
        Me.zedGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.zedGraph.Location = New System.Drawing.Point(665, 44)
        Me.zedGraph.Name = "zedGraph"
        Me.zedGraph.ScrollGrace = 0.0R
        Me.zedGraph.ScrollMaxX = 0.0R
        Me.zedGraph.ScrollMaxY = 0.0R
        Me.zedGraph.ScrollMaxY2 = 0.0R
        Me.zedGraph.ScrollMinX = 0.0R
        Me.zedGraph.ScrollMinY = 0.0R
        Me.zedGraph.ScrollMinY2 = 0.0R
        Me.zedGraph.Size = New System.Drawing.Size(0, 696)
        Me.zedGraph.TabIndex = 1
        Me.zedGraph.TabStop = False
        Me.zedGraph.Visible = False
        '
        'txtNameFromFile
        '
        Me.txtNameFromFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtNameFromFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameFromFile.Enabled = False
        Me.txtNameFromFile.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameFromFile.Location = New System.Drawing.Point(223, 50)
        Me.txtNameFromFile.Name = "txtNameFromFile"
        Me.txtNameFromFile.ReadOnly = True
        Me.txtNameFromFile.Size = New System.Drawing.Size(407, 26)
        Me.txtNameFromFile.TabIndex = 2
        '
        'cbxPathwayPosition
        '
        Me.cbxPathwayPosition.Enabled = False
        Me.cbxPathwayPosition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxPathwayPosition.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxPathwayPosition.FormattingEnabled = True
        Me.cbxPathwayPosition.Items.AddRange(New Object() {"A0", "A1", "A2", "A3", "B1", "B2", "B3", "C1", "C2", "C3", "D1", "D2", "D3"})
        Me.cbxPathwayPosition.Location = New System.Drawing.Point(223, 117)
        Me.cbxPathwayPosition.Name = "cbxPathwayPosition"
        Me.cbxPathwayPosition.Size = New System.Drawing.Size(78, 26)
        Me.cbxPathwayPosition.TabIndex = 3
        '
        'dgvOvervievResidues
        '
        Me.dgvOvervievResidues.AllowUserToAddRows = False
        Me.dgvOvervievResidues.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvOvervievResidues.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOvervievResidues.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvOvervievResidues.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOvervievResidues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOvervievResidues.Location = New System.Drawing.Point(0, 0)
        Me.dgvOvervievResidues.Name = "dgvOvervievResidues"
        Me.dgvOvervievResidues.ReadOnly = True
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvOvervievResidues.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOvervievResidues.RowTemplate.Height = 24
        Me.dgvOvervievResidues.Size = New System.Drawing.Size(616, 322)
        Me.dgvOvervievResidues.TabIndex = 4
        '
        'hsbNextPrevCompartment
        '
        Me.hsbNextPrevCompartment.Enabled = False
        Me.hsbNextPrevCompartment.LargeChange = 1
        Me.hsbNextPrevCompartment.Location = New System.Drawing.Point(223, 5)
        Me.hsbNextPrevCompartment.Name = "hsbNextPrevCompartment"
        Me.hsbNextPrevCompartment.Size = New System.Drawing.Size(39, 26)
        Me.hsbNextPrevCompartment.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(69, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Name from file"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Enabled = False
        Me.Label2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Name used by KinGUII"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Pathway position"
        '
        'PGrid
        '
        '
        '
        '
        Me.PGrid.DocCommentDescription.AutoEllipsis = True
        Me.PGrid.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.PGrid.DocCommentDescription.Location = New System.Drawing.Point(3, 18)
        Me.PGrid.DocCommentDescription.Name = ""
        Me.PGrid.DocCommentDescription.Size = New System.Drawing.Size(0, 52)
        Me.PGrid.DocCommentDescription.TabIndex = 1
        Me.PGrid.DocCommentImage = Nothing
        '
        '
        '
        Me.PGrid.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.PGrid.DocCommentTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PGrid.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.PGrid.DocCommentTitle.Name = ""
        Me.PGrid.DocCommentTitle.Size = New System.Drawing.Size(0, 0)
        Me.PGrid.DocCommentTitle.TabIndex = 0
        Me.PGrid.DocCommentTitle.UseMnemonic = False
        Me.PGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PGrid.HelpVisible = False
        Me.PGrid.Location = New System.Drawing.Point(0, 0)
        Me.PGrid.Name = "PGrid"
        Me.PGrid.Size = New System.Drawing.Size(616, 234)
        Me.PGrid.TabIndex = 0
        Me.PGrid.ToolbarVisible = False
        '
        '
        '
        Me.PGrid.ToolStrip.AccessibleName = "ToolBar"
        Me.PGrid.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.PGrid.ToolStrip.AllowMerge = False
        Me.PGrid.ToolStrip.AutoSize = False
        Me.PGrid.ToolStrip.CanOverflow = False
        Me.PGrid.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.PGrid.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.PGrid.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.PGrid.ToolStrip.Name = ""
        Me.PGrid.ToolStrip.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.PGrid.ToolStrip.Size = New System.Drawing.Size(318, 25)
        Me.PGrid.ToolStrip.TabIndex = 1
        Me.PGrid.ToolStrip.TabStop = True
        Me.PGrid.ToolStrip.Text = "PropertyGridToolBar"
        Me.PGrid.ToolStrip.Visible = False
        '
        'StatusStrip
        '
        Me.StatusStrip.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatus})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 755)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(642, 22)
        Me.StatusStrip.TabIndex = 8
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tsStatus
        '
        Me.tsStatus.Name = "tsStatus"
        Me.tsStatus.Size = New System.Drawing.Size(0, 17)
        '
        'mtbCompartmentName
        '
        Me.mtbCompartmentName.AllowPromptAsInput = False
        Me.mtbCompartmentName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.mtbCompartmentName.AsciiOnly = True
        Me.mtbCompartmentName.BeepOnError = True
        Me.mtbCompartmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mtbCompartmentName.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mtbCompartmentName.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mtbCompartmentName.HidePromptOnLeave = True
        Me.mtbCompartmentName.Location = New System.Drawing.Point(223, 85)
        Me.mtbCompartmentName.Name = "mtbCompartmentName"
        Me.mtbCompartmentName.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mtbCompartmentName.RejectInputOnFirstFailure = True
        Me.mtbCompartmentName.Size = New System.Drawing.Size(407, 26)
        Me.mtbCompartmentName.TabIndex = 9
        Me.ToolTip.SetToolTip(Me.mtbCompartmentName, "Use only a-z, A-Z ,0-9 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "NEVER start with a number!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not more" & _
                " than 10 chars")
        '
        'SplitContainer
        '
        Me.SplitContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer.Location = New System.Drawing.Point(12, 180)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.PGrid)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.dgvOvervievResidues)
        Me.SplitContainer.Size = New System.Drawing.Size(616, 560)
        Me.SplitContainer.SplitterDistance = 234
        Me.SplitContainer.TabIndex = 10
        '
        'nudOpacity
        '
        Me.nudOpacity.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudOpacity.Location = New System.Drawing.Point(484, 140)
        Me.nudOpacity.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudOpacity.Name = "nudOpacity"
        Me.nudOpacity.Size = New System.Drawing.Size(60, 26)
        Me.nudOpacity.TabIndex = 11
        Me.nudOpacity.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudOpacity.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(550, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Opacity"
        Me.Label4.Visible = False
        '
        'cbxTopMost
        '
        Me.cbxTopMost.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxTopMost.AutoSize = True
        Me.cbxTopMost.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxTopMost.Location = New System.Drawing.Point(532, 117)
        Me.cbxTopMost.Name = "cbxTopMost"
        Me.cbxTopMost.Size = New System.Drawing.Size(87, 22)
        Me.cbxTopMost.TabIndex = 12
        Me.cbxTopMost.Text = "On top"
        Me.cbxTopMost.UseVisualStyleBackColor = True
        Me.cbxTopMost.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(29, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 18)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Select Compartment"
        '
        'btnShrink
        '
        Me.btnShrink.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShrink.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShrink.Location = New System.Drawing.Point(517, 5)
        Me.btnShrink.Name = "btnShrink"
        Me.btnShrink.Size = New System.Drawing.Size(111, 29)
        Me.btnShrink.TabIndex = 13
        Me.btnShrink.Text = "Details"
        Me.btnShrink.UseVisualStyleBackColor = True
        '
        'btnShowGraph
        '
        Me.btnShowGraph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowGraph.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowGraph.Location = New System.Drawing.Point(271, 4)
        Me.btnShowGraph.Name = "btnShowGraph"
        Me.btnShowGraph.Size = New System.Drawing.Size(125, 29)
        Me.btnShowGraph.TabIndex = 13
        Me.btnShowGraph.Text = "Show graph"
        Me.btnShowGraph.UseVisualStyleBackColor = True
        Me.btnShowGraph.Visible = False
        '
        'btnResetPathWay
        '
        Me.btnResetPathWay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResetPathWay.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPathWay.Location = New System.Drawing.Point(402, 5)
        Me.btnResetPathWay.Name = "btnResetPathWay"
        Me.btnResetPathWay.Size = New System.Drawing.Size(111, 29)
        Me.btnResetPathWay.TabIndex = 13
        Me.btnResetPathWay.Text = "Reset"
        Me.btnResetPathWay.UseVisualStyleBackColor = True
        Me.btnResetPathWay.Visible = False
        '
        'ToolTip
        '
        Me.ToolTip.AutomaticDelay = 0
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 10
        Me.ToolTip.ReshowDelay = 10
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'frmResidueData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 777)
        Me.Controls.Add(Me.btnShowGraph)
        Me.Controls.Add(Me.btnResetPathWay)
        Me.Controls.Add(Me.btnShrink)
        Me.Controls.Add(Me.cbxTopMost)
        Me.Controls.Add(Me.nudOpacity)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.zedGraph)
        Me.Controls.Add(Me.mtbCompartmentName)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.hsbNextPrevCompartment)
        Me.Controls.Add(Me.cbxPathwayPosition)
        Me.Controls.Add(Me.txtNameFromFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(650, 230)
        Me.Name = "frmResidueData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmResidueData"
        CType(Me.dgvOvervievResidues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        CType(Me.nudOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents zedGraph As ZedGraph.ZedGraphControl
    Friend WithEvents txtNameFromFile As System.Windows.Forms.TextBox
    Friend WithEvents cbxPathwayPosition As System.Windows.Forms.ComboBox
    Friend WithEvents dgvOvervievResidues As System.Windows.Forms.DataGridView
    Friend WithEvents hsbNextPrevCompartment As System.Windows.Forms.HScrollBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mtbCompartmentName As System.Windows.Forms.MaskedTextBox
    Friend WithEvents PGrid As PropertyGridEx.PropertyGridEx
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents nudOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnShrink As System.Windows.Forms.Button
    Friend WithEvents btnShowGraph As System.Windows.Forms.Button
    Friend WithEvents btnResetPathWay As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
