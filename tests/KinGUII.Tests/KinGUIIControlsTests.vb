Imports Xunit
Imports KinGUIIControls
Imports Pos = KinGUIIControls.KinGUIIControls.ePosition

Public Class KinGUIIControlsTests

    ''' <summary>
    ''' Builds one compartment at a position and adds it to the form before setting its name.
    ''' SinkParentPosition stays NotDefined unless it is given, as it is only for the sink in the
    ''' script test (tied to A0).
    ''' </summary>
    Private Shared Function Compartment(form As Form, pos As Pos, name As String, Optional sinkParent As Pos = Pos.NotDefined) As KinGUIICompartment
        Dim c As New KinGUIICompartment With {.PathwayPosition = pos, .SinkParentPosition = sinkParent}
        form.Controls.Add(c)
        c.CompartmentName = name
        Return c
    End Function

    <Fact>
    Public Sub MetaboliteFFKeepsOnlyFractionsBetweenZeroAndOne()
        Dim ff As New MetaboliteFF("0.3")
        ' Neither text nor the exponent form of 0.01 is accepted, although 0.01 lies between 0 and
        ' 1, so the value stays at 0.3. The upper bound, by contrast, accepts Inf.
        ff.InitialValue = "abc"
        ff.InitialValue = "1e-2"
        Assert.Equal("0.3", ff.InitialValue)
        ff.UpperBound = "Inf"
        Assert.Equal("Inf", ff.UpperBound)
        ff.LowerBound = "0.25"
        Assert.Equal("0.25", ff.LowerBound)
    End Sub

    <Fact>
    Public Sub CreateScriptListsMetabolitesThenTheSink()
        Using form As New Form
            Dim parent = Compartment(form, Pos.A0, "Parent")
            Compartment(form, Pos.A1, "")
            Compartment(form, Pos.B1, "MetB")
            Compartment(form, Pos.Sink, "", Pos.A0)
            ' The metabolites are given as Sink, B1, A1, yet the script lists A1 before MetB. A1
            ' has no name, so its position stands in for it, while B1 appears by its name. The
            ' first fraction (0.4 here) belongs to A1 and MetB keeps 0.1. The sink becomes the
            ' sink line rather than a fraction.
            parent.Comp_Metabolites = {"Sink", "B1", "A1"}
            parent.MetaboliteFFArray.First.InitialValue = "0.4"
            Assert.Equal({"               to = c(""A1"",""MetB""),",
                          "  FF = list(ini   = c(0.4,0.1),",
                          "            fixed = c(0,0),",
                          "            lower = c(0.0,0.0),",
                          "            upper = c(1.0,1.0),",
                          "            sink  = TRUE,"}, parent.createScript)
            ' With only the sink chosen, the script shrinks to the sink line alone.
            parent.Comp_Metabolites = {"Sink"}
            Assert.Equal({"            sink  = TRUE,"}, parent.createScript)
            ' A position with no compartment on the form: no formation fraction, no compartment.
            parent.Comp_Metabolites = {"B1", "C1"}
            Assert.Equal({"MetB"}, parent.MetaboliteFFArray.Select(Function(ff) ff.MetaboliteName).ToArray)
            Assert.Null(New KinGUIIControls.KinGUIIControls().getKinGUIICompartment(form, Pos.C1))
        End Using
    End Sub

    <Fact>
    Public Sub SavedBoardLoadsBackIntoAFreshBoard()
        ' A fresh name in the temp folder for each run keeps test runs from sharing a file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, "KinGUIITest_" & Guid.NewGuid.ToString("N") & ".xml")
        Dim settings As New Settings.GeneralSettings
        Using form As New Form
            Dim a0 = Compartment(form, Pos.A0, "Parent")
            Compartment(form, Pos.A1, "Met1")
            a0.Comp_Metabolites = {"A1"}
            a0.Connected = True
            a0.Kinetic.SFO.RateConstant.InitialValue = "0.05"
            a0.CompartmentResidueData.TimePoints = {0D, 7D}
            a0.CompartmentResidueData.ResidueData = {"100", "50"}
            Dim arrow As New KinGUIIArrow
            form.Controls.Add(arrow)
            arrow.ParentPosition = Pos.A0
            arrow.MetabolitePosition = Pos.A1
            arrow.XML_Info.State = KinGUIIArrow.eState.ParentToMetabolite
            ' The save happens inside the first Using, while the controls are still on the form.
            ' The second form then starts with blank compartments and a new arrow at the same
            ' positions.
            Call New KinGUIIControls.KinGUIIControls().saveKinGUII2XML(form, file, settings)
        End Using
        Using form As New Form
            Dim a0 = Compartment(form, Pos.A0, "")
            Compartment(form, Pos.A1, "")
            Dim arrow As New KinGUIIArrow
            form.Controls.Add(arrow)
            arrow.ParentPosition = Pos.A0
            arrow.MetabolitePosition = Pos.A1
            ' Loading matches the saved entries to the controls by position, so name, connection,
            ' metabolites, rate constant, residues and the arrow's state all come back, and A0
            ' ends up Yellow.
            Call New KinGUIIControls.KinGUIIControls().loadKinGUIIControlsFromXML(form, file)
            Assert.Equal("Parent", a0.CompartmentName)
            Assert.True(a0.Connected)
            Assert.Equal({"A1"}, a0.Comp_Metabolites)
            Assert.Equal("0.05", a0.Kinetic.SFO.RateConstant.InitialValue)
            Assert.Equal({"100", "50"}, a0.CompartmentResidueData.ResidueData)
            Assert.Equal(KinGUIIArrow.eState.ParentToMetabolite, arrow.State)
            Assert.Equal(Color.Yellow, a0.BackColor)
        End Using
        IO.File.Delete(file)
    End Sub

End Class
