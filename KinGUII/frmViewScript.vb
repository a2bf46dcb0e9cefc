' Builds R scripts for a kinetic fit from the compartments placed on the main form and from the
' project settings, shows them, and saves them together with a batch file that runs them.
' createRScriptMain checks the trial path and the compartments and writes a shared header. It then
' creates one script per kinetic model enabled on the starting compartment and adds every other
' connected compartment to each script. Last, it appends the fit call and the output commands for
' the selected optimizer. init and the script save handler call it afresh and store the result in
' RScripts; the batch handler runs the save handler first and then reads RScripts to list the
' jobs. Option Compare Text makes the string comparisons below, including the Select Case on
' kinetic names, case-insensitive.
Option Compare Text

Imports ToolBox.Common
Imports System.ComponentModel
Imports System.Globalization

Public Class frmViewScript
    ''' <summary>
    ''' The culture is set before init runs, so numeric settings later concatenated into the
    ''' scripts, such as tolerances, are formatted with a decimal point as R expects.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' set culture for correct inputformat
        Application.CurrentCulture = New CultureInfo("en-US")
        ' Add any initialization after the InitializeComponent() call.
        init()
    End Sub

#Region "Property RScripts"

    ''' <summary>
    ''' Regenerates the scripts, puts the first one into the main text box and each one into the tab
    ''' for its starting-compartment kinetic. On a Nothing or empty result it shows a message and
    ''' leaves the boxes as they are.
    ''' </summary>
    Public Sub init()
        Dim ch As String = ""
        Dim sPart() As String = {}

        Me.Text = "KinGUII v" & My.Application.Info.Version.ToString
        RScripts = createRScriptMain()

        If IsNothing(RScripts) OrElse RScripts.Count = 0 Then
            MsgBox("No scripts to display", MsgBoxStyle.Critical)
            Exit Sub
        End If
        txtRScript.Lines = RScripts.First.RScript.ToArray()

        initPGrid(Me.PGridSripts, New Font("Courier New", 12))
        For n As Integer = 0 To RScripts.Count - 1
            ' FileName has the form built by createRScriptMain, e.g. "Trial1 NLLS SFO  Parent DFOP
            ' Met1", which splits to Trial1, NLLS, SFO, Parent, DFOP, Met1, so index 2 is the
            ' start kinetic. This holds only when the trial name is a single word.
            sPart = RScripts.Item(n).FileName.Split({CChar(" ")}, StringSplitOptions.RemoveEmptyEntries)
            ch = Trim(sPart(2))
            ' Each start kinetic yields exactly one script, so each tab receives at most one
            ' script; a third token matching none of the four cases leaves every tab unchanged.
            Select Case ch
                Case "SFO"
                    rtfSFO.Text = Join(RScripts.Item(n).RScript.ToArray, vbNewLine)
                Case "DFOP"
                    rtfDFOP.Text = Join(RScripts.Item(n).RScript.ToArray, vbNewLine)
                Case "HS"
                    rtfHS.Text = Join(RScripts.Item(n).RScript.ToArray, vbNewLine)
                Case "FOMC"
                    rtfFOMC.Text = Join(RScripts.Item(n).RScript.ToArray, vbNewLine)
            End Select
        Next
    End Sub

