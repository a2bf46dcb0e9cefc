' Declares a Windows Forms window with a status strip, an error provider and a menu strip whose
' items cover loading and saving, views, project, preferences, results, data and help. It also
' holds public state for model controls, residue data, settings, a list of R scripts, two dates,
' the calling start form and two flags. Dispose releases the designer's component container before
' handing off to the base form.
Imports System.Math
Imports Settings
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPathWay
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit dispose (disposing True), not on the
            ' finalizer path; the null check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses, and assigning a new
    ''' control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tsStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLoadResidueData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLoadKinGUIIModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiSwitchView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSaveKinGUIIModel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiViewRScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiInstallPackages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUpdatePackages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRun As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The ErrorProvider shows an icon beside any control given a non-empty error message.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tsmiOptimizer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunInclBatchScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAppendBatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiNewBatchFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReassignResidueData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGetInitialValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiReassignresiduesFromFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiShowchangelog As System.Windows.Forms.ToolStripMenuItem

#Region "Data private to this class"


    ''' <summary>
    ''' These public fields are not initialised here, so object fields stay Nothing until assigned.
    ''' </summary>
    Public MyKinGUIIControls As KinGUIIControls.KinGUIIControls
    Public MyResidueData As ResidueData.ResidueData
    Public MySettings As Settings.GeneralSettings
    Public RScripts As List(Of RScript)
    ''' <summary>
    ''' Until set, both Date fields hold Date.MinValue.
    ''' </summary>
    Public TODate As Date
    Public EDate As Date
    Public myCaller As frmStart
    ''' <summary>
    ''' Both flags default to False until assigned.
    ''' </summary>
    Public ProVersion As Boolean
    Public isNetworkDeployed As Boolean
#End Region

End Class
