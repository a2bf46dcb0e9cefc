<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMCMCGraphs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMCMCGraphs))
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.pbCorrelation = New System.Windows.Forms.PictureBox()
        Me.pbDensity = New System.Windows.Forms.PictureBox()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDensityGraphFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCorrelationGraphFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiShowDensity = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiShowCorrelation = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiShowBoth = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiChangeSplitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsslblFilenames = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        CType(Me.pbCorrelation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer
        '
        Me.SplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.pbCorrelation)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.pbDensity)
        Me.SplitContainer.Size = New System.Drawing.Size(770, 813)
        Me.SplitContainer.SplitterDistance = 391
        Me.SplitContainer.TabIndex = 0
        '
        'pbCorrelation
        '
        Me.pbCorrelation.BackColor = System.Drawing.Color.White
        Me.pbCorrelation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbCorrelation.Location = New System.Drawing.Point(0, 0)
        Me.pbCorrelation.Name = "pbCorrelation"
        Me.pbCorrelation.Size = New System.Drawing.Size(770, 391)
        Me.pbCorrelation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCorrelation.TabIndex = 0
        Me.pbCorrelation.TabStop = False
        '
        'pbDensity
        '
        Me.pbDensity.BackColor = System.Drawing.Color.White
        Me.pbDensity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbDensity.Location = New System.Drawing.Point(0, 0)
        Me.pbDensity.Name = "pbDensity"
        Me.pbDensity.Size = New System.Drawing.Size(770, 418)
        Me.pbDensity.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbDensity.TabIndex = 0
        Me.pbDensity.TabStop = False
        Me.pbDensity.WaitOnLoad = True
        '
        'MenuStrip
        '
        Me.MenuStrip.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ShowToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(770, 26)
        Me.MenuStrip.TabIndex = 1
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExit, Me.OpenToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(60, 22)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'tsmiExit
        '
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(126, 22)
        Me.tsmiExit.Text = "&Exit"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiDensityGraphFile, Me.tsmiCorrelationGraphFile})
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'tsmiDensityGraphFile
        '
        Me.tsmiDensityGraphFile.Name = "tsmiDensityGraphFile"
        Me.tsmiDensityGraphFile.Size = New System.Drawing.Size(306, 22)
        Me.tsmiDensityGraphFile.Text = "&Density graph file"
        '
        'tsmiCorrelationGraphFile
        '
        Me.tsmiCorrelationGraphFile.Name = "tsmiCorrelationGraphFile"
        Me.tsmiCorrelationGraphFile.Size = New System.Drawing.Size(306, 22)
        Me.tsmiCorrelationGraphFile.Text = "&Correlation graph file"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiShowDensity, Me.tsmiShowCorrelation, Me.tsmiShowBoth, Me.tsmiChangeSplitter})
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(60, 22)
        Me.ShowToolStripMenuItem.Text = "&Show"
        '
        'tsmiShowDensity
        '
        Me.tsmiShowDensity.Name = "tsmiShowDensity"
        Me.tsmiShowDensity.Size = New System.Drawing.Size(356, 22)
        Me.tsmiShowDensity.Text = "&Density"
        '
        'tsmiShowCorrelation
        '
        Me.tsmiShowCorrelation.Name = "tsmiShowCorrelation"
        Me.tsmiShowCorrelation.Size = New System.Drawing.Size(356, 22)
        Me.tsmiShowCorrelation.Text = "&Correlation"
        '
        'tsmiShowBoth
        '
        Me.tsmiShowBoth.Name = "tsmiShowBoth"
        Me.tsmiShowBoth.Size = New System.Drawing.Size(356, 22)
        Me.tsmiShowBoth.Text = "&Both"
        '
        'tsmiChangeSplitter
        '
        Me.tsmiChangeSplitter.Name = "tsmiChangeSplitter"
        Me.tsmiChangeSplitter.Size = New System.Drawing.Size(356, 22)
        Me.tsmiChangeSplitter.Text = "&Change splitter orientation"
        '
        'StatusStrip
        '
        Me.StatusStrip.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblFilenames})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 843)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(770, 22)
        Me.StatusStrip.TabIndex = 2
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'tsslblFilenames
        '
        Me.tsslblFilenames.Name = "tsslblFilenames"
        Me.tsslblFilenames.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.tsslblFilenames.Size = New System.Drawing.Size(218, 17)
        Me.tsslblFilenames.Text = "ToolStripStatusLabel1"
        Me.tsslblFilenames.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMCMCGraphs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 865)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.MenuStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMCMCGraphs"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmMCMCGraphs"
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        CType(Me.pbCorrelation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents pbCorrelation As System.Windows.Forms.PictureBox
    Friend WithEvents pbDensity As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiShowDensity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiShowCorrelation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiShowBoth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsslblFilenames As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents tsmiChangeSplitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDensityGraphFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCorrelationGraphFile As System.Windows.Forms.ToolStripMenuItem
End Class
