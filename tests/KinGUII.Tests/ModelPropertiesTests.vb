Imports Xunit
Imports Pos = KinGUIIControls.KinGUIIControls.ePosition

''' <summary>
''' The compartment properties dialog for the parent of Data/Model1.xml (metabolite Met1 and a sink).
''' </summary>
Public Class ModelPropertiesTests

    <Fact>
    Public Sub ParentShowsItsFormationFractionAndTheChosenModelsCurve()
        Using board = PathWayTests.NewBoard()
            Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
            board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Model1.xml"))
            Using dlg As New Global.KinGUII.frmModelProperties(PathWayTests.Cmp(board, Pos.A0))
                Assert.True(dlg.nudMetFF01InitialValue.Enabled)
                Assert.Equal("A1", dlg.ckbMetFF01Fixed.Text)
                Assert.False(dlg.nudMetFF02InitialValue.Enabled)
                Assert.True(dlg.cbxSink.Checked)

                ' DFOP: M0 * (g * exp(-k1 t) + (1 - g) * exp(-k2 t)) with k1, k2, g = 0.1, 0.01, 0.5.
                dlg.cbxModelSelection.SelectedIndex = 1
                dlg.nudStateVarInitialValue.Value = 100
                dlg.calcGraphPoints()
                Assert.Equal(100 * (0.5 * Math.Exp(-1) + 0.5 * Math.Exp(-0.1)), dlg.CalcGraphDataList(10).Y, 6)
            End Using
        End Using
    End Sub

End Class
