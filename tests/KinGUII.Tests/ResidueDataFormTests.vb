Imports Xunit
Imports Pos = KinGUIIControls.KinGUIIControls.ePosition

''' <summary>
''' The residue data dialog on a real board: parsing a file and attaching its columns.
''' </summary>
Public Class ResidueDataFormTests

    ''' <summary>
    ''' The data files beside the test assembly: Residues.txt, Model1.xml and the Results folder.
    ''' </summary>
    Private Shared ReadOnly DataDir As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")

    Private Shared Function LoadedDialog(board As Global.KinGUII.frmPathWay, lines As String()) As Global.KinGUII.frmResidueData
        ' processData writes to the board registered here; its comment lines end up in that
        ' board's project settings.
        Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
        Dim dlg As New Global.KinGUII.frmResidueData
        dlg.processData(lines)
        Return dlg
    End Function

    <Fact>
    Public Sub ProcessDataReadsCommentsHeaderAndNA()
        Using board = PathWayTests.NewBoard()
            ' Lines starting with # are comments wherever they stand. The first other line is the
            ' header, with time first. The blank line is skipped, and NA marks a missing value.
            Dim dlg = LoadedDialog(board, {"# trial A", "t" & vbTab & "Parent" & vbTab & "Met 1", "#lab note",
                                           "0" & vbTab & "100" & vbTab & "0", "7" & vbTab & "49.7" & vbTab & "NA", "", "14" & vbTab & "24.7" & vbTab & "25"})
            Dim cols = dlg.ResidueData.CompartmentResidueData
            Assert.Equal({"Parent", "Met 1"}, cols.Select(Function(c) c.NameFromFile).ToArray)
            ' The name from the file keeps its space, while the compartment name drops it.
            Assert.Equal("Met1", cols(1).CompartmentName)
            Assert.Equal({0D, 7D, 14D}, cols(0).TimePoints)
            Assert.Equal({"0", "NA", "25"}, cols(1).ResidueData)
            ' NA stays in the values as text but makes no graph point, so three values give two
            ' points.
            Assert.Equal(2, cols(1).ZEDGraphPointList.Count)
            Assert.Equal({"# trial A", "#lab note"}, board.MySettings.ProjectSettings.Comments)
        End Using
    End Sub

    <Fact>
    Public Sub CommentMarkersSplitRowsIntoCommentsAndData()
        Using dlg As New Global.KinGUII.frmResidueData
            Dim rows = {"# a", "Time", "1 % x", "2"}
            ' Markers are separated by |, and a row containing any of them anywhere, like 1 % x,
            ' counts as a comment.
            Assert.Equal({"Time", "2"}, dlg.filterSourceArray("#|%", rows))
            ' With True, the comment rows are returned instead. The doubled separator adds no
            ' marker.
            Assert.Equal({"# a", "1 % x"}, dlg.filterSourceArray("#||%", rows, True))
            ' A pattern made only of separators gives Nothing rather than an empty array.
            Assert.Null(dlg.filterSourceArray("|", rows))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAPositionAttachesTheColumnToThatCompartment()
        Using board = PathWayTests.NewBoard()
            Dim lines = IO.File.ReadAllLines(IO.Path.Combine(DataDir, "Residues.txt"))
            Dim dlg = LoadedDialog(board, lines)
            ' CompCounter picks which column the dialog is on, here the Met1 column of
            ' Residues.txt. Naming it and choosing a position attaches it at once, without closing
            ' the dialog.
            dlg.CompCounter = 1
            dlg.mtbCompartmentName.Text = "Met1"
            dlg.cbxPathwayPosition.SelectedItem = "A1"
            Dim a1 = PathWayTests.Cmp(board, Pos.A1)
            Assert.Equal("Met1", a1.CompartmentName)
            Assert.Equal("Met1", a1.CompartmentResidueData.NameFromFile)
            ' Index 3 is the fourth row of Met1's values.
            Assert.Equal("20.81", a1.CompartmentResidueData.ResidueData(3))
            ' As a metabolite, A1's SFO starting amount is fixed and its DFOP one is 0. A
            ' metabolite with data is Pink, where the loaded parent is Yellow.
            Assert.True(a1.Kinetic.SFO.M0.Fixed)
            Assert.Equal("0", a1.Kinetic.DFOP.M0.InitialValue)
            Assert.Equal(Color.Pink, a1.BackColor)

            ' The same column moved to another position leaves the first one.
            dlg.cbxPathwayPosition.SelectedItem = "B1"
            ' Moving the column clears the name and residues at A1, so a column is attached to one
            ' position at a time.
            Assert.Equal("", a1.CompartmentName)
            Assert.Empty(a1.CompartmentResidueData.ResidueData)
            Assert.Equal("Met1", PathWayTests.Cmp(board, Pos.B1).CompartmentName)
        End Using
    End Sub

    ''' <summary>
    ''' The board shown modal, as frmStart shows it, with act run in it once it shows; act closes it.
    ''' </summary>
    Private Shared Sub RunBoard(board As Global.KinGUII.frmPathWay, act As Action)
        Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
        ' WhenShown is armed before ShowDialog, which blocks until act closes the board. The form
        ' handed to the handler is ignored.
        PathWayTests.WhenShown(Of Global.KinGUII.frmPathWay)(Sub(b) act())
        board.ShowDialog()
    End Sub

    <Fact>
    Public Sub ReassignOpensTheResidueDialogOverTheBoard()
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(DataDir, "Residues.txt"))
        Dim atB1 As String = Nothing
        Using board As New Global.KinGUII.frmPathWay
            RunBoard(board, Sub()
                                ' The data are loaded through the default instance of
                                ' frmResidueData.
                                Dim residues = Global.KinGUII.My.MyProject.Forms.frmResidueData
                                residues.processData(lines)
                                residues.CompCounter = 1
                                residues.mtbCompartmentName.Text = "Met1"
                                residues.cbxPathwayPosition.SelectedItem = "A1"
                                ' Moved and renamed in the dialog that Data > Reassign shows.
                                PathWayTests.WhenShown(Of Global.KinGUII.frmResidueData)(
                                    Sub(dlg)
                                        ' The name is cleared before the new one is typed, then
                                        ' the position changes to B1. The new name must reach the
                                        ' compartment at B1.
                                        dlg.mtbCompartmentName.Text = ""
                                        dlg.mtbCompartmentName.Text = "Metab"
                                        dlg.cbxPathwayPosition.SelectedItem = "B1"
                                        dlg.Close()
                                    End Sub)
                                ' The nested handler is armed first, since Reassign opens the
                                ' dialog modally and blocks.
                                board.tsmiReassignResidueData.PerformClick()
                                ' Read before the board closes, because the board is disposed at
                                ' the end of the Using.
                                atB1 = PathWayTests.Cmp(board, Pos.B1).CompartmentName
                                board.Close()
                            End Sub)
        End Using
        ' Setting a My.Forms default instance to Nothing disposes it, so later code gets a fresh
        ' dialog.
        Global.KinGUII.My.MyProject.Forms.frmResidueData = Nothing
        Assert.Equal("Metab", atB1)
    End Sub

    <Fact>
    Public Sub ReassignWorksAfterResetWorkspace()
        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(DataDir, "Residues.txt"))
        ' Residue data loaded and its dialog closed, then File > Reset Workspace.
        Using board As New Global.KinGUII.frmPathWay
            RunBoard(board, Sub()
                                Global.KinGUII.My.MyProject.Forms.frmResidueData.processData(lines)
                                PathWayTests.WhenShown(Of Global.KinGUII.frmResidueData)(Sub(dlg) dlg.Close())
                                ' Closing a dialog shown with ShowDialog hides it without
                                ' disposing it, so Reset Workspace runs while this instance still
                                ' exists.
                                Global.KinGUII.My.MyProject.Forms.frmResidueData.ShowDialog(board)
                                board.tsmiReset.PerformClick()
                            End Sub)
        End Using
        Dim shown As Boolean
        Using board As New Global.KinGUII.frmPathWay
            RunBoard(board, Sub()
                                Global.KinGUII.My.MyProject.Forms.frmResidueData.processData(lines)
                                PathWayTests.WhenShown(Of Global.KinGUII.frmResidueData)(
                                    Sub(dlg)
                                        shown = dlg.Modal
                                        dlg.Close()
                                    End Sub)
                                ' On a new board after the reset, Reassign must still show the
                                ' dialog modally.
                                board.tsmiReassignResidueData.PerformClick()
                                board.Close()
                            End Sub)
            Assert.True(shown)
            ' shown records that Reassign opened the dialog modally. Close on the board shown with
            ' ShowDialog leaves its DialogResult as Cancel.
            Assert.Equal(DialogResult.Cancel, board.DialogResult)
        End Using
        Global.KinGUII.My.MyProject.Forms.frmResidueData = Nothing
    End Sub

    <Fact>
    Public Sub ASavedModelLoadsIntoAFreshBoardAndSavesTheSame()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath, "KinGUIIModel_" & Guid.NewGuid.ToString("N") & ".xml")
        Using board = PathWayTests.NewBoard()
            ' Model1.xml holds a parent with Met1 and a sink, and its residues start at 100.00.
            board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, IO.Path.Combine(DataDir, "Model1.xml"))
            Dim a0 = PathWayTests.Cmp(board, Pos.A0)
            Assert.Equal("Parent", a0.CompartmentName)
            Assert.Equal({"A1", "Sink"}, a0.Comp_Metabolites)
            Assert.Equal("100.00", a0.CompartmentResidueData.ResidueData(0))
            Assert.Equal("Met1", a0.MetaboliteFFArray.Single.MetaboliteName)
            Assert.Equal(Color.Yellow, a0.BackColor)
            board.MyKinGUIIControls.saveKinGUII2XML(board, file, board.MySettings)
        End Using
        Using board = PathWayTests.NewBoard()
            ' The file just saved, loaded into a second hidden board, brings back A1's parent, its
            ' fifth residue of 25.00 and the parent's SFO model in use.
            board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, file)
            Dim a1 = PathWayTests.Cmp(board, Pos.A1)
            Assert.Equal({"A0"}, a1.Comp_Parents)
            Assert.Equal("25.00", a1.CompartmentResidueData.ResidueData(4))
            Assert.True(PathWayTests.Cmp(board, Pos.A0).Kinetic.SFO.Used)
        End Using
        IO.File.Delete(file)
    End Sub

End Class