#Region "Property RScripts"

    ''' <summary>
    ''' Starts as an empty list and is replaced on each rebuild, so it can hold Nothing after a
    ''' failed build.
    ''' </summary>
    Public Property RScripts() As New List(Of RScript)

    ''' <summary>
    ''' Returns Nothing after an input error that needs the user's attention, and an empty list when
    ''' no compartments qualify or the source-function folder cannot be found; callers treat both as
    ''' "nothing to show or save".
    ''' </summary>
    Public Function createRScriptMain() As List(Of RScript)
        Dim SFOCmp As New KinGUIIControls.KinGUIICompartment
        Dim compList As New List(Of KinGUIIControls.KinGUIICompartment)
        Dim sStartComp As String = ""
        Dim trPath As String = ""
        Dim myRScriptText As New List(Of String)
        Dim RScriptCol As New List(Of RScript)
        Dim sSourceCodeCollection As String = ""
        Dim sCompartmentScriptPath As String = ""

        Try
            ' An empty or malformed path string makes the DirectoryInfo constructor throw; the
            ' Catch reports that the same way as a missing folder.
            Dim trialDir As New System.IO.DirectoryInfo(frmStart.Main.MySettings.ProjectSettings.TrialPath)
            If Not trialDir.Exists Then
                MsgBox("No valid trial path " & vbNewLine & frmStart.Main.MySettings.ProjectSettings.TrialPath, MsgBoxStyle.Exclamation)
                createRScriptMain = Nothing
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("No valid trial path " & vbNewLine & frmStart.Main.MySettings.ProjectSettings.TrialPath, MsgBoxStyle.Exclamation)
            createRScriptMain = Nothing
            Exit Function
        End Try

        ' The query is lazy, so the later FirstComp check enumerates the main form's controls
        ' again. Sink compartments and unconnected ones are excluded, and the ordering by
        ' PathwayPosition fixes the order in which metabolites are written.
        Dim compQuery As IEnumerable(Of KinGUIIControls.KinGUIICompartment) = _
                    frmStart.Main.Controls.OfType(Of KinGUIIControls.KinGUIICompartment)() _
                    .Where(Function(control) control.Connected AndAlso control.PathwayPosition <> KinGUIIControls.KinGUIIControls.ePosition.Sink) _
                    .OrderBy(Function(control) control.PathwayPosition) _
                    .Select(Function(control) control)

        For Each container As KinGUIIControls.KinGUIICompartment In compQuery

            Try
                ' The Try also catches a missing residue-data object, which is treated the same as
                ' an empty one. A single compartment without data aborts the whole build.
                If container.CompartmentResidueData.ResidueData.Count = 0 Then
                    MsgBox("No residue data assigned!", MsgBoxStyle.Critical, "Data input error")
                    createRScriptMain = Nothing
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox("No residue data assigned!", MsgBoxStyle.Critical, "Data input error")
                createRScriptMain = Nothing
                Exit Function
            End Try

            compList.Add(container)
        Next

        ' With no qualifying compartments the empty collection is returned with no message.
        If compList.Count = 0 Then
            createRScriptMain = RScriptCol
            Exit Function
        End If

        'Search for SFO container
        Dim FirstComp = compQuery.OfType(Of KinGUIIControls.KinGUIICompartment)() _
                        .Where(Function(control) control.Comp_Parents.Length = 0)

        ' The start is the compartment without parents. If every compartment has a parent, the one
        ' with the lowest PathwayPosition is used; two or more parentless compartments abort the
        ' build.
        If FirstComp.Count = 0 Then
            SFOCmp = compList.First
        ElseIf FirstComp.Count > 1 Then
            MessageBox.Show("Only one pathway start is allowed!", "Pathway error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            createRScriptMain = Nothing
            Exit Function
        Else
            SFOCmp = FirstComp.First
        End If

        If frmStart.Main.MySettings.ProjectSettings.TrialName = "" Then
            MsgBox("Please define trialname first!", MsgBoxStyle.Exclamation)
            createRScriptMain = Nothing
            Exit Function
        End If

        ' These header lines are collected once and copied into the start of every script, and
        ' their count is used below as an insertion offset, so adding or removing header lines
        ' here is safe.
        With myRScriptText
            .Add("# Trial           : " & frmStart.Main.MySettings.ProjectSettings.TrialName)
            .Add("# Target path     : " & frmStart.Main.MySettings.ProjectSettings.TrialPath)
            .Add("# Created         : on " & Format(Now, "dd MMM yyyy"))
            .Add("#                   at " & Format(Now, "HH:mm"))
            .Add("#                   by " & System.Environment.UserName.ToString & " on " & My.Computer.Name & "(" & System.Environment.ProcessorCount & "CPUs)")
            .Add("# KinGUII version : " & My.Application.Info.Version.ToString)
            .Add("# Comments        : ")

            For Each cmt As String In frmStart.Main.MySettings.ProjectSettings.Comments
                .Add("# " & cmt)
            Next
            .Add("")
            .Add("#")
            .Add("# Settings")
            .Add("#")
            .Add("")
            ' Suppresses R warnings, clears the workspace and loads mkin before any fitting code
            ' runs.
            .Add("options(warn=-1)")
            .Add("rm(list=ls())")
            .Add("library(mkin)")
            ' Defines an R helper that sources every file ending in .R, .S or .Q (any case) in a
            ' folder, printing each name when trace is TRUE.
            .Add("sourceDir <- function(path, trace = TRUE, ...) {")
            .Add("   for (nm in list.files(path, pattern = ""\\.[RrSsQq]$"")) {")
            .Add("      if(trace) cat(nm,"":"")")
            .Add("      source(file.path(path, nm), ...)")
            .Add("      if(trace) cat(""\n"")")
            .Add("    }")
            .Add(" }")

            'find path to source functions
            Try
                ' On machines whose name starts with this prefix, a fixed shared folder is tried
                ' first, with the R installation's Sourcefunctions folder as the fallback; other
                ' machines use only the fallback.
                If System.Environment.MachineName.ToUpper.StartsWith("DEVHOST") Then
                    sSourceCodeCollection = "S:\Software & EDV\Models\FOCUS Kinetics\KinGUII\R-2.12.1\SourceFunctions"
                    If Not System.IO.Directory.Exists(sSourceCodeCollection) Then
                        sSourceCodeCollection = IO.Path.Combine(My.Settings.myRPath, "Sourcefunctions")
                    End If
                    If Not System.IO.Directory.Exists(sSourceCodeCollection) Then
                        MsgBox("Can't access path to Sourcefunctions '" & sSourceCodeCollection & "'", MsgBoxStyle.Critical)
                        Return New List(Of RScript)
                    End If
                Else
                    sSourceCodeCollection = IO.Path.Combine(My.Settings.myRPath, "Sourcefunctions")
                    If Not System.IO.Directory.Exists(sSourceCodeCollection) Then
                        MsgBox("Can't access path to Sourcefunctions '" & sSourceCodeCollection & "'", MsgBoxStyle.Critical)
                        Return New List(Of RScript)
                    End If
                End If
            Catch ex As Exception
                MsgBox("Can't access path to Sourcefunctions '" & sSourceCodeCollection & "'" & vbNewLine & ex.Message, MsgBoxStyle.Critical)
                Return New List(Of RScript)
            End Try
            ' Turns the path into R form and closes the call, e.g. C:\R\Sourcefunctions becomes
            ' 'C:/R/Sourcefunctions/') so the two lines below read
            ' sourceDir('C:/R/Sourcefunctions/').
            If sSourceCodeCollection = "" Then
                MsgBox("Can't find path to sourcefunctions" & vbNewLine & _
                       "like '..\KinGUII\R-2.12.1\SourceFunctions", MsgBoxStyle.Critical)
                Return New List(Of RScript)
            Else
                sSourceCodeCollection = "'" & Replace(sSourceCodeCollection, "\", "/") & "/')"
            End If

            .Add("")
            .Add("")
            .Add("sourceDir(" & sSourceCodeCollection)
            ' readversion must come from the sourced functions, so this line has to stay after
            ' sourceDir.
            .Add("version <- readversion(" & sSourceCodeCollection)
            .Add("")
            .Add("")
            .Add("#")
            .Add("# Residue data, pathway and kinetics")
            .Add("#")
            .Add("")

        End With

        If frmStart.Main.MySettings.ProjectSettings.TrialName = "" Then
            frmStart.Main.MySettings.ProjectSettings.TrialName = "TestTrial"
        End If

        Dim sTextHeadLine As String

        sTextHeadLine = frmStart.Main.MySettings.ProjectSettings.TrialName
        ' E.g. trial name Trial1 gives " Trial1 <- mkinmod.full(", which opens the model call that
        ' the end of each script's pathway section closes.
        sTextHeadLine = " " & sTextHeadLine & " <- mkinmod.full("

        RScriptCol.Clear()
        ' PadLeft right-aligns the name in ten characters, e.g. "Parent" becomes "    Parent", so
        ' the list( lines line up.
        sCompartmentScriptPath = " " & SFOCmp.CompartmentName.PadLeft(10) & " = list("

        'SFO-kinetic
        With SFOCmp.Kinetic

            'SFO
            If .SFO.Used Then
                ' Each enabled start kinetic gets its own script, built from a fresh copy of the
                ' header lines; the kinetic word and the start compartment name form the initial
                ' FileName that init later parses.
                RScriptCol.Add(New RScript("SFO  " & SFOCmp.CompartmentName))
                RScriptCol.Last.RScript.AddRange(myRScriptText)
                With RScriptCol.Last.RScript
                    .Add(sTextHeadLine)
                    .Add(sCompartmentScriptPath)
                    .Add("       type = ""SFO"",")
                    For Each sLine As String In SFOCmp.Kinetic.SFO.ScriptOut
                        .Add("      " & sLine)
                    Next
                End With
            End If
            'DFOP
            If .DFOP.Used Then
                RScriptCol.Add(New RScript("DFOP " & SFOCmp.CompartmentName))
                RScriptCol.Last.RScript.AddRange(myRScriptText)
                With RScriptCol.Last.RScript
                    .Add(sTextHeadLine)
                    .Add(sCompartmentScriptPath)
                    .Add("       type = ""DFOP"",")
                    For Each sLine As String In SFOCmp.Kinetic.DFOP.ScriptOut
                        .Add("      " & sLine)
                    Next
                End With
            End If

            'HS
            If .HS.Used Then
                RScriptCol.Add(New RScript("HS   " & SFOCmp.CompartmentName))
                RScriptCol.Last.RScript.AddRange(myRScriptText)
                With RScriptCol.Last.RScript
                    .Add(sTextHeadLine)
                    .Add(sCompartmentScriptPath)
                    .Add("       type = ""HS"",")
                    For Each sLine As String In SFOCmp.Kinetic.HS.ScriptOut
                        .Add("      " & sLine)
                    Next
                End With
            End If
            'FOMC
            If .FOMC.Used Then
                RScriptCol.Add(New RScript("FOMC " & SFOCmp.CompartmentName))
                RScriptCol.Last.RScript.AddRange(myRScriptText)
                With RScriptCol.Last.RScript
                    .Add(sTextHeadLine)
                    .Add(sCompartmentScriptPath)
                    .Add("       type = ""FOMC"",")
                    For Each sLine As String In SFOCmp.Kinetic.FOMC.ScriptOut
                        .Add("      " & sLine)
                    Next
                End With
            End If
        End With

        'Add SFO compartment script parts to concatenate parents and its metabolites
        For Each rscr As RScript In RScriptCol
            ' Index 2 + header count is the line just after "= list(". Inserting reversed lines at
            ' one fixed index keeps their original order, and the residue lines, inserted
            ' afterwards at the same spot, end up before the compartment lines. The result is:
            ' list(, residue lines, compartment lines, type, kinetic lines.
            For Each partScript As String In SFOCmp.ScriptOut.Reverse
                ' Lines containing "upper" get an extra closing parenthesis. Replace acts on every
                ' "),", not just the last one.
                If partScript.Contains("upper") Then partScript = partScript.Replace("),", ")),")
                rscr.RScript.Insert(2 + myRScriptText.Count, "       " & partScript)
            Next
            For Each partScript As String In SFOCmp.CompartmentResidueData.ScriptOut.Reverse
                rscr.RScript.Insert(2 + myRScriptText.Count, "    " & partScript)
            Next

            ' Closes the start compartment's list( on the current last line, turning its trailing
            ' ")," into ")),".
            rscr.RScript(rscr.RScript.Count - 1) = rscr.RScript.Last.Replace("),", ")),")
        Next

        'Loop through pathway and add
        For Each cmp As KinGUIIControls.KinGUIICompartment In compList
            ' The start compartment is already in every script, so it is matched by
            ' PathwayPosition and skipped here.
            If cmp.PathwayPosition = SFOCmp.PathwayPosition Then Continue For

            ' Returns Nothing, discarding all scripts built so far, when any metabolite lacks
            ' residue data.
            If cmp.CompartmentResidueData.ResidueData.Length = 0 Then
                MsgBox("No residue data for connceted metabolite '" & cmp.PathwayPosition.ToString & "'", MsgBoxStyle.Exclamation)
                Return Nothing
            End If

            For Each rscr As RScript In RScriptCol
                ' Every start-kinetic script receives the same metabolite block, so the
                ' metabolites are shared across scripts and only the start kinetic differs.
                sCompartmentScriptPath = " " & cmp.CompartmentName.PadLeft(10) & " = list("
                rscr.RScript.Add(sCompartmentScriptPath)
                'compartment residue script
                For Each sPart As String In cmp.CompartmentResidueData.ScriptOut
                    rscr.RScript.Add("    " & sPart)
                Next
                'compartment kinetic scripts
                For Each sPart As String In cmp.ScriptOut
                    If sPart.Contains("upper") Then
                        ' Trim removes leading and trailing commas before "),", so the line always
                        ' ends with exactly one "),".
                        sPart = sPart.Trim(CChar(",")) & "),"
                    End If
                    rscr.RScript.Add("       " & sPart)
                Next
                'add diff eq
                With cmp.Kinetic
                    ' Only the first enabled kinetic in the order SFO, DFOP, HS, FOMC is written
                    ' for a metabolite. Non-SFO kinetics are appended to the FileName, which keeps
                    ' each output file name distinct.
                    If .SFO.Used Then
                        rscr.RScript.Add("       type = ""SFO"",")
                        sStartComp = .SFO.ScriptOut.Last
                        For Each sLine As String In .SFO.ScriptOut
                            rscr.RScript.Add("      " & sLine)
                        Next
                    ElseIf .DFOP.Used Then
                        rscr.RScript.Add("       type = ""DFOP"",")
                        For Each sLine As String In .DFOP.ScriptOut
                            rscr.RScript.Add("      " & sLine)
                        Next
                        rscr.FileName &= " DFOP " & cmp.CompartmentName
                    ElseIf .HS.Used Then
                        rscr.RScript.Add("       type = ""HS"",")
                        For Each sLine As String In .HS.ScriptOut
                            rscr.RScript.Add("      " & sLine)
                        Next
                        rscr.FileName &= " HS   " & cmp.CompartmentName
                    ElseIf .FOMC.Used Then
                        rscr.RScript.Add("       type = ""FOMC"",")
                        For Each sLine As String In .FOMC.ScriptOut
                            rscr.RScript.Add("      " & sLine)
                        Next
                        rscr.FileName &= " FOMC " & cmp.CompartmentName
                    Else
                        MessageBox.Show("No kinetic selected for " & cmp.PathwayPosition.ToString, "Kinitic error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return Nothing
                    End If
                End With
                ' Closes this metabolite's list( the same way as for the start compartment; the
                ' last compartment's closing line is then rewritten to close mkinmod.full.
                rscr.RScript(rscr.RScript.Count - 1) = rscr.RScript.Last.Replace("),", ")),")

            Next
        Next

        'Add fit and output path
        For Each rscr As RScript In RScriptCol
            ' Closes the mkinmod.full call on the last line. With a water/sediment/soil setting
            ' other than Soil, it first adds the inpartri and outpartri arguments.
            If frmStart.Main.MySettings.ProjectSettings.SwSedSoil = Settings.ProjectSettings.eSwSedSoil.Soil Then
                rscr.RScript(rscr.RScript.Count - 1) = rscr.RScript.Last.Replace(")),", ")))")
            Else
                rscr.RScript(rscr.RScript.Count - 1) = rscr.RScript.Last.Replace(")),", "))," & vbNewLine & _
                                                      "   inpartri = 'default'," & vbNewLine & _
                                                      "  outpartri = 'water-sediment')")
            End If
            With rscr.RScript
                .Add("")
                .Add("#")
                .Add("# Fit and optimizer")
                .Add("#")
                .Add("")
                rscr.RScript(rscr.RScript.Count - 1) = rscr.RScript.Last.Replace(",", ")")
            End With

            ' sStartComp is reused here as scratch text for the fit call line, which assigns the
            ' fit result to the R variable Fit.
            sStartComp = "  Fit   "

            With frmStart.Main.MySettings.GeneralOptimizerSettings
                Select Case .UsedOptimizer
                    Case Settings.eOptimizer.NLLS
                        sStartComp &= " <- mkinfit.full("
                        ' The trial name and optimizer are prefixed, giving names such as "Trial1
                        ' NLLS SFO  Parent"; the saved .R file, the .kgo output and the file-name
                        ' header line all use this name.
                        rscr.FileName = frmStart.Main.MySettings.ProjectSettings.TrialName & " NLLS " & rscr.FileName
                    Case Settings.eOptimizer.IRLS
                        sStartComp &= " <- IRLSkinfit.full("
                        rscr.FileName = frmStart.Main.MySettings.ProjectSettings.TrialName & " IRLS " & rscr.FileName
                    Case Settings.eOptimizer.MCMC
                        sStartComp &= " <- mcmckinfit.full("
                        rscr.FileName = frmStart.Main.MySettings.ProjectSettings.TrialName & " MCMC " & rscr.FileName
                End Select
                rscr.RScript.Add(sStartComp)
                rscr.RScript.Add("            " & frmStart.Main.MySettings.ProjectSettings.TrialName & ",")

                ' MCMC fits get none of the plot, quiet or control arguments; the other optimizers
                ' end this block with the odesolver line, whose closing parenthesis ends
                ' kingui.control.
                If .UsedOptimizer <> Settings.eOptimizer.MCMC Then
                    rscr.RScript.Add("               plot      = " & IIf(.plot, "TRUE,", "FALSE,"))
                    If .plottitle <> "" Then
                        ' Single quotes in the title are escaped so the quoted R string is not cut
                        ' short.
                        rscr.RScript.Add("               plottitle = '" & Replace(.plottitle, "'", "\'") & "',")
                    End If
                    rscr.RScript.Add("               quiet     = " & IIf(.quiet, "TRUE", "FALSE") & ",")
                    rscr.RScript.Add("               ctr       = kingui.control(")
                    ' Enum names use underscores where the R method names have hyphens, so each
                    ' "_" is turned into "-".
                    rscr.RScript.Add("                               method = '" & Replace(.UsedMethod.ToString, "_", "-") & "',")
                    rscr.RScript.Add("                            submethod = '" & Replace(.UsedSubMethod.ToString, "_", "-") & "',")
                    rscr.RScript.Add("                              maxIter = " & .maxIter & ",")
                    rscr.RScript.Add("                            tolerance = " & .tol & ",")
                    rscr.RScript.Add("                            odesolver = '" & .UsedSolver.ToString & "')")
                End If

                Select Case .UsedOptimizer
                    Case Settings.eOptimizer.NLLS
                        sStartComp = "NLLS"
                    Case Settings.eOptimizer.IRLS
                        sStartComp = "IRLS"
                        ' The IRLS block continues the argument list, so a comma is appended to
                        ' the line before it.
                        rscr.RScript(rscr.RScript.Count - 1) &= ","
                        With frmStart.Main.MySettings.IRLSSettings
                            rscr.RScript.Add("            irls.control = list(")
                            rscr.RScript.Add("                              maxIter = " & .maxIter & ",")
                            rscr.RScript.Add("                            tolerance = " & .tol & ")")
                        End With
                    Case Settings.eOptimizer.MCMC
                        sStartComp = "MCMC"
                        With frmStart.Main.MySettings.MCMCSettings
                            rscr.RScript.Add("            niter        = " & .NIter & ",")
                            rscr.RScript.Add("            outputlength = " & .Outputlength & ",")
                            rscr.RScript.Add("            burninlength = " & .Burninlength & ",")
                            ' fitstart is the last argument, so it has no comma; the line below
                            ' appends the parenthesis that closes the fit call for all three
                            ' optimizers.
                            rscr.RScript.Add("            fitstart     = " & .Fitstart.ToString.ToUpper)
                        End With
                End Select
                rscr.RScript(rscr.RScript.Count - 1) &= ")"

                'kineticmodel path
                sStartComp = IO.Path.Combine(frmStart.Main.MySettings.ProjectSettings.ProjectPath, frmStart.Main.MySettings.ProjectSettings.TrialPath)
                ' FileName has no extension, so ChangeExtension appends .kgo; the path is then
                ' converted to forward slashes for R.
                sStartComp = IO.Path.Combine(sStartComp, IO.Path.ChangeExtension(rscr.FileName, ".kgo"))
                sStartComp = Replace(sStartComp, "\", "/")
                rscr.RScript.Add("")
                rscr.RScript.Add("#")
                rscr.RScript.Add("# Output")
                rscr.RScript.Add("#")
                rscr.RScript.Add("")
                rscr.RScript.Add(" list2ascii(")
                rscr.RScript.Add("            summary(Fit, cov = TRUE,version=version),")
                rscr.RScript.Add("            '" & sStartComp & "')")
                rscr.RScript.Add("")
                If .UsedOptimizer = Settings.eOptimizer.MCMC Then
                    rscr.RScript.Add("       plot(Fit,")
                    ' ChangeExtension swaps .kgo for each plot suffix, so all outputs share one
                    ' base name.
                    rscr.RScript.Add("            '" & IO.Path.ChangeExtension(sStartComp, ".Density") & "',")
                    rscr.RScript.Add("            '" & IO.Path.ChangeExtension(sStartComp, ".Correlation") & "',")
                    rscr.RScript.Add("            '" & IO.Path.ChangeExtension(sStartComp, ".Trace") & "',")
                    rscr.RScript.Add("        device='wmf')")
                    rscr.RScript.Add("")
                End If
                rscr.RScript.Add("   kingraph(Fit,")
                rscr.RScript.Add("            '" & IO.Path.ChangeExtension(sStartComp, ".kgg") & "')")
                rscr.RScript.Add("")
                rscr.RScript.Add("")
                rscr.RScript.Add("#")
                rscr.RScript.Add("# End of R-script")
                rscr.RScript.Add("#")
                rscr.RScript.Add("")
                ' Inserted last because it shifts every later line by one and would break the
                ' fixed offset used above; index 1 places it just after the trial line.
                rscr.RScript.Insert(1, "# File name       : " & rscr.FileName & ".r")
            End With

        Next

        Return RScriptCol
    End Function

#End Region

#End Region

#Region "Save Rscript (save as)"

    ''' <summary>
    ''' Scripts are rebuilt from the pathway and settings, not taken from the tabs, so edits in the
    ''' tabs are not saved. Errors are raised as ArgumentException so the batch handler stops before
    ''' writing a batch file; a click on the menu item stops after the message.
    ''' </summary>
    Public Sub tsmiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSaveScripts.Click
        ' Sender decides the error path: when it is the menu item the handler just returns, and
        ' any other sender gets an ArgumentException.
        Dim sScriptFile As String = ""

        Try
            If Not System.IO.Directory.Exists(frmStart.Main.MySettings.ProjectSettings.TrialPath) Then
                MsgBox("Wrong Trial path ", MsgBoxStyle.Critical, "IO-Error")
                Throw New ArgumentException
            End If
        Catch ex As Exception
            ' The Throw inside the Try is caught here as well, so a missing trial folder and a
            ' failure of Directory.Exists both take this path.
            If sender Is tsmiSaveScripts Then Exit Sub
            Throw New ArgumentException
        End Try

        RScripts = createRScriptMain()
        ' A failed or empty build returns without throwing, so a batch caller goes on and stops at
        ' its own RScripts check.
        If IsNothing(RScripts) OrElse RScripts.Count = 0 Then Exit Sub
        For Each rscr As RScript In RScripts
            ' Existing files with the same name are overwritten.
            sScriptFile = IO.Path.Combine(frmStart.Main.MySettings.ProjectSettings.TrialPath, rscr.FileName & ".R")
            Try
                System.IO.File.WriteAllLines(sScriptFile, rscr.RScript.ToArray)
                stlblViewScript.Text = sScriptFile
            Catch ex As Exception
                MsgBox("Error writing script" & vbNewLine & sScriptFile & vbNewLine & ex.Message)
                If sender Is tsmiSaveScripts Then Exit Sub
                Throw New ArgumentException
            End Try
        Next
        ' sScriptFile holds the last written path, so its folder is the trial folder.
        stlblViewScript.Text = "Writing scripts OK! Path=" & System.IO.Path.GetDirectoryName(sScriptFile)
    End Sub

