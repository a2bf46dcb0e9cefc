' Handles the main window's menu commands: resetting the residue dataset, opening the settings
' dialogs, installing or updating R packages, running the project's R scripts and starting the
' result viewer. The package and run commands follow the same path: they check folders under the
' configured R path, write a generated script file, then start Rscript.exe and block until it
' exits. Updating removes a fixed set of packages and then calls the install handler. Running and
' viewing results both loop over frmViewScript.RScripts and expect an ".R" file per script name in
' the trial folder. With Option Compare Text, string comparisons here ignore case.
Option Compare Text
Option Explicit On

Imports System.IO

Partial Public Class frmPathWay
    Inherits System.Windows.Forms.Form


#Region "Menu"
    Private Sub tsmiReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiReset.Click
        Try
            ' Exceptions from either Clear are swallowed so the reset still goes on to new
            ' datasets. If the first Clear throws, the second is skipped.
            MyResidueData.CompartmentResidueData.Clear() ' Refer to collection inside residuedata
            frmResidueData.ResidueData.CompartmentResidueData.Clear() ' Refer to residuedata of frmResidueData directly
        Catch ex As Exception
        End Try
        ' Both references get fresh objects, so this form and frmResidueData no longer point at
        ' the old dataset.
        MyResidueData = New ResidueData.ResidueData ' Create new dataset
        frmResidueData.ResidueData = New ResidueData.ResidueData ' Create new dataset for maybe existent frmResidueData
        ' Retry lets whoever opened this form tell a reset apart from a plain exit, which sets no
        ' result before closing.
        Me.DialogResult = DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click
        Me.Close()
    End Sub

    Private Sub frmPathWay_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for Exit, Reset and the window's own close button, so values changed in the
        ' settings dialogs, such as myRPath, are kept.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Show global settings
    ''' </summary>
    Private Sub tsmiOptimizer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOptimizer.Click
        Dim dlg As New frmSettings
        dlg.initOptimizer()
        dlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Show project specific settings
    ''' </summary>
    Public Sub tsmiProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiProject.Click
        Dim dlg As New frmSettings
        ' The global working folder is copied into the project settings before the dialog's init
        ' calls run.
        Me.MySettings.ProjectSettings.WorkingPath = My.Settings.myWorkingDir
        dlg.initProjectPaths()
        dlg.initMetadata()
        dlg.ShowDialog()
    End Sub

    Private Sub tsmiInstallPackages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiInstallPackages.Click
        Dim Script As New List(Of String)
        Dim Path As String = ""
        Dim Package As String = ""
        Dim RCMD As String = ""
        Dim objProcess As New System.Diagnostics.Process()
        Dim objStartInfo As New System.Diagnostics.ProcessStartInfo()

        ' An empty R path stops the command before any path is built.
        If My.Settings.myRPath = "" Then
            MsgBox("Specify R path", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try
            ' Rscript is expected in the 32-bit bin\i386 subfolder. Path.Combine can throw on bad
            ' path characters, which the Catch reports.
            RCMD = IO.Path.Combine(My.Settings.myRPath, "bin\i386\Rscript.exe")
            If Not File.Exists(RCMD) Then
                MsgBox("Path doesn't exist '" & RCMD & "'", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("IO error accessing '" & RCMD & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Try
            Path = IO.Path.Combine(My.Settings.myRPath, "library")
            If Not Directory.Exists(Path) Then
                MsgBox("Path doesn't exist '" & Path & "'", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("IO error accessing '" & Path & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Try
            ' The Packages folder must hold the package archives to install. The generated script
            ' is written there too and run from it.
            Package = IO.Path.Combine(My.Settings.myRPath, "Packages")
            If Not Directory.Exists(Package) Then
                MsgBox("Path doesn't exist '" & Package & "'", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("IO error accessing '" & Package & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        With Script
            .Add("")
            .Add("    ### ")
            ' Backslashes become forward slashes because a backslash starts an escape in an R
            ' string, e.g. C:\R\library becomes C:/R/library.
            .Add("Path2Library  <- '" & Replace(Path, "\", "/") & "'")
            ' The trailing slash lets paste(Path2Packages,nm,sep='') build a full file path from
            ' each listed file name.
            .Add("Path2Packages <- '" & Replace(Package, "\", "/") & "/'")
            ' The R script installs only when mkin cannot be loaded from the library. It then
            ' installs every file in Packages and prints a warning if mkin still fails to load.
            .Add(" try <- require('mkin',lib.loc=Path2Library)")
            .Add(" if(try==FALSE)")
            .Add(" {")
            .Add("    ### install and load the packages")
            .Add("    for(nm in list.files(Path2Packages))")
            .Add("    {")
            .Add("        install.packages(paste(Path2Packages,nm,sep=''),lib=Path2Library)")
            .Add("    }")
            .Add("    tryagain <- require('mkin',lib.loc=Path2Library)")
            .Add("    if (tryagain==FALSE) print('The library is not correctly installed and loaded. Please check again!')")
            .Add(" }")
            .Add("")
        End With
        Try
            ' WriteAllLines overwrites the script left by any earlier run.
            File.WriteAllLines(IO.Path.Combine(Package, "InstallPackages.r"), Script.ToArray)
        Catch ex As Exception
            MsgBox("IO error writing '" & IO.Path.Combine(Package, "InstallPackages.r") & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        With objStartInfo
            .WorkingDirectory = Package
            ' The argument is a bare file name, resolved against WorkingDirectory, which is the
            ' Packages folder.
            .Arguments = "Installpackages.r"
            .FileName = RCMD
            .WindowStyle = ProcessWindowStyle.Normal
            .UseShellExecute = True
        End With
        ' Designate process details
        With objProcess
            .StartInfo = objStartInfo
            .Start()
            ' WaitForExit blocks the UI thread until R finishes.
            .WaitForExit()
        End With
    End Sub

    Private Sub tsmiUpdatePackages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiUpdatePackages.Click
        Dim Script As New List(Of String)
        Dim Path As String = ""
        Dim Package As String = ""
        Dim RCMD As String = ""
        Dim objProcess As New System.Diagnostics.Process()
        Dim objStartInfo As New System.Diagnostics.ProcessStartInfo()

        If My.Settings.myRPath = "" Then
            MsgBox("Specify R path", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Try
            RCMD = IO.Path.Combine(My.Settings.myRPath, "bin\i386\Rscript.exe")
            If Not File.Exists(RCMD) Then
                MsgBox("Path doesn't exist '" & RCMD & "'", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("IO error accessing '" & RCMD & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Try
            Path = IO.Path.Combine(My.Settings.myRPath, "library")
            If Not Directory.Exists(Path) Then
                MsgBox("Path doesn't exist '" & Path & "'", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("IO error accessing '" & Path & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        Try
            Package = IO.Path.Combine(My.Settings.myRPath, "Packages")
            If Not Directory.Exists(Package) Then
                MsgBox("Path doesn't exist '" & Package & "'", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("IO error accessing '" & Package & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        With Script
            .Add("")
            .Add("    ### ")
            .Add("Path2Library  <- '" & Replace(Path, "\", "/") & "'")
            .Add("Path2Packages <- '" & Replace(Package, "\", "/") & "/'")
            ' These eight packages are removed from the library first. Every file in Packages is
            ' then installed again.
            .Add("packlist <- c('MASS',")
            .Add("              'minpack.lm',")
            .Add("              'lattice',")
            .Add("              'coda',")
            .Add("              'deSolve',")
            .Add("              'rootSolve',")
            .Add("              'FME',")
            .Add("              'mkin')")
            .Add("")
            .Add("        for(nm in packlist) remove.packages(nm,Path2Library)")
            .Add("        for(nm in list.files(Path2Packages))")
            .Add("        {")
            .Add("            install.packages(paste(Path2Packages,nm,sep=''),lib=Path2Library)")
            .Add("        }")
            .Add("")
        End With
        Try
            File.WriteAllLines(IO.Path.Combine(Package, "UpdatePackages.r"), Script.ToArray)
        Catch ex As Exception
            MsgBox("IO error writing '" & IO.Path.Combine(Package, "UpdatePackages.r") & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

        With objStartInfo
            .WorkingDirectory = Package
            .Arguments = "UpdatePackages.r"
            .FileName = RCMD
            .WindowStyle = ProcessWindowStyle.Normal
            .UseShellExecute = True
        End With
        ' Designate process details
        With objProcess
            .StartInfo = objStartInfo
            .Start()
            .WaitForExit()
        End With
        ' Install the updates, just in case
        tsmiInstallPackages_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Open Script Viewer
    ''' </summary>
    Private Sub tsmiRScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRScript.Click
        ' Any exception from showing the viewer is reported as the case of no scripts being
        ' defined.
        Dim Dialog As New frmViewScript
        Try
            Dialog.ShowDialog()
        Catch ex As Exception
            MsgBox("No Scripts defined!", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub tsmiPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiPath.Click
        Dim dlg As New frmSettings
        dlg.initSystemPaths()
        dlg.ShowDialog()
    End Sub

    Private Sub tsmiRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiRun.Click
        Dim ScriptFile As String = "" ' the name of the script file
        Dim Script As New List(Of String) ' our script as 'List'
        Dim RCMD As String = ""

        ' The batch file goes to the project's trial folder. Rscript is assumed to be in bin\i386
        ' even if myRPath is empty.
        ScriptFile = IO.Path.Combine(Me.MySettings.ProjectSettings.TrialPath, "StartRScript.bat")
        RCMD = IO.Path.Combine(My.Settings.myRPath, "bin\i386\Rscript.exe")
        Try
            ' A failed first save returns with no message. A second save follows, and its failure
            ' is reported as either an empty script list or a path problem.
            frmViewScript.tsmiSave_Click(Me, Nothing)
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            frmViewScript.tsmiSave_Click(Me, Nothing)
        Catch ex As Exception
            If frmViewScript.RScripts.Count = 0 Then
                MsgBox("No scripts to run", MsgBoxStyle.Critical, "No Scripts")
            Else
                MsgBox("Can't save R-scripts" & vbNewLine & "Check paths", MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        End Try

        Try
            ' The Try covers the case where reading RScripts itself throws.
            If frmViewScript.RScripts.Count = 0 Then
                MsgBox("No scripts to run", MsgBoxStyle.Critical, "No Scripts")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error in getting 'R' scripts" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
        For Each RScriptFile As RScript In frmViewScript.RScripts
            With Script
                ' A drive switch comes before cd because cd alone does not change drives in cmd.
                ' For D:\Trials\T1\StartRScript.bat the lines are "D:" and "cd D:\Trials\T1".
                .Add(ScriptFile.Substring(0, 1) & ":")
                .Add("cd " & System.IO.Path.GetDirectoryName(ScriptFile))
                ' Script file names are stored without extension, so ".R" is appended. Quotes keep
                ' the R path and names with spaces as one argument each.
                .Add("""" & RCMD & """ """ & RScriptFile.FileName & ".R""")
                ' Pause after each script keeps the console open so its output can be read.
                .Add("Pause")
            End With
        Next
        Try
            ' The batch file is only written here. The scripts are run directly by the loop below.
            File.WriteAllLines(ScriptFile, Script.ToArray)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim objStartInfo As New System.Diagnostics.ProcessStartInfo()
        Dim objProcess As New System.Diagnostics.Process()
        With objStartInfo
            ' One ProcessStartInfo is shared, and only Arguments changes per script. The working
            ' folder makes each bare ".R" name resolve inside the trial folder.
            .FileName = RCMD
            .WorkingDirectory = System.IO.Path.GetDirectoryName(ScriptFile)
        End With
        ' - Run the R scripts after another
        For Each RScriptFile As RScript In frmViewScript.RScripts
            ' Each script gets a new Process and finishes before the next one starts. A start
            ' failure shows the message and skips all remaining scripts.
            objProcess = New Process()
            With objProcess
                Try
                    objStartInfo.Arguments = """" & RScriptFile.FileName & ".R"""
                    .StartInfo = objStartInfo
                    .Start()
                    ' Wait until finished
                    .WaitForExit()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End With
        Next
    End Sub


    ''' <summary>
    ''' Loads all existing Result files in external viewer tool
    ''' </summary>
    Private Sub tsmiResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiResults.Click
        Dim ResultViewer As String = "" ' the file name of the result viewer
        Dim ResultFileNames As New List(Of String) ' the result files already found
        Dim PackageLauncher As New Process ' call the appropriate window to direct the external application
        Dim ResultFileName As String = "" ' pass to viewer
        Dim objStartInfo As New System.Diagnostics.ProcessStartInfo()

        Try
            ' The viewer must sit in the application's own folder.
            ResultViewer = IO.Path.Combine(My.Application.Info.DirectoryPath, "KinGUIIResultViewer.exe")
        Catch ex As Exception
        End Try
        ' An empty or missing viewer path shows one message, and nothing is started.
        If ResultViewer = "" OrElse Not File.Exists(ResultViewer) Then
            MsgBox("No Viewer installed", MsgBoxStyle.Exclamation)
        Else
            Try
                If Not (frmViewScript.RScripts.Count = 0) Then
                    For Each RScript As RScript In frmViewScript.RScripts
                        ' A script counts as having results only when its .R file and the .kgo and
                        ' .kgg files with the same base name all exist, e.g. Trial1.R, Trial1.kgo
                        ' and Trial1.kgg. Otherwise it is reported and left out.
                        ResultFileName = IO.Path.Combine(frmStart.Main.MySettings.ProjectSettings.TrialPath, RScript.FileName & ".R")
                        If File.Exists(ResultFileName) AndAlso File.Exists(IO.Path.ChangeExtension(ResultFileName, "kgo")) AndAlso File.Exists(IO.Path.ChangeExtension(ResultFileName, "kgg")) Then
                            ResultFileNames.Add("""" & IO.Path.Combine(frmStart.Main.MySettings.ProjectSettings.TrialPath, RScript.FileName & ".R") & """")
                        Else
                            MsgBox("No Results found for " & ResultFileName, MsgBoxStyle.Exclamation)
                        End If
                    Next
                    objStartInfo.Arguments = Join(ResultFileNames.ToArray, " ")
                Else
                    ' With no scripts, the viewer still starts, but with no arguments.
                    objStartInfo.Arguments = ""
                End If
            Catch ex As Exception
                ' Any error while collecting files ends the command without starting the viewer.
                Exit Sub
            End Try
            With objStartInfo
                .FileName = ResultViewer
                ' The viewer exe is started directly, without the shell. There is no wait, so the
                ' viewer runs alongside this window.
                .UseShellExecute = False
            End With
            With PackageLauncher
                .StartInfo = objStartInfo
                .Start()
            End With
        End If
    End Sub
#End Region

End Class
