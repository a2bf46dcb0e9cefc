Imports Xunit
Imports KinGUIIResultViewer

''' <summary>
''' The viewer's readers on the hand-made result set in Data/Results.
''' </summary>
Public Class ResultViewerTests

    ''' <summary>
    ''' Stem shared by the .kgo, .kgg and .r files under Data/Results of the base directory; the
    ''' double space is part of the file names.
    ''' </summary>
    Private Shared ReadOnly SetName As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Results", "Trial1 NLLS SFO  Parent")

    <Fact>
    Public Sub ReadersTakeTheResultSetApart()
        Using viewer As New frmKinGUIIResultViewer(Nothing, False)
            Dim kgo = IO.File.ReadAllLines(SetName & ".kgo")
            viewer.OutputFile = kgo
            ' Besides returning the report lines, this call fills dgvSummary, which the asserts
            ' below read.
            Dim report = viewer.getdetailedOUT(kgo, {"# Trial : Trial1"})
            ' StartsWith pins only the leading columns; for Parent's k these are 0.10010 and
            ' 0.09770.
            Assert.Contains(report, Function(l) l.StartsWith(" k     Parent         :       0.10010      0.09770"))
            Assert.Contains(report, Function(l) l.StartsWith(" FF    Parent -> Met1 :        0.4998"))
            Assert.Contains(report, Function(l) l.Trim = "Degrees of Freedom : 12")
            Assert.Contains(report, Function(l) l.Trim.StartsWith("100     0.00  0.004494 -0.004494     0.67"))
            ' Row 1 is the second compound, Met1. Cells are looked up by the names of the column
            ' objects and compared as formatted text: DT50 has three decimals, chi2 and r2 have
            ' four.
            With viewer.dgvSummary.Rows(1)
                Assert.Equal("Met1 SFO", .Cells(viewer.dgvCompartment.Name).Value)
                Assert.Equal("13.855", .Cells(viewer.dgvDT50.Name).Value)
                Assert.Equal("0.4800", .Cells(viewer.dgvChi2.Name).Value)
                Assert.Equal("0.9996", .Cells(viewer.dgvr2.Name).Value)
                Assert.Equal("k : 1.20e-13", .Cells(viewer.dgvT.Name).Value)
            End With

            ' The point lists come from the .kgo lines and the curve from the .kgg lines; both are
            ' indexed by compound order, Parent then Met1.
            viewer.getPredictedAndResidualPoints(kgo)
            viewer.getCalcGraph(IO.File.ReadAllLines(SetName & ".kgg"))
            Assert.Equal({"Parent", "Met1"}, viewer.tscbxShowCompounds.Items.Cast(Of String).ToArray)
            ' Met1 has 8 observed points, and the fifth of them has Y = 25.0.
            Assert.Equal(8, viewer.GraphListObservedPoints(1).Count)
            Assert.Equal(25.0, viewer.GraphListObservedPoints(1)(4).Y)
            Assert.Equal(-0.004494, viewer.GraphListResidualPoints(0)(7).Y)
            ' Parent's curve has 111 points, starting at 99.98.
            Assert.Equal(111, viewer.GraphListPredictedCurve(0).Count)
            Assert.Equal(99.98, viewer.GraphListPredictedCurve(0)(0).Y)
        End Using
    End Sub

    <Fact>
    Public Sub SeveralResultSetsShowAViewerEachAndTheOverview()
        ' Two result sets with other compounds: a viewer each, and the overview.
        Dim second = IO.Path.Combine(IO.Path.GetTempPath, "Trial2 NLLS SFO  Parent")
        For Each ending In {".r", ".kgo", ".kgg"}
            ' Renaming inside the file contents gives the second set different compounds; the
            ' copies stay in the temp folder.
            IO.File.WriteAllText(second & ending, IO.File.ReadAllText(SetName & ending).Replace("Parent", "Pesti1").Replace("Met1", "Met2"))
        Next
        Dim viewer As New frmKinGUIIResultViewer(Nothing, False)
        viewer.RFiles.AddRange({SetName & ".r", second & ".r"})
        ' With two script files, a second viewer opens alongside this one, and an overview form
        ' opens too.
        viewer.startshow()
        viewer.Show()
        Dim viewers = Application.OpenForms.OfType(Of frmKinGUIIResultViewer).Where(Function(f) f.Visible).ToList
        Assert.Equal(2, viewers.Count)
        ' The other viewer's fit title carries a line break and then "Pesti1 (SFO)".
        Assert.Contains(vbNewLine & "Pesti1 (SFO)", viewers.Single(Function(f) f IsNot viewer).myPaneFit.Title.Text)
        Dim overview = Application.OpenForms.OfType(Of frmOverview).Single
        Assert.True(overview.Visible)
        ' Only labels starting with " (" are compared; they list both sets' compounds in set
        ' order.
        Assert.Equal({" (SFO)Parent", " (SFO)Met1", " (SFO)Pesti1", " (SFO)Met2"}, overview.myPaneOverview.CurveList.Select(Function(c) c.Label.Text).Where(Function(l) l.StartsWith(" (")).ToArray)
        ' These forms are not in a Using block, so each is closed here.
        For Each shown In viewers
            shown.Close()
        Next
        overview.Close()
    End Sub

    <Fact>
    Public Sub McmcMenuShowsTheChosenPlot()
        Dim density = IO.Path.GetTempFileName, correlation = IO.Path.GetTempFileName
        ' Both temp files get a tiny bitmap so the form has images to load.
        Using image As New Bitmap(2, 2)
            image.Save(density)
            image.Save(correlation)
        End Using
        Using graphs As New frmMCMCGraphs(density, correlation)
            ' A plot counts as shown when the split panel holding it is not collapsed.
            Dim shows = Function(plot As PictureBox) If(plot.Parent Is graphs.SplitContainer.Panel1,
                                                        Not graphs.SplitContainer.Panel1Collapsed, Not graphs.SplitContainer.Panel2Collapsed)
            graphs.tsmiShowDensity.PerformClick()
            Assert.Equal({True, False}, {shows(graphs.pbDensity), shows(graphs.pbCorrelation)})
            graphs.tsmiShowCorrelation.PerformClick()
            Assert.Equal({False, True}, {shows(graphs.pbDensity), shows(graphs.pbCorrelation)})
        End Using
        ' The files are deleted only after the form has been disposed.
        IO.File.Delete(density)
        IO.File.Delete(correlation)
    End Sub

End Class
