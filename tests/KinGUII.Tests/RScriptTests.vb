Imports Xunit
Imports Settings

''' <summary>
''' The R scripts KinGUII writes for a small pathway, and one run of them through stubs/R.
''' </summary>
Public Class RScriptTests

    ''' <summary>
    ''' Five levels up from the test output folder, which the tests take as the folder holding
    ''' stubs/R.
    ''' </summary>
    Private Shared ReadOnly RepoDir As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))

    ''' <summary>
    ''' A board with Data/Model1.xml (a parent with one metabolite and a sink), Path to R at stubs/R.
    ''' </summary>
    Private Shared Function Scripts(board As Global.KinGUII.frmPathWay, optimizer As eOptimizer, trialPath As String) As List(Of Global.KinGUII.RScript)
        Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
        ' Path to R is the application setting myRPath, pointed here at the R under stubs.
        Global.KinGUII.My.MySettings.Default.myRPath = IO.Path.Combine(RepoDir, "stubs", "R")
        board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Model1.xml"))
        With board.MySettings
            .ProjectSettings.TrialName = "T1"
            .ProjectSettings.TrialPath = trialPath
            .GeneralOptimizerSettings.UsedOptimizer = optimizer
        End With
        Using dlg As New Global.KinGUII.frmViewScript
            ' The scripts are built without ever showing the dialog, from the board registered as
            ' Main and its settings.
            Return dlg.createRScriptMain()
        End Using
    End Function

    <Theory>
    <InlineData(eOptimizer.NLLS, "  Fit    <- mkinfit.full(", "                            odesolver = 'lsoda'))")>
    <InlineData(eOptimizer.IRLS, "  Fit    <- IRLSkinfit.full(", "            irls.control = list(")>
    <InlineData(eOptimizer.MCMC, "  Fit    <- mcmckinfit.full(", "            fitstart     = TRUE)")>
    Public Sub EachOptimizerGetsItsFitCall(optimizer As eOptimizer, fitCall As String, lastArgument As String)
        Using board = PathWayTests.NewBoard()
            Dim trial = IO.Path.GetTempPath
            Dim script = Scripts(board, optimizer, trial).Single
            ' File names join trial, optimizer, model and compartment, with two spaces before the
            ' compartment name.
            Assert.Equal("T1 " & optimizer.ToString & " SFO  Parent", script.FileName)
            Dim text = script.RScript
            Assert.Contains(" T1 <- mkinmod.full(", text)
            ' The parent's only metabolite is listed by its name, Met1, and the sink adds no entry
            ' to this list.
            Assert.Contains("                      to = c(""Met1""),", text)
            Assert.Contains(fitCall, text)
            Assert.Contains(lastArgument, text)
            ' The output path is written inside single quotes, with backslashes turned into
            ' forward slashes for R.
            Assert.Contains("            '" & Replace(IO.Path.Combine(trial, script.FileName & ".kgo"), "\", "/") & "')", text)
            ' Only the MCMC script opens a wmf device.
            Assert.Equal(optimizer = eOptimizer.MCMC, text.Contains("        device='wmf')"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesScriptsAndABatchFileThatQuotesThePathToR()
        Dim trial = IO.Path.Combine(IO.Path.GetTempPath, "KinGUIISave_" & Guid.NewGuid.ToString("N"))
        ' A folder name with a space makes the batch file's quotes necessary. Sourcefunctions is
        ' created under it before saving.
        Dim rPath = IO.Path.Combine(trial, "R 3.6")
        IO.Directory.CreateDirectory(IO.Path.Combine(rPath, "Sourcefunctions"))
        Using board = PathWayTests.NewBoard()
            ' Scripts points R at stubs/R, and the next line replaces that with the spaced folder,
            ' which the batch file then uses.
            Scripts(board, eOptimizer.NLLS, trial)
            Global.KinGUII.My.MySettings.Default.myRPath = rPath
            Using dlg As New Global.KinGUII.frmViewScript
                dlg.tsmiSaveBatchFile.PerformClick()
                ' With no parent model in use there is no script: Save writes nothing and stops.
                PathWayTests.Cmp(board, KinGUIIControls.KinGUIIControls.ePosition.A0).Kinetic.SFO.Used = False
                ' Since this save finds no script, the .R file checked below must have been
                ' written by the batch-file save.
                dlg.tsmiSaveScripts.PerformClick()
                Assert.Empty(dlg.RScripts)
            End Using
        End Using
        Assert.True(IO.File.Exists(IO.Path.Combine(trial, "T1 NLLS SFO  Parent.R")))
        ' Both the Rscript.exe path and the script name are quoted on the batch line.
        Assert.Contains("""" & IO.Path.Combine(rPath, "bin\i386\Rscript.exe") & """ ""T1 NLLS SFO  Parent.R""",
                        IO.File.ReadAllLines(IO.Path.Combine(trial, "StartRScript.bat")))
        IO.Directory.Delete(trial, True)
    End Sub

    <Fact>
    Public Sub AScriptRunInRYieldsResultsTheViewerReads()
        Dim trial = IO.Path.Combine(IO.Path.GetTempPath, "KinGUIIRun_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(trial)
        Using board = PathWayTests.NewBoard()
            Dim script = Scripts(board, eOptimizer.NLLS, trial).Single
            Dim file = IO.Path.Combine(trial, script.FileName & ".R")
            IO.File.WriteAllLines(file, script.RScript)
            ' The stub Rscript.exe runs the written script in the trial folder, where the .kgo and
            ' .kgg outputs are read from afterwards.
            Using r = Process.Start(New ProcessStartInfo(IO.Path.Combine(RepoDir, "stubs", "R", "bin", "i386", "Rscript.exe"), """" & file & """") With {.UseShellExecute = False, .WorkingDirectory = trial})
                r.WaitForExit()
                Assert.Equal(0, r.ExitCode)
            End Using
        End Using
        Using viewer As New Global.KinGUIIResultViewer.frmKinGUIIResultViewer(Nothing, False)
            Dim kgo = IO.File.ReadAllLines(IO.Path.Combine(trial, "T1 NLLS SFO  Parent.kgo"))
            ' The trial header line is passed alongside the output lines.
            viewer.getdetailedOUT(kgo, {"# Trial : T1"})
            ' The data were made with k = 0.1 and 0.05: DT50 = ln 2 / k.
            Assert.Equal(6.93, Double.Parse(viewer.dgvSummary.Rows(0).Cells(viewer.dgvDT50.Name).Value), 2)
            Assert.Equal(13.86, Double.Parse(viewer.dgvSummary.Rows(1).Cells(viewer.dgvDT50.Name).Value), 2)
            viewer.getPredictedAndResidualPoints(kgo)
            viewer.getCalcGraph(IO.File.ReadAllLines(IO.Path.Combine(trial, "T1 NLLS SFO  Parent.kgg")))
            ' The first predicted point is at the start of the curve, where the parent is about
            ' 100.
            Assert.Equal(100.0, viewer.GraphListPredictedCurve(0)(0).Y, 1)
        End Using
        IO.Directory.Delete(trial, True)
    End Sub

End Class
