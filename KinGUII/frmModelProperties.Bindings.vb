' Connects the model objects of a compartment to the controls of the model properties form through
' WinForms data bindings. Controls are found by name: a slot part (such as "MetFF01", "KinPar01"
' or "StateVar") plus a suffix of Fixed, InitialValue, LowerBound or UpperBound. Each suffix is
' bound to the model property of the same name. Before a new binding is added, each control's
' bindings are cleared, so a control follows only the model currently shown. Hiding steps
' (switchOffControls, or the first loop of assignMetFFtoForm) run before the needed slots are made
' visible again. Because of Option Compare Text, the = and <> string tests ignore case, but the
' EndsWith, StartsWith and Contains name tests do not.
Option Compare Text

Partial Public Class frmModelProperties
    Inherits System.Windows.Forms.Form

#Region "Private Functions"
    ''' <summary>
    ''' Binds one formation fraction slot: each control in the list is bound by its name suffix to
    ''' the matching MetaboliteFF property. The checkbox is labelled with the pathway position, and
    ''' the metabolite name goes into its tooltip.
    ''' </summary>
    Private Sub assignMetFFParameter2Form(ControlList As List(Of Control),
                                    MetFF As KinGUIIControls.MetaboliteFF)
        Dim mycheckbox As New CheckBox
        Dim myNud As New NumericUpDown
        Dim tmpstring As String = ""
        Dim mytextbox As New TextBox
        Dim mytooltip As New ToolTip

        With mytooltip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .ShowAlways = True
            .IsBalloon = True
            .BackColor = Color.LightGray
        End With
        ' An empty list returns before any control changes state.
        If ControlList.Count = 0 Then Exit Sub

        ' Each control is shown and enabled before its suffix is checked, so a badly named control
        ' is already visible when the error below stops the method.
        For Each ctrl As Control In ControlList
            ctrl.Visible = True
            ctrl.Enabled = True
            If ctrl.Name.EndsWith("Fixed") = True Then
                mycheckbox = DirectCast(ctrl, CheckBox)
                ' A Nothing name also counts as equal to "" here, so it gets the tooltip that
                ' shows only the position.
                If MetFF.MetaboliteName = "" Then
                    tmpstring = " Pathway Position: " & MetFF.MetabolitePosition.ToString
                Else
                    tmpstring = MetFF.MetaboliteName & vbNewLine & " Pathway Position: " & MetFF.MetabolitePosition.ToString
                End If
                With mycheckbox
                    ' The caption is just the position number, e.g. "2" for the metabolite at
                    ' pathway position 2; the name appears only in the tooltip.
                    .Text = MetFF.MetabolitePosition.ToString
                    If tmpstring <> "" Then mytooltip.SetToolTip(ctrl, tmpstring)
                    With .DataBindings
                        ' Clearing first is needed because a control property can carry only one
                        ' binding: adding a second "Checked" binding would throw. Clearing also
                        ' drops the link to the metabolite shown before.
                        .Clear()
                        .Add(New Binding("Checked", MetFF, "Fixed"))
                    End With
                End With

            ElseIf ctrl.Name.EndsWith("InitialValue") = True Then
                myNud = DirectCast(ctrl, NumericUpDown)
                With myNud
                    With .DataBindings
                        .Clear()
                        ' Unlike the kinetic parameters, the formation fraction is bound through
                        ' Text rather than Value, so the model property is read and written as
                        ' text.
                        .Add(New Binding("Text", MetFF, "InitialValue"))
                    End With
                    ' The range is set after the binding is added and limits the control to 0 to 1
                    ' in steps of 0.01, which fits a fraction.
                    .Maximum = 1
                    .Minimum = 0
                    .Increment = 0.01D
                End With
                mytooltip.SetToolTip(ctrl, "DblClick to distribute" & vbNewLine & "formation fractions")

            ElseIf ctrl.Name.EndsWith("LowerBound") = True Then
                mytextbox = DirectCast(ctrl, TextBox)
                With mytextbox
                    With .DataBindings
                        .Clear()
                        .Add(New Binding("Text", MetFF, "LowerBound"))
                    End With
                End With

            ElseIf ctrl.Name.EndsWith("UpperBound") = True Then
                mytextbox = DirectCast(ctrl, TextBox)
                With mytextbox
                    With .DataBindings
                        .Clear()
                        .Add(New Binding("Text", MetFF, "UpperBound"))
                    End With
                End With

            Else
                ' Leaving here skips the rest of the list: controls handled earlier stay bound,
                ' and later ones stay as they were.
                MsgBox("Error in control naming", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next

    End Sub
#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Lays out one group of slot controls per formation fraction in
    ''' MyCompartment.MetaboliteFFArray. It first hides every slot, then shows and binds one slot
    ''' per array element, in array order.
    ''' </summary>
    Public Sub assignMetFFtoForm()
        ' Controls whose names start with "grbMetFF" are excluded and keep their state. The others
        ' are hidden and disabled but keep their bindings, so a hidden slot may still be linked to
        ' a fraction bound earlier.
        Dim ctrls2deal = From ctrl1 As Control In grbMetFF.Controls.OfType(Of Control)()
                         Where ctrl1.Name.StartsWith("grbMetFF") = False
                         Select ctrl1

        For Each ctrl As Control In ctrls2deal
            ctrl.Enabled = False : ctrl.Visible = False
        Next

        Dim myMetFFArray() As KinGUIIControls.MetaboliteFF
        myMetFFArray = MyCompartment.MetaboliteFFArray
        Dim mynum As Integer = 0
        Dim myList As New List(Of Control)
        Dim mytooltip As New ToolTip
        With mytooltip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ShowAlways = True
        End With
        ' With no fractions, every slot stays hidden.
        If myMetFFArray.Length = 0 Then
            Exit Sub
        End If
        For Each myMFF As KinGUIIControls.MetaboliteFF In myMetFFArray
            mynum += 1
            ' Slot controls are picked by the slot number in their names that equals the 1-based
            ' array position, e.g. metabolite 2 takes the controls named "...MetFF02...".
            ctrls2deal = From ctrl1 As Control In grbMetFF.Controls.OfType(Of Control)()
                         Where ctrl1.Name.Contains("MetFF" & mynum.ToString("00"))
                         Select ctrl1

            myList.Clear()
            For Each ctrl As Control In ctrls2deal
                myList.Add(ctrl)
            Next
            ' Debug.Assert fires only in debug builds. In a release build, an empty list goes on
            ' to assignMetFFParameter2Form, which returns at once.
            If myList.Count = 0 Then
                Debug.Assert(False)
            End If

            ' Any exception in a slot, such as an InvalidCastException when a slot control has the
            ' wrong type, is swallowed. That slot is left partly bound, and the loop goes on with
            ' the next fraction.
            Try
                Call assignMetFFParameter2Form(myList, MyCompartment.MetaboliteFFArray(mynum - 1))
            Catch ex As Exception

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Calls the four kinetic models in a fixed order: SFO, HS, FOMC, then DFOP.
    ''' </summary>
    Public Sub addKineticOverview2PGrid(PGrid As PropertyGridEx.PropertyGridEx)
        MyCompartment.Kinetic.SFO.add2PGridOverview(PGrid)
        MyCompartment.Kinetic.HS.add2PGridOverview(PGrid)
        MyCompartment.Kinetic.FOMC.add2PGridOverview(PGrid)
        MyCompartment.Kinetic.DFOP.add2PGridOverview(PGrid)
    End Sub

    ''' <summary>
    ''' Same model order as the overview, here for the detailed entries.
    ''' </summary>
    Public Sub addKineticDetail2PGrid(PGrid As PropertyGridEx.PropertyGridEx)
        MyCompartment.Kinetic.SFO.add2PGridDetail(PGrid)
        MyCompartment.Kinetic.HS.add2PGridDetail(PGrid)
        MyCompartment.Kinetic.FOMC.add2PGridDetail(PGrid)
        MyCompartment.Kinetic.DFOP.add2PGridDetail(PGrid)
    End Sub

    ''' <summary>
    ''' Binds up to four controls of grbKinParAndStateVar whose names contain SearchString to one
    ''' kinetic parameter. ckbParameterName becomes the checkbox caption and ToolTipText becomes its
    ''' tooltip.
    ''' </summary>
    Private Sub assignParameter2Form(Parameter As Kinetic.KineticParameter, ckbParameterName As String,
                                     SearchString As String, Optional ToolTipText As String = "")

        Dim tmpstring As String = ""
        Dim mycheckbox As New CheckBox
        Dim myNud As New NumericUpDown
        Dim mytextbox As New TextBox
        Dim mytooltip As New ToolTip
        Dim myList As New List(Of Control)

        With mytooltip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ShowAlways = True
        End With

        myList.Clear()
        ' Only direct children of the group box are searched, and SearchString may match anywhere
        ' in the name.
        For Each ctrl As Control In grbKinParAndStateVar.Controls
            tmpstring = ctrl.Name
            If ctrl.Name.Contains(SearchString) = True Then
                myList.Add(ctrl)
                ' At most four matching controls are taken (Fixed, InitialValue, LowerBound and
                ' UpperBound), in the order of grbKinParAndStateVar.Controls.
                If myList.Count = 4 Then Exit For
            End If
        Next

        ' Each branch shows and enables its own control, so a control whose suffix is not
        ' recognised stays hidden when the error exits.
        For Each ctrl As Control In myList

            If ctrl.Name.EndsWith("Fixed") = True Then
                mycheckbox = DirectCast(ctrl, CheckBox)
                With mycheckbox
                    .Visible = True
                    .Enabled = True
                    .Text = ckbParameterName
                    mytooltip.SetToolTip(ctrl, ToolTipText)
                    With .DataBindings
                        .Clear()
                        .Add(New Binding("Checked", Parameter, "Fixed"))
                    End With
                End With

            ElseIf ctrl.Name.EndsWith("InitialValue") = True Then
                myNud = DirectCast(ctrl, NumericUpDown)
                With myNud
                    .Visible = True
                    .Enabled = True
                    With .DataBindings
                        .Clear()
                        ' Bound through Value here, unlike the Text binding used for formation
                        ' fractions.
                        .Add(New Binding("Value", Parameter, "InitialValue"))
                    End With
                End With

            ElseIf ctrl.Name.EndsWith("LowerBound") = True Then
                mytextbox = DirectCast(ctrl, TextBox)
                With mytextbox
                    .Visible = True
                    .Enabled = True
                    With .DataBindings
                        .Clear()
                        .Add(New Binding("Text", Parameter, "LowerBound"))
                    End With
                End With

            ElseIf ctrl.Name.EndsWith("UpperBound") = True Then
                mytextbox = DirectCast(ctrl, TextBox)
                With mytextbox
                    .Visible = True
                    .Enabled = True
                    With .DataBindings
                        .Clear()
                        .Add(New Binding("Text", Parameter, "UpperBound"))
                    End With
                End With

            Else
                MsgBox("Error in control naming", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Hides, disables and unbinds every control in ParentGroupBox whose name contains
    ''' ControlNamePart. Clearing the bindings means the hidden controls stop reading from and
    ''' writing to the model shown before.
    ''' </summary>
    Private Sub switchOffControls(ByVal ParentGroupBox As GroupBox, ByVal ControlNamePart As String)
        Dim ctrls2deal = From ctrl1 As Control In ParentGroupBox.Controls.OfType(Of Control)()
                         Where ctrl1.Name.Contains(ControlNamePart)
                         Select ctrl1

        For Each ctrl As Control In ctrls2deal
            ctrl.Visible = False : ctrl.Enabled = False
            ctrl.DataBindings.Clear()
        Next

    End Sub

    ''' <summary>
    ''' Stops the bindings that DataBindings.Clear removes. .NET detaches them, while Mono keeps
    ''' them listening: they would still write the model shown before into the boxes, and the boxes
    ''' into that model.
    ''' </summary>
    Private Sub stopClearedBindings(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only Refresh changes are handled; single Add and Remove changes pass through untouched.
        If e.Action <> System.ComponentModel.CollectionChangeAction.Refresh Then Exit Sub
        ' The loop turns off both directions of every binding still listed after the refresh. An
        ' emptied collection leaves nothing to change.
        For Each myBinding As Binding In CType(sender, ControlBindingsCollection)
            myBinding.ControlUpdateMode = ControlUpdateMode.Never
            myBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never
        Next
    End Sub

    ''' <summary>
    ''' Shows the single first-order model: M0 goes on the StateVar controls and the rate constant k
    ''' on slot KinPar01. All KinPar slots are switched off first, so slots 02 and 03 left from a
    ''' DFOP view disappear and lose their bindings.
    ''' </summary>
    Public Sub assignSFOtoForm()
        Call switchOffControls(grbKinParAndStateVar, "KinPar")
        Dim mytooltip As New ToolTip
        With mytooltip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ShowAlways = True
        End With
        With ckbStateVarFixed
            .Visible = True
            .Enabled = True
            .Text = "M0"
            mytooltip.SetToolTip(ckbStateVarFixed, "Total amount of chemical" & vbNewLine & "present at time t=0")
            With .DataBindings
                .Clear()
                .Add(New Binding("Checked", MyCompartment.Kinetic.SFO.M0, "Fixed"))
            End With
        End With
        With nudStateVarInitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                ' Set after Clear and before the new Binding, so the box already holds M0's
                ' initial value when the binding attaches.
                nudStateVarInitialValue.Value = MyCompartment.Kinetic.SFO.M0.InitialValue
                .Add(New Binding("Value", MyCompartment.Kinetic.SFO.M0, "InitialValue"))
            End With
        End With
        With txtStateVarLowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.SFO.M0, "LowerBound"))
            End With
        End With
        With txtStateVarUpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.SFO.M0, "UpperBound"))
            End With
        End With

        mytooltip.SetToolTip(ckbKinPar01Fixed, "Rate constant" & vbNewLine & "in 1/day")
        With ckbKinPar01Fixed
            .Visible = True
            .Enabled = True
            .Text = "k"
            With .DataBindings
                .Clear()
                .Add(New Binding("Checked", MyCompartment.Kinetic.SFO.RateConstant, "Fixed"))
            End With
        End With
        With nudKinPar01InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Value", MyCompartment.Kinetic.SFO.RateConstant, "InitialValue"))
            End With
        End With
        With txtKinPar01LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.SFO.RateConstant, "LowerBound"))
            End With
        End With

        With txtKinPar01UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.SFO.RateConstant, "UpperBound"))
            End With
        End With

        ' ckbUsed is rebound to whichever model the form shows, here the SFO model's Used flag.
        With ckbUsed.DataBindings
            .Clear()
            .Add(New Binding("Checked", MyCompartment.Kinetic.SFO, "Used"))
        End With

        ' Refresh repaints the form at once, and DoEvents processes pending window messages before
        ' returning.
        lblEquation.Text = MyCompartment.Kinetic.SFO.Equation
        Me.Refresh()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Shows the double first-order model: M0 goes on StateVar, k1 and k2 on slots 01 and 02, and g
    ''' on slot 03, after every KinPar slot has been switched off.
    ''' </summary>
    Public Sub assignDFOPtoForm()
        Call switchOffControls(grbKinParAndStateVar, "KinPar")
        Dim mytooltip As New ToolTip
        With mytooltip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ShowAlways = True
        End With
        With ckbStateVarFixed
            .Visible = True
            .Enabled = True
            .Text = "M0"
            mytooltip.SetToolTip(ckbStateVarFixed, "Total amount of chemical" & vbNewLine & "present at time t=0")
            With .DataBindings
                .Clear()
                .Add(New Binding("Checked", MyCompartment.Kinetic.DFOP.M0, "Fixed"))
            End With
        End With
        With nudStateVarInitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                nudStateVarInitialValue.Value = MyCompartment.Kinetic.DFOP.M0.InitialValue
                .Add(New Binding("Value", MyCompartment.Kinetic.DFOP.M0, "InitialValue"))
            End With
        End With
        With txtStateVarLowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.M0, "LowerBound"))
            End With
        End With
        With txtStateVarUpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.M0, "UpperBound"))
            End With
        End With

        mytooltip.SetToolTip(ckbKinPar01Fixed, "Rate constant" & vbNewLine & "in 1/day")
        With ckbKinPar01Fixed
            .Visible = True
            .Enabled = True
            .Text = "k1"
            With .DataBindings
                .Clear()
                .Add(New Binding("Checked", MyCompartment.Kinetic.DFOP.k1, "Fixed"))
            End With
        End With
        With nudKinPar01InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Value", MyCompartment.Kinetic.DFOP.k1, "InitialValue"))
            End With
        End With
        With txtKinPar01LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.k1, "LowerBound"))
            End With
        End With
        With txtKinPar01UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.k1, "UpperBound"))
            End With
        End With

        mytooltip.SetToolTip(ckbKinPar02Fixed, "Rate constant" & vbNewLine & "in 1/day")
        With ckbKinPar02Fixed
            .Visible = True
            .Enabled = True
            .Text = "k2"
            With .DataBindings
                .Clear()
                .Add(New Binding("Checked", MyCompartment.Kinetic.DFOP.k2, "Fixed"))
            End With
        End With
        With nudKinPar02InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Value", MyCompartment.Kinetic.DFOP.k2, "InitialValue"))
            End With
        End With
        With txtKinPar02LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.k2, "LowerBound"))
            End With
        End With
        With txtKinPar02UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.k2, "UpperBound"))
            End With
        End With

        ' g is a fraction, so its bounds are forced into 0 to 1 before the bounds boxes are bound
        ' to them.
        mytooltip.SetToolTip(ckbKinPar03Fixed, "Fraction of M0 applied" & vbNewLine & "to compartment 1")
        With ckbKinPar03Fixed
            .Visible = True
            .Enabled = True
            .Text = "g"
            With .DataBindings
                .Clear()
                With MyCompartment.Kinetic.DFOP.g
                    ' The test ignores case, so "inf" or "Inf" also becomes "1".
                    If .UpperBound.ToUpper = "INF" Then .UpperBound = "1"
                    Try
                        ' Bounds are converted to numbers for comparison; a bound that is not
                        ' numeric throws, and the catch resets the range to 0.0 to 1.0. Example:
                        ' lower "0.8" and upper "0.3" give lower "0.0", then upper 0.3 > 0.0
                        ' stays, so the range is 0.0 to 0.3. Lower "0.5" and upper "5" keep 0.5
                        ' and set upper to "1.0".
                        If .LowerBound < 0 OrElse .LowerBound > 1 OrElse CDbl(.LowerBound) >= CDbl(.UpperBound) Then .LowerBound = "0.0"
                        If .UpperBound < 0 OrElse .UpperBound > 1 OrElse CDbl(.UpperBound) <= CDbl(.LowerBound) Then .UpperBound = "1.0"
                    Catch ex As Exception
                        .LowerBound = "0.0"
                        .UpperBound = "1.0"
                    End Try
                End With
                ' The inner With has ended, so this Add goes to ckbKinPar03Fixed.DataBindings,
                ' which was cleared above.
                .Add(New Binding("Checked", MyCompartment.Kinetic.DFOP.g, "Fixed"))
            End With
        End With
        With nudKinPar03InitialValue
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Value", MyCompartment.Kinetic.DFOP.g, "InitialValue"))
            End With
        End With
        ' These boxes show the bounds as normalized above, not as they were stored.
        With txtKinPar03LowerBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.g, "LowerBound"))
            End With
        End With
        With txtKinPar03UpperBound
            .Visible = True
            .Enabled = True
            With .DataBindings
                .Clear()
                .Add(New Binding("Text", MyCompartment.Kinetic.DFOP.g, "UpperBound"))
            End With
        End With

        With ckbUsed.DataBindings
            .Clear()
            .Add(New Binding("Checked", MyCompartment.Kinetic.DFOP, "Used"))
        End With

        ' Unlike assignSFOtoForm, this method only repaints and does not call DoEvents.
        lblEquation.Text = MyCompartment.Kinetic.DFOP.Equation
        Me.Refresh()

    End Sub

#End Region

End Class
