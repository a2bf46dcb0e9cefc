Imports Xunit
Imports Pos = KinGUIIControls.KinGUIIControls.ePosition

''' <summary>
''' The compartment properties dialog for the parent of Data/Model1.xml (metabolite Met1 and a sink).
''' </summary>
Public Class ModelPropertiesTests

    <Fact>
    Public Sub ParentShowsItsFormationFractionAndTheChosenModelsCurve()
        Using board = PathWayTests.NewBoard()
            ' Every test here registers the board as frmStart's Main before loading
            ' Data/Model1.xml, so code that reaches the board through frmStart finds this one.
            Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
            board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Model1.xml"))
            Using dlg As New Global.KinGUII.frmModelProperties(PathWayTests.Cmp(board, Pos.A0))
                ' With one metabolite, only the first fraction box is enabled and it is labelled
                ' by its position, A1. The second box stays disabled, and the sink box is checked.
                Assert.True(dlg.nudMetFF01InitialValue.Enabled)
                Assert.Equal("A1", dlg.ckbMetFF01Fixed.Text)
                Assert.False(dlg.nudMetFF02InitialValue.Enabled)
                Assert.True(dlg.cbxSink.Checked)

                ' DFOP: M0 * (g * exp(-k1 t) + (1 - g) * exp(-k2 t)) with k1, k2, g = 0.1, 0.01, 0.5.
                dlg.cbxModelSelection.SelectedIndex = 1
                dlg.nudStateVarInitialValue.Value = 100
                dlg.calcGraphPoints()
                ' Point 10 of the curve is compared with t = 10, so k1·t = 1 and k2·t = 0.1,
                ' giving about 63.64, checked to six digits.
                Assert.Equal(100 * (0.5 * Math.Exp(-1) + 0.5 * Math.Exp(-0.1)), dlg.CalcGraphDataList(10).Y, 6)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OpeningAndClosingChangesOnlyWhatIsEdited()
        Using board = PathWayTests.NewBoard()
            Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
            board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Model1.xml"))
            Dim a0 = PathWayTests.Cmp(board, Pos.A0), a1 = PathWayTests.Cmp(board, Pos.A1)
            ' With SFO off and DFOP on, the dialog opens at DFOP, so shownM0 proves that the
            ' stored 101.2 was shown.
            a0.Kinetic.SFO.Used = False
            a0.Kinetic.DFOP.Used = True
            a0.Kinetic.DFOP.M0.InitialValue = "101.2"
            Dim shownM0 As Decimal
            ' DFOP is shown first; SFO and back to DFOP, then k1 edited.
            PathWayTests.WhenShown(Of Global.KinGUII.frmModelProperties)(
                Sub(dlg)
                    shownM0 = dlg.nudStateVarInitialValue.Value
                    dlg.cbxModelSelection.SelectedIndex = 0
                    dlg.cbxModelSelection.SelectedIndex = 1
                    ' Focus goes to the k1 box before its value changes and then moves away from
                    ' it, as a user's edit would, before the dialog closes.
                    dlg.nudKinPar01InitialValue.Focus()
                    dlg.nudKinPar01InitialValue.Value = 0.2D
                    dlg.nudStateVarInitialValue.Focus()
                    dlg.Close()
                End Sub)
            ' Click opens the dialog modally and returns only once the handler armed above has
            ' closed it, which is why the handler has to come first.
            PathWayTests.Click(a0)
            Assert.Equal(101.2D, shownM0)
            With a0.Kinetic
                ' Only DFOP's k1 changed. DFOP's M0 and both SFO values are as before, even though
                ' the model was switched away and back.
                Assert.Equal({"101.2", "0.2", "0.1", "0.1"}, {.DFOP.M0.InitialValue, .DFOP.k1.InitialValue, .SFO.M0.InitialValue, .SFO.RateConstant.InitialValue})
            End With

            ' A metabolite's fixed M0 of 0 stays.
            PathWayTests.WhenShown(Of Global.KinGUII.frmModelProperties)(Sub(dlg) dlg.Close())
            PathWayTests.Click(a1)
            Assert.Equal("0", a1.Kinetic.SFO.M0.InitialValue)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickingTheInitialValuesPresetsThem()
        Using board = PathWayTests.NewBoard()
            Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
            board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Model1.xml"))
            Dim a0 = PathWayTests.Cmp(board, Pos.A0)
            ' M0 takes the first residue, 100.00; A1 and the sink share the fractions, 0.5 each.
            PathWayTests.WhenShown(Of Global.KinGUII.frmModelProperties)(
                Sub(dlg)
                    dlg.nudMetFF01InitialValue.Value = 0.3D
                    DoubleClick(dlg.nudStateVarInitialValue)
                    DoubleClick(dlg.nudMetFF01InitialValue)
                    dlg.Close()
                End Sub)
            PathWayTests.Click(a0)
            ' After the double-clicks, M0 holds the first residue as 100.00 and the fraction holds
            ' 0.50, replacing the 0.3 typed first, because A1 and the sink split 1 in two.
            Assert.Equal({"100.00", "0.50"}, {a0.Kinetic.SFO.M0.InitialValue, a0.MetaboliteFFArray(0).InitialValue})
        End Using
    End Sub

    ''' <summary>
    ''' A double-click in the box's text, sent as the window system sends it, to the control there.
    ''' </summary>
    Private Shared Sub DoubleClick(nud As NumericUpDown)
        ' The point (5, 5) lies in the box's text part, the child control that receives the mouse
        ' messages.
        Dim target As Control = nud.GetChildAtPoint(New Drawing.Point(5, 5))
        ' WndProc is protected, so it is found by reflection and called directly with each
        ' message, bypassing the message queue.
        Dim wndProc = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The messages are left button down, up, double-click and up (0x201, 0x202, 0x203, 0x202).
        ' wParam 1 marks the left button as held, and lParam &H50005 packs y = 5 in the high word
        ' and x = 5 in the low word.
        For Each msg In {&H201, &H202, &H203, &H202}
            wndProc.Invoke(target, {Message.Create(target.Handle, msg, New IntPtr(1), New IntPtr(&H50005))})
        Next
    End Sub

End Class
