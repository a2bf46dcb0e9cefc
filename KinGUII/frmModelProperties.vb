' Declares the controls of a form as WithEvents fields, so event handlers can attach to them
' through Handles clauses, and overrides Dispose to release the designer component container
' before the base form's cleanup.
Imports System.Windows.Forms.Form
Imports KinGUIIControls
Imports Kinetic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmModelProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer components were added; disposing is False
            ' on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form's cleanup still runs even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tcResidueInfo As System.Windows.Forms.TabControl
    Friend WithEvents tpResidueGraph As System.Windows.Forms.TabPage
    Friend WithEvents tpResidueProperties As System.Windows.Forms.TabPage
    Friend WithEvents PGridResidueData As PropertyGridEx.PropertyGridEx
    Friend WithEvents nudStateVarInitialValue As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Unlike the NumericUpDown above, these TextBoxes do no range checking of their own, so their
    ''' text can hold any value.
    ''' </summary>
    Friend WithEvents txtStateVarUpperBound As System.Windows.Forms.TextBox
    Friend WithEvents txtStateVarLowerBound As System.Windows.Forms.TextBox
    Friend WithEvents ckbStateVarFixed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbKinPar03Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbKinPar02Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents ckbKinPar01Fixed As System.Windows.Forms.CheckBox
    Friend WithEvents cbxTopmost As System.Windows.Forms.CheckBox
End Class
