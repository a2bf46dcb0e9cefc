Imports Xunit
Imports KinGUIIResultViewer

''' <summary>
''' The viewer's readers on the hand-made result set in Data/Results.
''' </summary>
Public Class ResultViewerTests

    Private Shared ReadOnly SetName As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Results", "Trial1 NLLS SFO  Parent")

    <Fact>
    Public Sub ReadersTakeTheResultSetApart()
        Using viewer As New frmKinGUIIResultViewer(Nothing, False)
            Dim kgo = IO.File.ReadAllLines(SetName & ".kgo")
            viewer.OutputFile = kgo
            Dim report = viewer.getdetailedOUT(kgo, {"# Trial : Trial1"})
            Assert.Contains(report, Function(l) l.StartsWith(" k     Parent         :       0.10010      0.09770"))
            Assert.Contains(report, Function(l) l.StartsWith(" FF    Parent -> Met1 :        0.4998"))
            Assert.Contains(report, Function(l) l.Trim = "Degrees of Freedom : 12")
            Assert.Contains(report, Function(l) l.Trim.StartsWith("100     0.00  0.004494 -0.004494     0.67"))
            With viewer.dgvSummary.Rows(1)
                Assert.Equal("Met1 SFO", .Cells(viewer.dgvCompartment.Name).Value)
                Assert.Equal("13.855", .Cells(viewer.dgvDT50.Name).Value)
                Assert.Equal("0.4800", .Cells(viewer.dgvChi2.Name).Value)
                Assert.Equal("0.9996", .Cells(viewer.dgvr2.Name).Value)
                Assert.Equal("k : 1.20e-13", .Cells(viewer.dgvT.Name).Value)
            End With

            viewer.getPredictedAndResidualPoints(kgo)
            viewer.getCalcGraph(IO.File.ReadAllLines(SetName & ".kgg"))
            Assert.Equal({"Parent", "Met1"}, viewer.tscbxShowCompounds.Items.Cast(Of String).ToArray)
            Assert.Equal(8, viewer.GraphListObservedPoints(1).Count)
            Assert.Equal(25.0, viewer.GraphListObservedPoints(1)(4).Y)
            Assert.Equal(-0.004494, viewer.GraphListResidualPoints(0)(7).Y)
            Assert.Equal(111, viewer.GraphListPredictedCurve(0).Count)
            Assert.Equal(99.98, viewer.GraphListPredictedCurve(0)(0).Y)
        End Using
    End Sub

End Class
