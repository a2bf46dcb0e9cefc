Imports ZedGraph

Partial Public Class frmModelProperties
    Inherits System.Windows.Forms.Form

#Region "Public Variables"

    ''' <summary>
    ''' This default instance is replaced by the reference passed to the compartment constructor.
    ''' </summary>
    Public MyCompartment As New KinGUIIControls.KinGUIICompartment
    Public myPane As New GraphPane
    Public CalcGraphDataList As New PointPairList
    ''' <summary>
    ''' False means metabolite. Only isParent sets it to True.
    ''' </summary>
    Public Myparent As Boolean = False
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Constructor, to display the compartent data
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Make sure that the culture is "en-US" so all the decimal number are with a point as
        '   decimal separtor.
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        ' isParent must run before initForm, because initForm reads Myparent to decide which
        ' kinetic models to offer and whether to draw a model curve.
        isParent()

        ' Add any initialization after the InitializeComponent() call.
        initForm()

    End Sub

    ''' <summary>
    ''' Constructor, to display the compartent data of 
    ''' The further parameter Compartment is a reference on the selected compartment
    ''' </summary>
    ''' <param name="Compartment"></param>
    ''' <remarks></remarks>
    ''' 
    Public Sub New(ByRef Compartment As KinGUIIControls.KinGUIICompartment)

        ' This call is required by the designer.
        InitializeComponent()

        ' Save the reference of the compartment
        Me.MyCompartment = Compartment

        ' This comes after MyCompartment is assigned, because isParent compares that compartment's
        ' PathwayPosition with the others.
        isParent()

        ' Add any initialization after the InitializeComponent() call.
        initForm()

    End Sub

#End Region

#Region "Public Subs and Functions"
    ''' <summary>
    ''' Check if this is a METABOITE (kHS=99.0 fixed) or a PARENT a not fixed (can be fixed)
    ''' 1) We check if there are other compartments that are before and at the position of
    '''       the current one.
    '''    a) if there is NO other compartment all FOMC and HS should not be selected
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Sub isParent()
        Try
            ' PModels holds every compartment on the main form at or before this position.
            ' PModels2 holds only those strictly before it.
            Dim PModels = From n As KinGUIIControls.KinGUIICompartment In frmStart.Main.Controls.OfType(Of KinGUIIControls.KinGUIICompartment)() _
                            Where n.PathwayPosition <= Me.MyCompartment.PathwayPosition _
                            Order By n.PathwayPosition _
                            Select n

            Dim PModels2 = From n As KinGUIIControls.KinGUIICompartment In PModels.OfType(Of KinGUIIControls.KinGUIICompartment)() _
                            Where n.PathwayPosition < Me.MyCompartment.PathwayPosition _
                            Order By n.PathwayPosition _
                            Select n

            '' This is the case if <<Me.MyCompartment>> is a parent!!
            If PModels2.Count = 0 Then
                ' If nothing sits at or before this position, First throws. The Catch below then
                ' leaves Myparent at its False default, so the compartment is treated as a
                ' metabolite.
                If Me.MyCompartment.PathwayPosition = PModels.First.PathwayPosition Then
                    Myparent = True
                Else
                    Myparent = False
                End If

            ElseIf PModels2.Count = 1 Then
                If Me.MyCompartment.PathwayPosition = PModels2.First.PathwayPosition Then
                    Myparent = True
                End If
            End If

        Catch ex As Exception
            '' Do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Intialize THIS form
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Public Sub initForm()
        ' Hooked before the rebinding below, so the bindings that the designer's model selection
        ' made for the placeholder compartment are stopped when they are cleared.
        For Each ctrl As Control In grbKinParAndStateVar.Controls.OfType(Of Control).Concat(grbMetFF.Controls.OfType(Of Control))
            AddHandler ctrl.DataBindings.CollectionChanging, AddressOf stopClearedBindings
        Next
        ' Mono raises a double-click on the inner text box of a NumericUpDown only, and .NET on the
        ' NumericUpDown only, so the inner box hands it to the NumericUpDown's handler.
        For Each txt As TextBox In nudStateVarInitialValue.Controls.OfType(Of TextBox)
            AddHandler txt.DoubleClick, AddressOf setStateVarInitial21stResidueValue
        Next
        For Each txt As TextBox In {nudMetFF01InitialValue, nudMetFF02InitialValue, nudMetFF03InitialValue, nudMetFF04InitialValue, nudMetFF05InitialValue}.SelectMany(Function(nud) nud.Controls.OfType(Of TextBox))
            AddHandler txt.DoubleClick, AddressOf distributeMetFFs
        Next

        ' Set the title and size
        Me.Text = "KinGUII v" & My.Application.Info.Version.ToString
        Me.Height = 800
        Me.Width = 620

        ' Init PGridKinetic
        ToolBox.Common.initPGrid(Me.PgridKinetic, New Font("Courier New", 12, FontStyle.Regular))
        ' Init PGridResidueData
        ToolBox.Common.initPGrid(Me.PGridResidueData, New Font("Courier New", 12, FontStyle.Regular))

        ' Simple-First-Order is for all compartments 
        MyCompartment.Kinetic.SFO.add2PGridDetail(Me.PgridKinetic)


        ' DFOP, HS and FOMC rows are added only for a parent. A metabolite's grid shows SFO alone.
        If Me.Myparent = True Then
            Call MyCompartment.Kinetic.DFOP.add2PGridDetail(Me.PgridKinetic)
            Call MyCompartment.Kinetic.HS.add2PGridDetail(Me.PgridKinetic)
            Call MyCompartment.Kinetic.FOMC.add2PGridDetail(Me.PgridKinetic)
        End If


        ' Init the graph zedGraph
        myPane = Me.zedGraph.GraphPane
        myPane.XAxis.Title.Text = "Time in days"
        myPane.YAxis.Title.Text = "Residue values"

        ' Add the residue data to the PGridResidueData
        addResidueInfo2PGrid(Me.PGridResidueData)

        ' Chose the kinetic model...
        With Me.MyCompartment.Kinetic
            ' The first model with Used set wins, in the same 0..3 order as the handler and
            ' calcGraphPoints. If none is used, SFO is marked used.
            If .SFO.Used Then
                Me.cbxModelSelection.SelectedIndex = 0
            ElseIf .DFOP.Used Then
                Me.cbxModelSelection.SelectedIndex = 1
            ElseIf .HS.Used Then
                Me.cbxModelSelection.SelectedIndex = 2
            ElseIf .FOMC.Used Then
                Me.cbxModelSelection.SelectedIndex = 3
            Else
                .SFO.Used = True
                Me.cbxModelSelection.SelectedIndex = 0
            End If
        End With
        ' This calls the handler directly, so the Used flags, parameter ranges and form values are
        ' applied even if setting SelectedIndex above raised no change event.
        cbxModelSelection_SelectedIndexChanged(Me, Nothing)

        ' Assign the MetFF to the form data
        Call assignMetFFtoForm()

        ' Set the checked state of the SINK-Option
        ' if there is the Metabolite SINK in Comp_Metabolites, check the checkbox
        Me.cbxSink.Checked = Me.MyCompartment.Comp_Metabolites.Contains("Sink")


        ' Add CellTips for some of the forms data
        Dim MyToolTip As New ToolTip
        With MyToolTip
            .AutoPopDelay = 5000
            .InitialDelay = 1000
            .ReshowDelay = 500
            .IsBalloon = True
            .ShowAlways = True

            .SetToolTip(Me.nudStateVarInitialValue, "DblClick to set to" & vbCrLf & "1st residue data value")

        End With
    End Sub
    Public Sub addResidueInfo2PGrid(ByVal PGrid As PropertyGridEx.PropertyGridEx)
        Dim MyCategory As String = "Residue Data"

        ' Adding the name of the compartment
        Call ToolBox.Common.AddProperty2PGrid(Me.MyCompartment,
          "CompartmentName",
          Me.PGridResidueData,
          "Residue data",
          "Compartment name", "",
         True,
          True,
           True,
            ToolBox.Common.eBowserStyle.SimpleBrowsableTextOnly _
          )


        'Adding the name from the Residue data structure
        Call ToolBox.Common.AddProperty2PGrid(Me.MyCompartment.CompartmentResidueData,
           "NameFromFile",
           Me.PGridResidueData,
           "Residue data",
           "Name from file", "",
          True,
           True,
            True,
             ToolBox.Common.eBowserStyle.SimpleBrowsableTextOnly _
           )

        'Adding the R script
        Call ToolBox.Common.AddProperty2PGrid(Me.MyCompartment.CompartmentResidueData,
           "ScriptOut",
           Me.PGridResidueData,
           "Residue data",
           "R Script", "",
          True,
           True,
            True,
             ToolBox.Common.eBowserStyle.SimpleBrowsableTextOnly _
           )


        Me.PGridResidueData.ExpandAllGridItems()


    End Sub

    Public Sub applyData2Graph()
        Me.myPane.Title.Text = Me.MyCompartment.CompartmentName
        Me.myPane.Legend.IsVisible = False
        ' Curves are cleared before adding, so repeated calls do not stack duplicate data curves.
        Me.myPane.CurveList.Clear()
        With Me.myPane.AddCurve("DataGraph", MyCompartment.CompartmentResidueData.ZEDGraphPointList, Color.Black)

            With .Symbol
                .Size = 10
                .Type = SymbolType.Circle
            End With

            ' Measured residues are drawn as unconnected circles, keeping them apart from the
            ' model line.
            .Line.IsVisible = False


        End With
        ' Only a parent gets a model curve. A metabolite's graph shows the measured points alone.
        If Me.Myparent = True Then
            ' Calculate the model curve and put it into the list
            calcGraphPoints()
            If Me.myPane.CurveList.Count < 2 Then
                With Me.myPane.AddCurve("CalcGraph", Me.CalcGraphDataList, Color.Black)
                    .Symbol.Type = SymbolType.None

                End With
            End If
        End If


        ' AxisChange rescales the axes to the new curves, or the old scale stays.
        Me.zedGraph.AxisChange()

        Me.Refresh()
    End Sub

    Sub calcGraphPoints()
        ' An empty residue list makes Last throw in the calc routines. The exception is dropped,
        ' and because the list is cleared before the loop bound is read, the model curve is left
        ' empty.
        Try
            Select Case cbxModelSelection.SelectedIndex
                Case 0 ' SFO
                    sfocalc()
                Case 1 'DFOP
                    dfopcalc()
                Case 2 'HS
                    hscalc()
                Case 3 'FOMC
                    fomccalc()
            End Select
            Application.DoEvents()
        Catch ex As Exception
            ' Do nothing
        End Try
        Me.zedGraph.AxisChange()
        Me.zedGraph.Refresh()
        Me.PgridKinetic.Refresh()
    End Sub

    Private Sub sfocalc()

        'M0e -kHSt
        Dim M0 As Double = Convert.ToDouble(Me.nudStateVarInitialValue.Value)
        Dim kHS As Double = Convert.ToDouble(Me.nudKinPar01InitialValue.Value)

        '1) Clear the list
        Me.CalcGraphDataList.Clear()

        '2) Provide the values for the list
        For i As Integer = 0 To Int(Me.MyCompartment.CompartmentResidueData.ZEDGraphPointList.Last.X * 1.1)
            ' This evaluates M0·e^(-kHS·t) once per whole day, from 0 to 110 % of the last
            ' measured time, truncated. Example: last time 120 gives Int(132), so 133 points for t
            ' = 0..132. With M0 = 100, kHS = 0.1 and t = 7, the value is about 49.66.
            Me.CalcGraphDataList.Add(New PointPair(i, M0 * Math.Exp(-kHS * i)))
            Application.DoEvents()
        Next


    End Sub

    Private Sub dfopcalc()

        ' Provide the input values
        Dim M0 As Double = Convert.ToDouble(Me.nudStateVarInitialValue.Value)
        ' The DFOP rows are k1, k2 and g (assignDFOPtoForm).
        Dim NB As Double = Convert.ToDouble(Me.nudKinPar03InitialValue.Value)
        Dim kHS As Double = Convert.ToDouble(Me.nudKinPar01InitialValue.Value)
        Dim kHF As Double = Convert.ToDouble(Me.nudKinPar02InitialValue.Value)

        ' Clear the list
        Me.CalcGraphDataList.Clear()


        For i As Integer = 0 To Int(Me.MyCompartment.CompartmentResidueData.ZEDGraphPointList.Last.X * 1.1)
            ' NB weights the kHS phase and 1 − NB the kHF phase, so t = 0 gives M0 for any NB.
            ' Example: M0 = 100, NB = 0.4, kHS = 0.01, kHF = 0.5 and t = 2 gives 100·(0.4·0.980 +
            ' 0.6·0.368), about 61.3.
            Me.CalcGraphDataList.Add(New PointPair(i, M0 * (NB * Math.Exp(-kHS * i) + (1.0 - NB) * Math.Exp(-kHF * i))))
            Application.DoEvents()
        Next



    End Sub

    Private Sub hscalc()
        Dim M0 As Double = Convert.ToDouble(Me.nudStateVarInitialValue.Value)
        Dim kHS As Double = Convert.ToDouble(Me.nudKinPar01InitialValue.Value)
        Dim kHF As Double = Convert.ToDouble(Me.nudKinPar02InitialValue.Value)
        Dim PoT As Double = Convert.ToDouble(Me.nudKinPar03InitialValue.Value)

        Me.CalcGraphDataList.Clear()

        For i As Integer = 0 To Int(Me.MyCompartment.CompartmentResidueData.ZEDGraphPointList.Last.X * 1.1)
            'x(t) =  x0 * Math.Exp(-kHS * Min(Time,PoT)) * Math.Exp(-kHF * Max(0,Time - PoT) 
            Me.CalcGraphDataList.Add(New PointPair(i, M0 * Math.Exp(-kHS * Math.Min(CDbl(i), PoT)) * Math.Exp(-kHF * Math.Max(0, i - PoT))))
            Application.DoEvents()

        Next


    End Sub

    Private Sub fomccalc()
        Dim M0 As Double = Convert.ToDouble(Me.nudStateVarInitialValue.Value)
        Dim areaCurve As Double = Convert.ToDouble(Me.nudKinPar01InitialValue.Value)
        Dim timeToMaxRateOfChange As Double = Convert.ToDouble(Me.nudKinPar02InitialValue.Value)

        Me.CalcGraphDataList.Clear()

        For i As Integer = 0 To Int(Me.MyCompartment.CompartmentResidueData.ZEDGraphPointList.Last.X * 1.1)
            'x(t) = x0 / ((Time / B) + 1) ^ A 
            Me.CalcGraphDataList.Add(New PointPair(i, M0 / (Math.Pow(((i / timeToMaxRateOfChange) + 1), areaCurve))))
            Application.DoEvents()

        Next

    End Sub
    Private Sub cbxModelSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxModelSelection.SelectedIndexChanged
        With MyCompartment.Kinetic
            ' All four flags are cleared first, so at most one model is left marked used when the
            ' handler ends.
            .SFO.Used = False
            .DFOP.Used = False
            .HS.Used = False
            .FOMC.Used = False
        End With

        With nudKinPar03InitialValue
            ' These are the default ranges for parameters 2 and 3. They are restored on every
            ' switch, so narrowing from an earlier model does not carry over.
            .Maximum = New Decimal(1000)
            .Minimum = New Decimal(0.00001)
            .Increment = New Decimal(0.001)
        End With

        With nudKinPar02InitialValue
            .Maximum = New Decimal(1000)
            .Minimum = New Decimal(0.00001)
            .Increment = New Decimal(0.001)
        End With
        Application.DoEvents()
        Select Case Me.cbxModelSelection.SelectedIndex
            Case 0  ''''''SFO 
                Me.MyCompartment.Kinetic.SFO.Used = True
                Call assignSFOtoForm()
                ' Assign the initial value of M0 to the start value
                Me.nudStateVarInitialValue.Value = Me.MyCompartment.Kinetic.SFO.M0.InitialValue
            Case 1 '' DFOP
                If Me.Myparent = False Then
                    ' With only an OK button the result is never Ignore, so a metabolite is always
                    ' switched back to SFO. Setting SelectedIndex to 0 re-enters this handler,
                    ' which marks SFO used and loads its M0.
                    If (MessageBox.Show("DFOP should NOT be used" & vbCrLf & "for METABOLITES", "Use SFO for Metabolites", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Ignore) Then
                        Me.cbxModelSelection.SelectedIndex = 0
                        assignSFOtoForm()
                        Exit Select
                    End If
                End If

                Me.MyCompartment.Kinetic.DFOP.Used = True
                With nudKinPar03InitialValue
                    ' For DFOP, parameter 3 is kept within 0.0001..1.
                    .Maximum = New Decimal(1)
                    .Minimum = New Decimal(0.0001)
                    .Increment = New Decimal(0.01)
                End With

                Call assignDFOPtoForm()
            Case 2 ''' HS
                If Me.Myparent = False Then
                    If (MessageBox.Show("HS should NOT be used" & vbCrLf & "for METABOLITES", "Use SFO for Metabolites", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Ignore) Then
                        Me.cbxModelSelection.SelectedIndex = 0
                        assignSFOtoForm()
                        Exit Select
                    End If
                End If

                Me.MyCompartment.Kinetic.HS.Used = True
                With nudKinPar03InitialValue
                    .Maximum = New Decimal(1000)
                    .Minimum = New Decimal(0.000001)
                    .Increment = New Decimal(0.1)
                End With
                Call assignHStoForm()
            Case 3 ''' FOMC
                If Me.Myparent = False Then
                    If (MessageBox.Show("FOMC should NOT be used" & vbCrLf & "for METABOLITES", "Use SFO for Metabolites", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Ignore) Then
                        Me.cbxModelSelection.SelectedIndex = 0
                        assignSFOtoForm()
                        Exit Select
                    End If
                End If

                Me.MyCompartment.Kinetic.FOMC.Used = True
                With nudKinPar02InitialValue
                    .Maximum = New Decimal(1000)
                    ' timeToMaxRateOfChange divides t in fomccalc, so a minimum of 0.01 keeps the
                    ' divisor above zero.
                    .Minimum = New Decimal(0.01)
                    .Increment = New Decimal(0.1)
                End With
                Call assignFOMCtoForm()
        End Select

        Application.DoEvents()
        ' Also refresh the screen
        Me.Refresh()
        Me.PgridKinetic.Refresh()
    End Sub

#End Region

End Class
