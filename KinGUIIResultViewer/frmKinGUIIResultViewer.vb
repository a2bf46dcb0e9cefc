' Designer-side half of a result viewer form that uses the ZedGraph library. It releases its
' component container on disposal and holds run details as fields: project, trial, working folder,
' output and graph-data file names with matching string arrays, the calling start form, and a
' version string.
Imports ZedGraph

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKinGUIIResultViewer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal; a finalizer call leaves them
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so base disposal still runs if a component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvRank As DataGridViewTextBoxColumn
    Friend WithEvents SaveAppendixToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmiStdAppendix As ToolStripMenuItem

#Region " Private declarations"

    Public ProjectName As String
    Public TrialName As String
    Public WorkingDir As String

    Private m_OutputFilename As String
    Private m_GraphDataFileName As String
    Private m_OutputFile() As String
    Private m_GraphDataFile() As String

    Public myCaller As frmStart 'calling form

    Public VersionNumber As String


#End Region 'Private declarations

End Class
