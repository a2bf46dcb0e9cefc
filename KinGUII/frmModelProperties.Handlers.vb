' Binds the kinetic-parameter controls of the model properties dialog to the HS or FOMC objects
' under MyCompartment.Kinetic, and handles the dialog's events. Each parameter row links a Fixed
' checkbox, an initial-value spinner and two bound text boxes to one parameter object, so edits go
' straight into the model. Other handlers copy the M0 spinner into whichever model
' cbxModelSelection selects and then recompute the graph. They can also seed M0 from the first
' residue value or spread metabolite formation fractions evenly. Closing goes through btnOK_Click,
' which only closes when a Button calls it, so the closing handler cannot re-enter Close.
Option Compare Text
Option Explicit On
Imports System, System.Collections, System.ComponentModel
Imports System.Drawing, System.Data, System.Windows.Forms, System.IO
Imports ZedGraph, KinGUIIControls, KinGUIIControls.KinGUIIControls
Imports System.Deployment.Application

Partial Public Class frmModelProperties
    Inherits System.Windows.Forms.Form

#Region ".... assign init parameters in KinGUII to the tabs ...."
    ''' <summary>
    ''' Fills the rows with the HS parameters M0, kFast, kSlow and tb after switchOffControls has
    ''' handled the "KinPar" controls of grbKinParAndStateVar. Every bound control gets
    ''' DataBindings.Clear() before Add. WinForms throws ArgumentException when two bindings in a
    ''' collection target the same property, and this method may run again after assignFOMCtoForm
    ''' bound the same controls.
    ''' </summary>
    Public Sub assignHStoForm()

        Me.switchOffControls(Me.grbKinParAndStateVar, "KinPar")

        ' A new ToolTip is created on each call. Its delays are in milliseconds, for example 5000
        ' keeps a tip visible for five seconds.
        Dim mytooltip As New ToolTip

        With mytooltip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ShowAlways = True
        End With

        With Me.ckbStateVarFixed
            .Visible = True
            .Enabled = True
            .Text = "M0"
            mytooltip.SetToolTip(Me.ckbStateVarFixed, "Total amount of chemical" & vbCrLf & "present at time t=0")
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.HS.M0, "Fixed")
                .Add(myState)
            End With
        End With

        With Me.nudStateVarInitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                ' The spinner is set from InitialValue before the binding is added.
                ' NumericUpDown.Value throws ArgumentOutOfRangeException if the converted value
                ' falls outside the control's Minimum..Maximum. Only M0 gets this explicit
                ' assignment; the other spinners take their value from the binding alone.
                Me.nudStateVarInitialValue.Value = CType(MyCompartment.Kinetic.HS.M0.InitialValue, Decimal)
                Dim myState As New Binding("Value", MyCompartment.Kinetic.HS.M0, "InitialValue")
                .Add(myState)
            End With
        End With

        With Me.txtStateVarLowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.M0, "LowerBound")
                .Add(myState)
            End With
        End With

        With Me.txtStateVarUpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.M0, "UpperBound")
                .Add(myState)
            End With
        End With

        mytooltip.SetToolTip(Me.ckbKinPar01Fixed, "Rate constant (fast)" & vbCrLf & "in 1/day")
        With Me.ckbKinPar01Fixed
            .Visible = True
            .Enabled = True
            .Text = "kFast"
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.HS.kFast, "Fixed")
                .Add(myState)
            End With
        End With

        With Me.nudKinPar01InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Value", MyCompartment.Kinetic.HS.kFast, "InitialValue")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar01LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.kFast, "LowerBound")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar01UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.kFast, "UpperBound")
                .Add(myState)
            End With
        End With

        mytooltip.SetToolTip(Me.ckbKinPar02Fixed, "Rate constant (slow)" & vbCrLf & "in 1/day")
        With Me.ckbKinPar02Fixed
            .Visible = True
            .Enabled = True
            .Text = "kslow"
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.HS.kSlow, "Fixed")
                .Add(myState)
            End With
        End With

        With Me.nudKinPar02InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Value", MyCompartment.Kinetic.HS.kSlow, "InitialValue")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar02LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.kSlow, "LowerBound")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar02UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.kSlow, "UpperBound")
                .Add(myState)
            End With
        End With

        mytooltip.SetToolTip(Me.ckbKinPar03Fixed, "Breakpoint (tb)" & vbCrLf & "in days")
        With Me.ckbKinPar03Fixed
            .Visible = True
            .Enabled = True
            .Text = "tb"
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.HS.tb, "Fixed")
                .Add(myState)
            End With
        End With

        With Me.nudKinPar03InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Value", MyCompartment.Kinetic.HS.tb, "InitialValue")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar03LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.tb, "LowerBound")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar03UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.HS.tb, "UpperBound")
                .Add(myState)
            End With
        End With

        ' ckbUsed is rebound to the HS model's Used flag without changing its visibility or
        ' enabled state.
        With Me.ckbUsed
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.HS, "Used")
                .Add(myState)
            End With
        End With

        ' The label shows the model's Equation text as given. Refresh repaints the form with the
        ' new bindings.
        Me.lblEquation.Text = MyCompartment.Kinetic.HS.Equation
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' FOMC counterpart of assignHStoForm. It binds M0, alpha and beta in the same way, so only the
    ''' state variable row and the KinPar01 and KinPar02 rows are set up here. The KinPar03 controls
    ''' are not touched by this method.
    ''' </summary>
    Public Sub assignFOMCtoForm()
        Me.switchOffControls(Me.grbKinParAndStateVar, "KinPar")

        Dim mytooltip As New ToolTip

        With mytooltip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ShowAlways = True
        End With

        With Me.ckbStateVarFixed
            .Visible = True
            .Enabled = True
            .Text = "M0"
            mytooltip.SetToolTip(Me.ckbStateVarFixed, "Total amount of chemical" & vbCrLf & "present at time t=0")
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.FOMC.M0, "Fixed")
                .Add(myState)
            End With
        End With

        With Me.nudStateVarInitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Me.nudStateVarInitialValue.Value = CType(MyCompartment.Kinetic.FOMC.M0.InitialValue, Decimal)
                Dim myState As New Binding("Value", MyCompartment.Kinetic.FOMC.M0, "InitialValue")
                .Add(myState)
            End With
        End With

        With Me.txtStateVarLowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.FOMC.M0, "LowerBound")
                .Add(myState)
            End With
        End With

        With Me.txtStateVarUpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.FOMC.M0, "UpperBound")
                .Add(myState)
            End With
        End With

        mytooltip.SetToolTip(Me.ckbKinPar01Fixed, "Shape parameter determined by" & vbCrLf & "coefficient of variation of k values")
        With Me.ckbKinPar01Fixed
            .Visible = True
            .Enabled = True
            .Text = "alpha"
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.FOMC.alpha, "Fixed")
                .Add(myState)
            End With
        End With

        With Me.nudKinPar01InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Value", MyCompartment.Kinetic.FOMC.alpha, "InitialValue")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar01LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.FOMC.alpha, "LowerBound")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar01UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.FOMC.alpha, "UpperBound")
                .Add(myState)
            End With
        End With

        mytooltip.SetToolTip(Me.ckbKinPar02Fixed, "Location parameter")
        With Me.ckbKinPar02Fixed
            .Visible = True
            .Enabled = True
            .Text = "beta"
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.FOMC.beta, "Fixed")
                .Add(myState)
            End With
        End With

        With Me.nudKinPar02InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Value", MyCompartment.Kinetic.FOMC.beta, "InitialValue")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar02LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.FOMC.beta, "LowerBound")
                .Add(myState)
            End With
        End With

        With Me.txtKinPar02UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Text", MyCompartment.Kinetic.FOMC.beta, "UpperBound")
                .Add(myState)
            End With
        End With

        With Me.ckbUsed
            With .DataBindings
                .Clear()
                Dim myState As New Binding("Checked", MyCompartment.Kinetic.FOMC, "Used")
                .Add(myState)
            End With
        End With

        Me.lblEquation.Text = MyCompartment.Kinetic.FOMC.Equation
        Me.Refresh()

    End Sub