#Region "Copy to clipboard"

    ''' <summary>
    ''' Right-clicking any kinetic tab copies its whole text; clipboard failures are ignored and no
    ''' message is shown.
    ''' </summary>
    Private Sub Copy2Clp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfSFO.MouseDown, rtfHS.MouseDown, rtfFOMC.MouseDown, rtfDFOP.MouseDown
        Dim rtf As RichTextBox = sender
        ' The cast is valid because only MouseDown events are wired to this handler.
        If CType(e, MouseEventArgs).Button = MouseButtons.Right Then
            Try
                Clipboard.SetText(rtf.Text)
                MsgBox("Copied to clipboard", MsgBoxStyle.Information)
            Catch ex As Exception
            End Try
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Saves the scripts, then writes StartRScript.bat in the trial folder with one Rscript call
    ''' per script followed by a single Pause.
    ''' </summary>
    Private Sub tsmiSaveBatchFile_Click(sender As System.Object, e As System.EventArgs) Handles tsmiSaveBatchFile.Click
        Dim sBatchFile As String = ""
        Dim BatchScript As New List(Of String)
        Dim sRpath As String = ""

        Try
            ' Me is passed as sender so save errors surface here as an exception instead of ending
            ' silently.
            tsmiSave_Click(Me, Nothing)
        Catch ex As Exception
            MsgBox("Can't save R-scripts" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        sBatchFile = IO.Path.Combine(frmStart.Main.MySettings.ProjectSettings.TrialPath, "StartRScript.bat")
        ' Rscript is taken from the 32-bit binary folder of the configured R installation.
        sRpath = IO.Path.Combine(My.Settings.myRPath, "bin\i386\Rscript.exe")

        ' Appending is offered only on machines with this name prefix; elsewhere the batch is
        ' always replaced.
        If IO.File.Exists(sBatchFile) And System.Environment.MachineName.ToUpper.StartsWith("DEVHOST") Then
            If MsgBox("Append jobs to existing batch ?" & vbNewLine & Join(IO.File.ReadAllLines(sBatchFile), vbNewLine), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                BatchScript.AddRange(IO.File.ReadAllLines(sBatchFile))
                ' Drops the old trailing Pause so the appended jobs come before the single Pause
                ' added below.
                BatchScript.RemoveAt(BatchScript.Count - 1)
            End If
        End If

        ' Also covers a save that found nothing to write, in which case no batch file is written.
        If IsNothing(RScripts) OrElse RScripts.Count = 0 Then Exit Sub
        For Each RScr As RScript In RScripts
            With BatchScript
                ' E.g. a batch in C:\Trials\T1 gives "C:" then "cd C:\Trials\T1", so the relative
                ' script names below resolve in the trial folder.
                .Add(sBatchFile.Substring(0, 1) + ":")
                .Add("cd " + IO.Path.GetDirectoryName(sBatchFile))
                ' Quoted because the R path and the file names may contain spaces.
                .Add(Chr(34) & sRpath & Chr(34) & " " & Chr(34) & RScr.FileName & ".R" & Chr(34))
            End With
        Next
        ' Keeps the console window open after the last job so its output can be read.
        BatchScript.Add("Pause")
        Try
            System.IO.File.WriteAllLines(sBatchFile, BatchScript.ToArray)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
