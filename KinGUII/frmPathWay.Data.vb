' Holds the board's data-side handlers. On load it creates the controls model, settings, residue
' data and script list, then checks paths. The initial-values command reads the result file that
' sits beside a chosen R script and cuts out its parameter and disappearance sections with
' getChapter. It then writes the fitted numbers back as initial values into connected compartments
' on frmStart.Main. The remaining menu commands reassign residue data through frmResidueData or
' show the splash and about boxes; Option Compare Text makes every string =, Select Case and LINQ
' name match here case-insensitive.
Option Compare Text

Imports PropertyGridEx
Imports System.Deployment.Application

Partial Public Class frmPathWay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the board's model, settings, residue data and script list, and checks the paths.
    ''' </summary>
    Private Sub frmPathWay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MyKinGUIIControls = New KinGUIIControls.KinGUIIControls
        MySettings = New Settings.GeneralSettings
        MyResidueData = New ResidueData.ResidueData
        RScripts = New List(Of RScript)
        isNetworkDeployed = My.Application.IsNetworkDeployed
        ' Runs only after every member above has been created.
        checkPaths()
    End Sub

    ''' <summary>
    ''' Loads fitted values from the ".kgo" file with the same path and name as the chosen script,
    ''' and uses them as starting values for the compartments in the pathway.
    ''' </summary>
    Private Sub tsmiGetinitialValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiGetInitialValues.Click
        Dim FileDialog As OpenFileDialog = New OpenFileDialog()
        Dim rresult As String = ""
        Dim ResultArray() As String = {}
        Dim ResultArray2() As String = {}
        Dim ResultList As New List(Of String)
        Dim ParList As New List(Of String)
        Dim DisappearanceList As New List(Of String)
        With FileDialog
            .Reset()
            .Multiselect = False
            .Filter = "R-Script files (*.r)|*.r|All files (*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then
                If Not System.IO.File.Exists(System.IO.Path.ChangeExtension(.FileName, "kgo")) Then
                    MsgBox("No results found for script " & .FileName, MsgBoxStyle.Exclamation)
                    Exit Sub
                Else
                    Try
                        ResultArray = System.IO.File.ReadAllLines(System.IO.Path.ChangeExtension(.FileName, "kgo"))
                    Catch IOEx As Exception
                        MsgBox("IO Error reading R result file " & .FileName & vbCrLf & IOEx.Message)
                        Exit Sub
                    End Try
                End If
            End If
            ' When the dialog is cancelled, ResultArray is still empty, so getChapter returns
            ' empty lists and this block changes nothing.
            Try
                ' Parameter rows start two lines below their header and stop before the first line
                ' containing "---"; Filter with Include False then drops every row containing "
                ' sink".
                ResultList = getChapter(ResultArray, "Optimised parameters:", 2, "---")
                ResultArray2 = Filter(ResultList.ToArray, " sink", False, CompareMethod.Text)
                ResultList.Clear()
                ResultList.AddRange(ResultArray2)
                ' Disappearance rows also start two lines below their header but stop at the first
                ' empty line.
                DisappearanceList = getChapter(ResultArray, "Estimated disappearance times:", 2, "")
                Dim CompName As String = ""
                Dim ModelName As String = ""
                Dim DepletionArray() As String = {}
                Dim targetParent As New KinGUIIControls.KinGUIICompartment
                Dim myCompartments As IEnumerable(Of KinGUIIControls.KinGUIICompartment)
                Dim targetCompartment As New KinGUIIControls.KinGUIICompartment
                For Each Depletion In DisappearanceList
                    ' For a row such as "parent 12.3 40.9 SFO", CompName becomes "parent" and
                    ' ModelName becomes "SFO": the first and last space-separated tokens.
                    ResultArray2 = Depletion.Split({" "}, StringSplitOptions.RemoveEmptyEntries)
                    CompName = ResultArray2.First
                    ModelName = ResultArray2.Last
                    Try
                        myCompartments = From control In frmStart.Main.Controls.OfType(Of KinGUIIControls.KinGUIICompartment)() _
                                    Where control.Connected AndAlso control.CompartmentName = CompName Order By control.PathwayPosition Select control

                        ' Only a single connected compartment with that name sets
                        ' targetCompartment; any other row is skipped.
                        If myCompartments.Count = 0 Then
                            Continue For
                        ElseIf myCompartments.Count > 1 Then
                            Continue For
                        Else
                            targetCompartment = myCompartments.First
                        End If
                    Catch ex As Exception
                    End Try
                    ' Keeps only the parameter rows whose text contains CompName anywhere,
                    ' ignoring case.
                    DepletionArray = Filter(ResultList.ToArray, CompName, True, CompareMethod.Text)
                    If DepletionArray.Length = 0 Then
                        Continue For
                    Else
                        Dim depl As String = ""
                        Dim iValue As String = ""
                        Dim substance As String = ""
                        Dim destfound As String = ""
                        For Each DEntry In DepletionArray
                            ' Rows with "f_" hold a formation fraction from one substance to
                            ' another. For example, "f_parent_to_M1 0.45" gives substance
                            ' "parent", destfound "M1" and iValue "0.45".
                            If DEntry.Contains("f_") Then
                                depl = Split(Replace(DEntry, "f_", "", 1, -1, CompareMethod.Text), " ", -1, CompareMethod.Text).First
                                substance = Split(depl, "_to_", -1, CompareMethod.Text).First
                                destfound = Split(depl, "_to_", -1, CompareMethod.Text).Last
                                ResultArray2 = DEntry.Split({" "}, StringSplitOptions.RemoveEmptyEntries)
                                iValue = ResultArray2(1)
                                Try
                                    myCompartments = From control In frmStart.Main.Controls.OfType(Of KinGUIIControls.KinGUIICompartment)() _
                                                Where control.Connected AndAlso control.CompartmentName = substance Order By control.PathwayPosition Select control
                                    ' Uses the connected compartment with the lowest
                                    ' PathwayPosition. If none exists, First throws, the catch
                                    ' below logs it, and only this row is skipped.
                                    targetParent = myCompartments.First
                                    For j = 0 To targetParent.MetaboliteFFArray.Count - 1
                                        If targetParent.MetaboliteFFArray(j).MetaboliteName = destfound Then
                                            ' Parsing and re-formatting turns the text into the
                                            ' current culture's number format; a parse failure is
                                            ' caught by the inner handler.
                                            targetParent.MetaboliteFFArray(j).InitialValue = Double.Parse(iValue).ToString
                                        End If
                                    Next
                                Catch ex As Exception
                                    Console.WriteLine("Nothing to do")
                                End Try
                            Else
                                ' Removing the compartment name leaves the parameter prefix. For
                                ' example, "M0_parent 100.2" becomes "M0_ 100.2", so depl is "M0_"
                                ' and iValue is "100.2".
                                DEntry = Replace(DEntry, CompName, "", 1, -1, CompareMethod.Text)
                                ResultArray2 = DEntry.Split({" "}, StringSplitOptions.RemoveEmptyEntries)
                                depl = ResultArray2.First
                                iValue = ResultArray2(1)
                                ' The model named in the disappearance row decides which kinetic
                                ' block receives the value. Unknown model names and unmatched
                                ' prefixes set nothing. A bad number here reaches the outer catch
                                ' and ends the whole import, but values already written stay.
                                Select Case ModelName
                                    Case "SFO"
                                        With targetCompartment.Kinetic.SFO
                                            Select Case depl
                                                Case "M0_"
                                                    .M0.InitialValue = Double.Parse(iValue).ToString
                                                Case "k_"
                                                    .RateConstant.InitialValue = Double.Parse(iValue).ToString
                                            End Select
                                        End With
                                    Case "DFOP"
                                        With targetCompartment.Kinetic.DFOP
                                            Select Case depl
                                                Case "M0_"
                                                    .M0.InitialValue = Double.Parse(iValue).ToString
                                                Case "g_"
                                                    .g.InitialValue = Double.Parse(iValue).ToString
                                                Case "k1_"
                                                    .k1.InitialValue = Double.Parse(iValue).ToString
                                                Case "k2_"
                                                    .k2.InitialValue = Double.Parse(iValue).ToString
                                            End Select
                                        End With
                                    ' For HS, the k1_ and k2_ prefixes map to kFast and kSlow.
                                    Case "HS"
                                        With targetCompartment.Kinetic.HS
                                            Select Case depl
                                                Case "M0_"
                                                    .M0.InitialValue = Double.Parse(iValue).ToString
                                                Case "k1_"
                                                    .kFast.InitialValue = Double.Parse(iValue).ToString
                                                Case "k2_"
                                                    .kSlow.InitialValue = Double.Parse(iValue).ToString
                                                Case "tb_"
                                                    .tb.InitialValue = Double.Parse(iValue).ToString
                                            End Select
                                        End With
                                    Case "FOMC"
                                        With targetCompartment.Kinetic.FOMC
                                            Select Case depl
                                                Case "M0_"
                                                    .M0.InitialValue = Double.Parse(iValue).ToString
                                                Case "alpha_"
                                                    .alpha.InitialValue = Double.Parse(iValue).ToString
                                                Case "beta_"
                                                    .beta.InitialValue = Double.Parse(iValue).ToString
                                            End Select
                                        End With
                                End Select
                            End If
                        Next
                    End If
                Next
            Catch ex As Exception
                ' Any failure while reading the sections ends the import with this message;
                ' compartments already updated keep their new values.
                MsgBox("Can't read data from file" & vbCrLf & .FileName, MsgBoxStyle.Critical, "Unknown Error")
                Exit Sub
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Reassigns residue data only when loadResidueData reports success.
    ''' </summary>
    Public Sub ReassignCompleteFile()
        If frmResidueData.loadResidueData Then
            frmResidueData.ReassignResidueData()
        End If
    End Sub

    ''' <summary>
    ''' Returns the lines of one section of TargetArray. It finds the first line containing
    ''' StartString, starts Offset lines later, and collects lines until one contains EndString (or
    ''' is empty when EndString is empty) or the array ends. Example: a header at index 5 with
    ''' Offset 2 collects from index 7. A missing header, or a start past the end, gives an empty
    ''' list. The attribute makes the debugger step over it.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Function getChapter(ByVal TargetArray() As String, ByVal StartString As String, Optional ByVal Offset As Integer = 0, Optional ByVal EndString As String = "") As List(Of String)
        Dim Entry As String
        Dim Chapter As New List(Of String)
        Entry = ""
        Dim StartPos As Integer = -1
        For i = 0 To TargetArray.Length - 1
            Entry = TargetArray(i)
            If Entry.Contains(StartString) Then
                StartPos = i + Offset
                Exit For
            End If
        Next
        If StartPos = -1 Then
            Return Chapter
        Else
            For j = StartPos To TargetArray.Length - 1
                Entry = TargetArray(j)
                If EndString = "" Then
                    If Entry = "" Then Exit For
                Else
                    If Entry.Contains(EndString) Then Exit For
                End If
                Chapter.Add(TargetArray(j))
            Next
            Return Chapter
        End If
    End Function

    Private Sub tsmiReassignResidueData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiReassignResidueData.Click
        Try
            ' Existing residue data is shown directly; otherwise the user may load it from a file.
            ' Shown modal over this board as when loading: under Mono a modeless form takes no
            ' input while the board is modal, and the dialog keeps the owner of its last
            ' ShowDialog, a board that File > Reset Workspace has disposed.
            If Not IsNothing(frmResidueData.ResidueData.CompartmentResidueData) Then
                frmResidueData.ShowDialog(Me)
            Else
                If MsgBox("No residue data available or model was loaded via xml" & vbCrLf & "Load residue data from file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' A fresh ResidueData is set before loading so that none of the earlier data
                    ' is carried into the new load.
                    frmResidueData.ResidueData = New ResidueData.ResidueData
                    If frmResidueData.loadResidueData Then
                        frmResidueData.ShowDialog()
                    End If
                    ' The status text reads the file name from this board's own MyResidueData, not
                    ' from frmResidueData.
                    If Not MyResidueData.FileName = "" Then tsStatusLabel.Text = "Load residue data from " & MyResidueData.FileName
                End If
            End If
        Catch ex As Exception
            MsgBox("Fatal error reading / reassigning residue data!", MsgBoxStyle.Exclamation)
            ' Returns Retry as this board's dialog result to whatever code showed it modally, then
            ' closes it.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            Me.Close()
        End Try

    End Sub

    Private Sub tsmiReassignresiduesFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiReassignresiduesFromFile.Click
        ReassignCompleteFile()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' BringToFront is called both before and after Show, so the splash screen ends up above
        ' other windows whether or not it was already visible.
        SplashScreen1.BringToFront()
        SplashScreen1.Show()
        SplashScreen1.BringToFront()
    End Sub

    Private Sub tsmiShowchangelog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiShowchangelog.Click
        ' Opens the about box modally; this handler returns only after it is closed.
        AboutBox1.ShowDialog()
    End Sub


End Class