#End Region

#Region ".... widen the Dialog ...."
    ''' <summary>
    ''' Double-clicking the group box toggles the form width. Only an exact width of 1150 shrinks it
    ''' to 620; any other width, for example 900 after a manual resize, goes to 1150.
    ''' </summary>
    Private Sub grbKinParAndStateVar_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grbKinParAndStateVar.DoubleClick
        If Me.Width = 1150 Then
            Me.Width = 620
        Else
            Me.Width = 1150
        End If
        Exit Sub
    End Sub
#End Region

#Region ".... update necessary control elements ...."
    ''' <summary>
    ''' Repaints the property grid after an edit so the values it shows match the model objects
    ''' again.
    ''' </summary>
    Private Sub PgridKinetic_PropertyValueChanged(ByVal s As System.Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PgridKinetic.PropertyValueChanged

        Me.PgridKinetic.Refresh()

    End Sub
#End Region

#Region ".... kinetic section ...."
    ''' <summary>
    ''' The graph is drawn from the compartment data when the form first loads.
    ''' </summary>
    Private Sub frmModelProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        applyData2Graph()

    End Sub

    ''' <summary>
    ''' Double-clicking the M0 spinner copies the first residue value into M0. The default of 100 is
    ''' always overwritten or abandoned: if reading the first element fails for any reason, a
    ''' message is shown and nothing changes.
    ''' </summary>
    Private Sub setStateVarInitial21stResidueValue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStateVarInitialValue.DoubleClick
        Dim myResidueAmount As Decimal = 100
        Try
            myResidueAmount = CType(MyCompartment.CompartmentResidueData.ResidueData.First, Decimal)
        Catch ex As Exception
            MsgBox("No data available" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' Setting the spinner also raises its ValueChanged handlers, which write M0 themselves.
        ' The Select below writes it again directly. Index mapping is 0 = SFO, 1 = DFOP, 2 = HS, 3
        ' = FOMC; any other index updates only the spinner.
        Me.nudStateVarInitialValue.Value = myResidueAmount
        With MyCompartment.Kinetic
            Select Case Me.cbxModelSelection.SelectedIndex
                Case 0
                    .SFO.M0.InitialValue = CType(myResidueAmount, String)
                Case 1
                    .DFOP.M0.InitialValue = CType(myResidueAmount, String)
                Case 2
                    .HS.M0.InitialValue = CType(myResidueAmount, String)
                Case 3
                    .FOMC.M0.InitialValue = CType(myResidueAmount, String)
            End Select
        End With
        Exit Sub
    End Sub

    ''' <summary>
    ''' A double-click on any of the five metabolite formation-fraction spinners triggers the even
    ''' redistribution.
    ''' </summary>
    Private Sub distributeMetFFs(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMetFF01InitialValue.DoubleClick, nudMetFF02InitialValue.DoubleClick, nudMetFF03InitialValue.DoubleClick, nudMetFF04InitialValue.DoubleClick, nudMetFF05InitialValue.DoubleClick

        presetMetFFIni()
        Exit Sub

    End Sub
    ''' <summary>
    ''' If the five spinner values sum to exactly 0.5 nothing happens. Otherwise each visible
    ''' fraction field becomes Floor(100 / n) / 100, where n is the length of Comp_Metabolites. For
    ''' n = 3: 100 / 3 = 33.33, floored to 33, giving 0.33 each, with a total of 0.99.
    ''' </summary>
    Private Sub presetMetFFIni()
        Dim myFFSum As Double = 0.0
        Dim myNewFF As Decimal = 0
        ' The Decimal sum is widened to Double here, so the test for 0.5 is an exact
        ' floating-point comparison.
        myFFSum = Me.nudMetFF01InitialValue.Value + Me.nudMetFF02InitialValue.Value + Me.nudMetFF03InitialValue.Value + _
                  Me.nudMetFF04InitialValue.Value + Me.nudMetFF05InitialValue.Value
        If myFFSum = 0.5 Then

        Else
            ' VB's "/" is floating-point division. An empty Comp_Metabolites gives 100 / 0 =
            ' Infinity, and converting that to Decimal throws OverflowException.
            myNewFF = CType(Math.Floor(100 / (MyCompartment.Comp_Metabolites.Length)) / 100, Decimal)
            ' Only visible rows are written. Row k of the spinners maps to MetaboliteFFArray(k -
            ' 1), stored as a string.
            If Me.nudMetFF01InitialValue.Visible = True Then
                Me.nudMetFF01InitialValue.Value = myNewFF
                MyCompartment.MetaboliteFFArray(0).InitialValue = CType(myNewFF, String)
            End If
            If Me.nudMetFF02InitialValue.Visible = True Then
                Me.nudMetFF02InitialValue.Value = myNewFF
                MyCompartment.MetaboliteFFArray(1).InitialValue = CType(myNewFF, String)
            End If
            If Me.nudMetFF03InitialValue.Visible = True Then
                Me.nudMetFF03InitialValue.Value = myNewFF
                MyCompartment.MetaboliteFFArray(2).InitialValue = CType(myNewFF, String)
            End If
            If Me.nudMetFF04InitialValue.Visible = True Then
                Me.nudMetFF04InitialValue.Value = myNewFF
                MyCompartment.MetaboliteFFArray(3).InitialValue = CType(myNewFF, String)
            End If
            If Me.nudMetFF05InitialValue.Visible = True Then
                Me.nudMetFF05InitialValue.Value = myNewFF
                MyCompartment.MetaboliteFFArray(4).InitialValue = CType(myNewFF, String)
            End If
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Handles the M0 spinner and the three KinPar spinners, but always reads
    ''' nudStateVarInitialValue. A change to any of the four therefore rewrites M0 in the selected
    ''' model. The console line is written only when the sender's name contains "State".
    ''' </summary>
    Private Sub nudKinPar01InitialValue_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStateVarInitialValue.ValueChanged, nudKinPar01InitialValue.ValueChanged, nudKinPar02InitialValue.ValueChanged, nudKinPar03InitialValue.ValueChanged
        If CType(sender, NumericUpDown).Name.Contains("State") Then
            Console.WriteLine(" M0 " + nudStateVarInitialValue.Value.ToString)
        End If
        ' A zero M0 is treated as "not entered" and leaves the model and graph untouched.
        If nudStateVarInitialValue.Value = 0 Then
            '... if the user did not enter a value
        Else
            With MyCompartment.Kinetic
                Select Case Me.cbxModelSelection.SelectedIndex
                    Case 0
                        .SFO.M0.InitialValue = CType(nudStateVarInitialValue.Value, String)
                    Case 1
                        .DFOP.M0.InitialValue = CType(nudStateVarInitialValue.Value, String)
                    Case 2
                        .HS.M0.InitialValue = CType(nudStateVarInitialValue.Value, String)
                    Case 3
                        .FOMC.M0.InitialValue = CType(nudStateVarInitialValue.Value, String)
                End Select
            End With
            ' When Myparent is false the model has already been updated, and the method returns
            ' without redrawing.
            If Not Myparent Then
                Exit Sub
            Else
                ' calcGraphPoints runs with layout suspended. DoEvents then processes pending
                ' messages so the redrawn graph is painted before the handler returns.
                Me.SuspendLayout()
                calcGraphPoints()
                Me.ResumeLayout()
                Application.DoEvents()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes Me as sender, so btnOK_Click's Button check fails and Close is not called again from
    ''' inside FormClosing. Focus then moves to btnOK and to frmStart.Main.
    ''' </summary>
    Private Sub frmModelProperties_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        btnOK_Click(Me, Nothing)
        btnOK.Focus()
        frmStart.Main.Focus()
        Exit Sub

    End Sub

#End Region

#Region ".... message from the OK button ...."
    ''' <summary>
    ''' Only a real Button sender closes the form. Calls from FormClosing pass the form itself and
    ''' fall through.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If TypeOf (sender) Is Button Then
            Me.Close()
        End If
    End Sub
#End Region

#Region ".... update graph and control elements ...."
    ''' <summary>
    ''' On a tab change, the ZedGraph pane takes the compartment name as its title. AxisChange
    ''' recomputes the axis ranges from the pane's current data before the repaint.
    ''' </summary>
    Private Sub tcResidueInfo_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcResidueInfo.SelectedIndexChanged
        myPane.Title.Text() = MyCompartment.CompartmentName
        myPane.AxisChange()
        Me.Refresh()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Every bound text box, spinner and Fixed checkbox in both the kinetic and metabolite rows
    ''' funnels here. The spinners listed also run nudKinPar01InitialValue_ValueChanged, since both
    ''' handlers are attached to the same events. The property grid and form are repainted, with
    ''' DoEvents before and after to process queued messages.
    ''' </summary>
    Private Sub ClasicInputFields_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtMetFF01LowerBound.TextChanged, txtMetFF01UpperBound.TextChanged, txtMetFF02LowerBound.TextChanged, _
            txtMetFF02UpperBound.TextChanged, txtMetFF03LowerBound.TextChanged, txtMetFF03UpperBound.TextChanged, _
            txtMetFF04LowerBound.TextChanged, txtMetFF04UpperBound.TextChanged, txtMetFF05LowerBound.TextChanged, _
            txtMetFF05UpperBound.TextChanged, txtKinPar01LowerBound.TextChanged, txtKinPar01UpperBound.TextChanged, _
            txtKinPar02LowerBound.TextChanged, txtKinPar02UpperBound.TextChanged, txtKinPar03UpperBound.TextChanged, _
            txtKinPar03LowerBound.TextChanged, txtStateVarLowerBound.TextChanged, txtStateVarUpperBound.TextChanged, _
            nudStateVarInitialValue.ValueChanged, nudKinPar01InitialValue.ValueChanged, _
            nudKinPar02InitialValue.ValueChanged, nudKinPar03InitialValue.ValueChanged, _
            nudMetFF01InitialValue.ValueChanged, nudMetFF02InitialValue.ValueChanged, nudMetFF03InitialValue.ValueChanged, _
            nudMetFF04InitialValue.ValueChanged, nudMetFF05InitialValue.ValueChanged, ckbStateVarFixed.CheckedChanged, _
            ckbKinPar01Fixed.CheckedChanged, ckbKinPar02Fixed.CheckedChanged, ckbKinPar03Fixed.CheckedChanged, _
            ckbMetFF01Fixed.CheckedChanged, ckbMetFF02Fixed.CheckedChanged, ckbMetFF03Fixed.CheckedChanged, _
            ckbMetFF04Fixed.CheckedChanged, ckbMetFF05Fixed.CheckedChanged

        Application.DoEvents()
        PgridKinetic.Refresh()
        Me.Refresh()
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' CheckStateChanged and CheckedChanged both fire on a normal toggle. TopMost is therefore set
    ''' twice to the same Checked value; either handler alone keeps it in step.
    ''' </summary>
    Private Sub cbxTopmost_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxTopmost.CheckStateChanged
        Me.TopMost = Me.cbxTopmost.Checked
        Exit Sub
    End Sub
    Private Sub cbxTopmost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTopmost.CheckedChanged
        Me.TopMost = Me.cbxTopmost.Checked
        Exit Sub
    End Sub

#End Region

End Class
