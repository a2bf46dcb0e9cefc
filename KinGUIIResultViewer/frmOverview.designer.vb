<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverview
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOverview))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.zedOverview = New ZedGraph.ZedGraphControl
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.dgvOverview = New System.Windows.Forms.DataGridView
        Me.rtbAppendix = New System.Windows.Forms.RichTextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.CompartmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tscmbCompartment = New System.Windows.Forms.ToolStripComboBox
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataOverviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HorizontalSplitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerticalSplitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BothToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SFOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DFOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FOMCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SymbolSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsSymbolSize = New System.Windows.Forms.ToolStripTextBox
        Me.LineWithToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsLineWith = New System.Windows.Forms.ToolStripTextBox
        Me.SaveAppendixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvKinetic = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvOVCompartment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvOVDT50 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvOVChi2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvOVr2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvOVT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvRank = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgvOverview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 26)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.zedOverview)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1100, 590)
        Me.SplitContainer1.SplitterDistance = 517
        Me.SplitContainer1.SplitterWidth = 7
        Me.SplitContainer1.TabIndex = 0
        '
        'zedOverview
        '
        Me.zedOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.zedOverview.Location = New System.Drawing.Point(0, 0)
        Me.zedOverview.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.zedOverview.Name = "zedOverview"
        Me.zedOverview.ScrollGrace = 0
        Me.zedOverview.ScrollMaxX = 0
        Me.zedOverview.ScrollMaxY = 0
        Me.zedOverview.ScrollMaxY2 = 0
        Me.zedOverview.ScrollMinX = 0
        Me.zedOverview.ScrollMinY = 0
        Me.zedOverview.ScrollMinY2 = 0
        Me.zedOverview.Size = New System.Drawing.Size(517, 590)
        Me.zedOverview.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgvOverview)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.rtbAppendix)
        Me.SplitContainer2.Size = New System.Drawing.Size(576, 590)
        Me.SplitContainer2.SplitterDistance = 192
        Me.SplitContainer2.TabIndex = 3
        '
        'dgvOverview
        '
        Me.dgvOverview.AllowUserToAddRows = False
        Me.dgvOverview.AllowUserToDeleteRows = False
        Me.dgvOverview.AllowUserToOrderColumns = True
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvOverview.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvOverview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvOverview.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvOverview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOverview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvKinetic, Me.dgvOVCompartment, Me.dgvOVDT50, Me.dgvOVChi2, Me.dgvOVr2, Me.dgvOVT, Me.dgvRank})
        Me.dgvOverview.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOverview.Location = New System.Drawing.Point(0, 0)
        Me.dgvOverview.Name = "dgvOverview"
        Me.dgvOverview.RowTemplate.Height = 24
        Me.dgvOverview.Size = New System.Drawing.Size(576, 192)
        Me.dgvOverview.TabIndex = 3
        '
        'rtbAppendix
        '
        Me.rtbAppendix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbAppendix.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbAppendix.Location = New System.Drawing.Point(0, 0)
        Me.rtbAppendix.Name = "rtbAppendix"
        Me.rtbAppendix.Size = New System.Drawing.Size(576, 394)
        Me.rtbAppendix.TabIndex = 0
        Me.rtbAppendix.Text = ""
        Me.rtbAppendix.WordWrap = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompartmentToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ExitToolStripMenuItem, Me.SaveAppendixToolStripMenuItem, Me.ToolStripMenuItem1, Me.SFOToolStripMenuItem, Me.DFOPToolStripMenuItem, Me.FOMCToolStripMenuItem, Me.HSToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1100, 26)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip"
        '
        'CompartmentToolStripMenuItem
        '
        Me.CompartmentToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscmbCompartment})
        Me.CompartmentToolStripMenuItem.Name = "CompartmentToolStripMenuItem"
        Me.CompartmentToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.CompartmentToolStripMenuItem.Text = "&Compartment"
        '
        'tscmbCompartment
        '
        Me.tscmbCompartment.Name = "tscmbCompartment"
        Me.tscmbCompartment.Size = New System.Drawing.Size(121, 21)
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraphToolStripMenuItem, Me.DataOverviewToolStripMenuItem, Me.HorizontalSplitToolStripMenuItem, Me.VerticalSplitToolStripMenuItem, Me.BothToolStripMenuItem})
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(60, 22)
        Me.ShowToolStripMenuItem.Text = "&Show"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.GraphToolStripMenuItem.Text = "&Graph"
        '
        'DataOverviewToolStripMenuItem
        '
        Me.DataOverviewToolStripMenuItem.Name = "DataOverviewToolStripMenuItem"
        Me.DataOverviewToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.DataOverviewToolStripMenuItem.Text = "&Data Overview"
        '
        'HorizontalSplitToolStripMenuItem
        '
        Me.HorizontalSplitToolStripMenuItem.Name = "HorizontalSplitToolStripMenuItem"
        Me.HorizontalSplitToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.HorizontalSplitToolStripMenuItem.Text = "&Horizontal Split"
        '
        'VerticalSplitToolStripMenuItem
        '
        Me.VerticalSplitToolStripMenuItem.Name = "VerticalSplitToolStripMenuItem"
        Me.VerticalSplitToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.VerticalSplitToolStripMenuItem.Text = "&Vertical Split"
        '
        'BothToolStripMenuItem
        '
        Me.BothToolStripMenuItem.Name = "BothToolStripMenuItem"
        Me.BothToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.BothToolStripMenuItem.Text = "&Both"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(60, 22)
        Me.ExitToolStripMenuItem.Text = "&Exit"
        '
        'SFOToolStripMenuItem
        '
        Me.SFOToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SFOToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.SFOToolStripMenuItem.Name = "SFOToolStripMenuItem"
        Me.SFOToolStripMenuItem.Size = New System.Drawing.Size(50, 22)
        Me.SFOToolStripMenuItem.Text = "SFO"
        '
        'DFOPToolStripMenuItem
        '
        Me.DFOPToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DFOPToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DFOPToolStripMenuItem.Name = "DFOPToolStripMenuItem"
        Me.DFOPToolStripMenuItem.Size = New System.Drawing.Size(60, 22)
        Me.DFOPToolStripMenuItem.Text = "DFOP"
        '
        'HSToolStripMenuItem
        '
        Me.HSToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HSToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.HSToolStripMenuItem.Name = "HSToolStripMenuItem"
        Me.HSToolStripMenuItem.Size = New System.Drawing.Size(40, 22)
        Me.HSToolStripMenuItem.Text = "HS"
        '
        'FOMCToolStripMenuItem
        '
        Me.FOMCToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FOMCToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FOMCToolStripMenuItem.Name = "FOMCToolStripMenuItem"
        Me.FOMCToolStripMenuItem.Size = New System.Drawing.Size(60, 22)
        Me.FOMCToolStripMenuItem.Text = "FOMC"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SymbolSizeToolStripMenuItem, Me.LineWithToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(70, 22)
        Me.ToolStripMenuItem1.Text = "Graph"
        Me.ToolStripMenuItem1.Visible = False
        '
        'SymbolSizeToolStripMenuItem
        '
        Me.SymbolSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSymbolSize})
        Me.SymbolSizeToolStripMenuItem.Name = "SymbolSizeToolStripMenuItem"
        Me.SymbolSizeToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SymbolSizeToolStripMenuItem.Text = "Symbol size"
        '
        'tsSymbolSize
        '
        Me.tsSymbolSize.Name = "tsSymbolSize"
        Me.tsSymbolSize.Size = New System.Drawing.Size(100, 21)
        Me.tsSymbolSize.Text = "7"
        '
        'LineWithToolStripMenuItem
        '
        Me.LineWithToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsLineWith})
        Me.LineWithToolStripMenuItem.Name = "LineWithToolStripMenuItem"
        Me.LineWithToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.LineWithToolStripMenuItem.Text = "Line width"
        '
        'tsLineWith
        '
        Me.tsLineWith.Name = "tsLineWith"
        Me.tsLineWith.Size = New System.Drawing.Size(152, 21)
        Me.tsLineWith.Text = "3"
        '
        'SaveAppendixToolStripMenuItem
        '
        Me.SaveAppendixToolStripMenuItem.Name = "SaveAppendixToolStripMenuItem"
        Me.SaveAppendixToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SaveAppendixToolStripMenuItem.Text = "Save Appendix"
        Me.SaveAppendixToolStripMenuItem.Visible = False
        '
        'dgvKinetic
        '
        Me.dgvKinetic.HeaderText = "Kinetic"
        Me.dgvKinetic.Name = "dgvKinetic"
        Me.dgvKinetic.Width = 102
        '
        'dgvOVCompartment
        '
        Me.dgvOVCompartment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvOVCompartment.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvOVCompartment.HeaderText = "Compartment"
        Me.dgvOVCompartment.Name = "dgvOVCompartment"
        Me.dgvOVCompartment.Width = 142
        '
        'dgvOVDT50
        '
        Me.dgvOVDT50.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvOVDT50.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOVDT50.HeaderText = "EndPoint"
        Me.dgvOVDT50.Name = "dgvOVDT50"
        Me.dgvOVDT50.ToolTipText = "SFO ; DFOP ; HS = ln(2)/(k ; min(k1, k2))  || FOMC = DT90 *ln(2)/ln(10)  ;  DT90  " & _
            "= beta  *(10^(1/alpha)-1) "
        Me.dgvOVDT50.Width = 112
        '
        'dgvOVChi2
        '
        Me.dgvOVChi2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvOVChi2.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvOVChi2.HeaderText = "Chi2%"
        Me.dgvOVChi2.Name = "dgvOVChi2"
        Me.dgvOVChi2.Width = 82
        '
        'dgvOVr2
        '
        Me.dgvOVr2.HeaderText = "r2"
        Me.dgvOVr2.Name = "dgvOVr2"
        Me.dgvOVr2.Width = 52
        '
        'dgvOVT
        '
        Me.dgvOVT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvOVT.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvOVT.HeaderText = "T-Test"
        Me.dgvOVT.Name = "dgvOVT"
        Me.dgvOVT.Width = 92
        '
        'dgvRank
        '
        Me.dgvRank.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvRank.HeaderText = "Rank"
        Me.dgvRank.Name = "dgvRank"
        Me.dgvRank.ToolTipText = "Signif. codes:  0 '***' 0.001 '**' 0.01 '*' 0.05 '.' 0.1 ' ' 1"
        '
        'frmOverview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 616)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Name = "frmOverview"
        Me.Text = "frmOverview"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgvOverview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents zedOverview As ZedGraph.ZedGraphControl
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CompartmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmbCompartment As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataOverviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontalSplitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerticalSplitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BothToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SFOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DFOPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FOMCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSymbolSize As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents LineWithToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsLineWith As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvOverview As System.Windows.Forms.DataGridView
    Friend WithEvents rtbAppendix As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveAppendixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvKinetic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOVCompartment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOVDT50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOVChi2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOVr2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvOVT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvRank As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
