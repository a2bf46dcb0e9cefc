Option Compare Text

Imports ZedGraph
Imports System.Math
Imports System.Text
Imports System.IO
Imports System.Drawing

Partial Public Class frmKinGUIIResultViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the lines from the first line containing StartString, moved by Offset, up to but not
    ''' including the first line that contains EndString. When EndString is empty, it stops at the
    ''' first blank line instead. If StartString is absent, the list comes back empty.
    ''' </summary>
    <DebuggerStepThrough()>
    Private Function getChapter(ByVal TargetArray() As String, ByVal StartString As String, Optional ByVal Offset As Integer = 0, Optional ByVal EndString As String = "") As List(Of String)
        Dim ResultList As New List(Of String)              'List of string to store the section in

        Dim CurrentLine As String = ""                     'Placeholder for the current line
        Dim StartLine As Integer = 0                       'Startline of the searched section
        Dim EndLine As Integer = 0                         'Endline of the searched section 
        Dim StartFound As Boolean = False                  'Flag if the StartString was found

        'Loop and try to find the Startindex
        For i As Integer = 0 To TargetArray.Length - 1
            CurrentLine = TargetArray(i)
            If CurrentLine.Contains(StartString) Then
                ' A StartLine past the end of the array gives an empty list. A negative Offset
                ' that reaches before index 0 throws on the first read.
                StartLine = i + Offset
                StartFound = True
                Exit For
            End If
        Next

        If Not StartFound Then
            'StartString not found, no need to parse through the rest
            Return ResultList
        End If

    'Continue and try to find the EndString
        For i As Integer = StartLine To TargetArray.Length - 1
            CurrentLine = TargetArray(i)

            'Are ENdString blank, end at the next blank line
            If EndString = "" Then
                If CurrentLine = "" Then
                    Exit For
                End If
            Else
                If CurrentLine.Contains(EndString) Then
                    Exit For
                End If
            End If

                    ' With Offset 0 the start line itself is included, unless it also holds
                    ' EndString, which gives an empty list.
                    ResultList.Add(TargetArray(i))
        Next
        Return ResultList
    End Function

    'This function is used to format the parameter numbers
    <DebuggerStepThrough()>
    Public Shared Function NumberFormat(ByVal Number As Double, ByVal Digits As Integer) As String
        ' Formats a positive value to Digits places or digits. Example with Digits = 3: 0.0005
        ' gives "<0.001", 0.5 gives "0.500", 12.3456 gives "12.35", and 12345.678 gives "12346".
        Dim CutOff As Double = 0        'cut off value
        Dim Exponent As Integer             'temp value to store the exponent
        Dim Cutoffvalue As Double = 0   'temp value to store the CutOFF Value
        Dim sb As New StringBuilder     'Temp variable to hold the string 0's for the number format
        Dim NumDigits As Integer = 0    'temp test for number of digits
        Dim FormatString As String = "" 'number format

        Dim tmpDbl As Double

        'calculate the upper cut off value
        Cutoffvalue = 10 ^ Digits
        'calculate the cut off number
        CutOff = 1 / Cutoffvalue

        'Format for all numbers below the cut off number
        If Number < CutOff Or Number = 0 Then
            ' Zero and all negative numbers also end here, so they show as "<" plus the cut off,
            ' e.g. "<0.001".
            Return "<" & CutOff
            'Format for all numbers above Cutoffvalue
        ElseIf Number > Cutoffvalue Then
            Return Format(Math.Round(Number, Digits), sb.Append("0"c, Digits).ToString)
        Else
            sb = New StringBuilder("0")
            'Format for all numbers between cutoffvalue and 1 
            If Number > 1 Then
                'Calculate the first pre number digit
                Exponent = Math.Floor(Math.Log10(Number))
                'Calculate the number of rest digits
                NumDigits = Digits - Exponent

                ' Number is at most Cutoffvalue here, so Exponent is at most Digits and NumDigits
                ' is never negative. An exact 1000 with Digits 3 takes Case 0 and gives "1000".
                Select Case NumDigits
                    Case 0
                        tmpDbl = Math.Round(Number, 0)
                        FormatString = tmpDbl.ToString
                    Case Is > 0
                        sb.Append("."c)
                        FormatString = sb.Append("0"c, NumDigits).ToString
                        FormatString = Format(Math.Round(Number, NumDigits), FormatString)
                End Select
            Else
                sb.Append("."c)
                FormatString = sb.Append("0"c, Digits).ToString
                FormatString = Format(Math.Round(Number, Digits), FormatString)
            End If
            Return FormatString
        End If
    End Function

    'This function is called if the user opens nd resets the form and then plots results from a tmp folder that has to be deleted       
    Public Sub resetForm()
        If Secondary Then Me.Close()
        frmStart.Button1_Click(Me, Nothing)
        Me.Close()
    End Sub

    Private Sub tsmiReadOutputFile_Click(sender As Object, e As System.EventArgs) Handles tsmiReadOutputFile.Click
        Dim dialog As New OpenFileDialog
        Dim OutputContent As String = ""

        ' Each window shows only one result set. A filled RFiles means this window is already in
        ' use.
        If RFiles.Count <> 0 Then
            MsgBox("Open another instance of the viewer!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

            With dialog
                .Reset()
                ' Multiple selection is offered only when the machine name begins with AppendixHostPrefix.
                ' Several files then open as extra windows plus the overview.
                .Multiselect = IIf(Environment.MachineName.ToUpper.StartsWith(AppendixHostPrefix), True, False)
                .Filter = "R-Script files (*.r)|*.r|All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                RFiles.AddRange(.FileNames)
                startshow()

                Try
                Catch ex As Exception

                End Try
            Else
                Exit Sub
            End If
        End With
    End Sub

    Public Sub startshow()
        Dim Result As Boolean
        If RFiles.Count = 0 Then
            Exit Sub
        Else
            For Each tmpstring As String In RFiles
                ' The first file loads into this window unless it is a secondary one. Every other
                ' file gets its own new secondary viewer.
                If tmpstring = RFiles.First And Secondary = False Then
                    Result = showResults(Me, tmpstring)
                    If Result = False Then
                        ' A failed file stops the loop, and clearing RFiles lets this window
                        ' accept a new load. Windows that were already opened stay open.
                        RFiles.Clear()
                        Exit Sub

                    End If
                Else
                    Result = showResults(New frmKinGUIIResultViewer(Nothing, True), tmpstring)
                    If Result = False Then
                        RFiles.Clear()
                        Exit Sub

                    End If
                End If

            Next

            If RFiles.Count = 1 Then
                ' Both branches need at least one entry in tscbxShowCompounds, or Items(0) throws.
                myPaneFit.Title.Text = txtFitTitle.Text & vbNewLine & tscbxShowCompounds.Items(0).ToString & KineticComp
                myPaneResidue.Title.Text = txtResidualsTitle.Text & vbNewLine & tscbxShowCompounds.Items(0).ToString & KineticComp
                zedPlot.AxisChange()
                zedResidues.AxisChange()
                Me.Refresh()
                Exit Sub
            Else
                frmOverview.Show()
                For Each col As Object In tscbxShowCompounds.Items
                    frmOverview.tscmbCompartment.Items.Add(col)
                Next

                ' The overview compartment list is copied from this window only, so it must not be
                ' empty here.
                frmOverview.tscmbCompartment.SelectedIndex = 0

                myPaneFit.Title.Text = txtFitTitle.Text & vbNewLine & tscbxShowCompounds.Items(0).ToString & KineticComp
                myPaneResidue.Title.Text = txtResidualsTitle.Text & vbNewLine & tscbxShowCompounds.Items(0).ToString & KineticComp
                zedPlot.AxisChange()
                zedResidues.AxisChange()
                Me.Refresh()

                'Refresh the overviewdiagramm
                frmOverview.zedOverview.AxisChange()
                frmOverview.Refresh()
            End If
        End If 'If RFiles.Count = 0 Then
    End Sub

    Public Function showResults(ByVal MyForm As frmKinGUIIResultViewer, ByVal Filename As String) As Boolean
        Dim OutputContent As String = ""
        Dim ResultsString() As String = {}
        Dim OverviewCurve As LineItem
        Dim KineticSFO As String = ""
        Dim ColKin As Color = Nothing

        Header.Clear()

        Try
            ' The model name is the second-to-last space-separated token of the path. For example
            ' "Parent SFO 01.r" gives "SFO". A path with fewer than two tokens throws and is
            ' reported.
            ResultsString = Filename.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Try
                KineticSFO = ResultsString(ResultsString.Count - 2).PadRight(5)
            Catch ex As Exception
                MsgBox("Can't parse filename '" & Filename & "'", MsgBoxStyle.Exclamation)
                showResults = False
                Exit Function
            End Try

            ' Option Compare Text makes these cases case-insensitive. An unknown model keeps the
            ' default Color.
            Select Case KineticSFO
                Case "SFO  "
                    ColKin = Color.Black
                Case "DFOP "
                    ColKin = Color.Red
                Case "HS   "
                    ColKin = Color.Blue
                Case "FOMC "
                    ColKin = Color.Green
            End Select

            ' The result, e.g. " (SFO)", prefixes the overview curve labels and fills the kinetic
            ' column. The FOMC check below depends on it.
            KineticSFO = " (" & Trim(KineticSFO) & ")"

            '   Read in the main result file and get the main data
            ResultsString = File.ReadAllLines(Filename)

            'Check for a minimum of 10 lines that have to be read in
            If ResultsString.Length < 10 Then
                MsgBox("Can't parse '" & Filename & "'", MsgBoxStyle.Exclamation)
                Return False
            End If

            'Read in the first lines iteratively till either file ends or a blank line
            Dim i As Integer = 0

            'Check for emptune string and end of file
            While Not (ResultsString(i) = "")

                Header.Add(ResultsString(i))

                'When reading till the next empty string make sure no out of index error occurs
                'Either the file ends or... and than its to short
                i += 1
                ' The blank line that ends the header must sit at index Length - 10 or earlier.
                ' For example, in a 12-line file it must be one of the first three lines.
                If i > ResultsString.Length - 10 Then
                    MsgBox("Can't find Header in '" & Filename & "'", MsgBoxStyle.Exclamation)
                    Return False
                End If
            End While
            MyForm.rtbRScript.Lines = ResultsString

            'Read in the main output file and get the rest of the data
            OutputContent = Path.ChangeExtension(Filename, ".kgo")
            If File.Exists(OutputContent) = False Then
                MsgBox("No results (*.kgo) available for script '" & Filename & "'", MsgBoxStyle.Exclamation)
                Return False
            End If

            MyForm.OutputFilename = OutputContent

            MyForm.OutputFile = File.ReadAllLines(MyForm.OutputFilename)

            'Try to get the GUI version
            Try
                ' Only the first line containing "Version:" is used, and Filter here compares
                ' case-sensitively. If no line matches, First throws and the version lines are
                ' skipped.
                ResultsString = Filter(MyForm.OutputFile, "Version:")
                ' Insert(7) needs at least seven header lines. With fewer, the exception is
                ' swallowed and neither version line is added. Because both insert at 7, the
                ' viewer version ends up above the source functions line.
                Header.Insert(7, "# Sourcefunctions : " & Trim(Replace(ResultsString.First, "Version:", "")))
                Header.Insert(7, "# Viewer version  : " & VersionNumber)

                Try
                    ResultsString = Filter(MyForm.OutputFile, "[1] " & Chr(34), , CompareMethod.Text)

                    'Remove the [1] in front, split the string at the Chr(34)
                    ResultsString = (Replace(ResultsString.First, "[1]", "")).Split(New Char() {Chr(34)}, StringSplitOptions.RemoveEmptyEntries)

                    ResultsString = Join(ResultsString, " ").Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)

                    If ResultsString.Count = 1 Then
                        ' Index 9 exists only because the two version lines were inserted first.
                        Header.Insert(9, "# Opt. Algorithm  : " & Join(ResultsString, "; "))
                    Else
                        Header.Insert(9, "# Opt. Algorithms : " & Join(ResultsString, "; "))
                    End If
                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try

            'Getting the content of the graphfile
            OutputContent = Path.ChangeExtension(Filename, ".kgg")
            If File.Exists(OutputContent) = False Then
                MsgBox("No results (*.kgg) available for script '" & Filename & "'", MsgBoxStyle.Exclamation)
                Return False
            End If

            MyForm.GraphDataFileName = OutputContent
            MyForm.GraphDataFile = File.ReadAllLines(MyForm.GraphDataFileName)

            'get all other outputs
            MyForm.getResults(Header.ToArray)
            Header.Clear()

            MyForm.Text = "KinGUI Viewer v" & VersionNumber & "   " & Filename

            'Add the Statmod and SOP dots
            For count As Integer = 0 To MyForm.tscbxShowCompounds.Items.Count - 1
                OverviewCurve = New LineItem(KineticSFO & MyForm.tscbxShowCompounds.Items(count).ToString)
                ' count indexes MyForm's predicted curves by position in MyForm's compound list.
                OverviewCurve = frmOverview.myPaneOverview.AddCurve(KineticSFO & MyForm.tscbxShowCompounds.Items(count).ToString, MyForm.GraphListPredictedCurve.Item(count), ColKin)
                With OverviewCurve
                    .Symbol.Type = SymbolType.None
                    .Line.IsVisible = True
                    .Line.Width = 4

                End With
            Next

            ' The last summary row is not copied to the overview.
            For count As Integer = 0 To MyForm.dgvSummary.Rows.Count - 2
                'Call the showResults method and catch SOP & DOT from it
                frmOverview.dgvOverview.Rows.Add(1)

                Try
                    With frmOverview.dgvOverview.Rows(frmOverview.dgvOverview.Rows.Count - 1)
                        ' DT50 is read first, so a missing value throws before any cell is filled.
                        ' The catch then removes the half-added row.
                        OutputContent = MyForm.dgvSummary.Rows(count).Cells(dgvDT50.Name).Value.ToString

                        .Cells(frmOverview.dgvKinetic.Name).Value = KineticSFO
                        .Cells(frmOverview.dgvOVCompartment.Name).Value = MyForm.dgvSummary.Rows(count).Cells(dgvCompartment.Name).Value.ToString
                        .Cells(frmOverview.dgvOVDT50.Name).Value = MyForm.dgvSummary.Rows(count).Cells(dgvDT50.Name).Value.ToString
                        .Cells(frmOverview.dgvOVChi2.Name).Value = MyForm.dgvSummary.Rows(count).Cells(dgvChi2.Name).Value.ToString
                        .Cells(frmOverview.dgvOVr2.Name).Value = MyForm.dgvSummary.Rows(count).Cells(dgvr2.Name).Value.ToString
                        ' FOMC rows leave the T and rank columns empty.
                        If Not KineticSFO.Contains("FOMC") Then
                            .Cells(frmOverview.dgvOVT.Name).Value = MyForm.dgvSummary.Rows(count).Cells(dgvT.Name).Value.ToString
                            .Cells(frmOverview.dgvRank.Name).Value = MyForm.dgvSummary.Rows(count).Cells(dgvRank.Name).Value.ToString
                        End If


                    End With
                Catch ex As Exception
                    frmOverview.dgvOverview.Rows.RemoveAt(frmOverview.dgvOverview.Rows.Count - 1)
                End Try
            Next

            MyForm.Show()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        'general lines of the graph
        MyForm.myPaneFit.Title.Text = txtFitTitle.Text & vbNewLine & MyForm.tscbxShowCompounds.Items(0).ToString & KineticSFO
        MyForm.myPaneResidue.Title.Text = txtResidualsTitle.Text & vbNewLine & MyForm.tscbxShowCompounds.Items(0).ToString & KineticSFO
        MyForm.zedPlot.AxisChange()
        MyForm.zedResidues.AxisChange()
        MyForm.Refresh()

        Try
            If Environment.MachineName.ToUpper.StartsWith(AppendixHostPrefix) = False Then
            Else
                ' This runs only when the machine name begins with AppendixHostPrefix, and its
                ' exceptions are swallowed.
                MyForm.Appendix(MyForm)      'Dont let any error handling take place
            End If
        Catch ex As Exception

        End Try

        frmOverview.myPaneOverview.AxisChange()
        frmOverview.Refresh()

        Return True
    End Function

    Public Sub getResults(ByVal Header() As String)
        Dim detailedOUThelpList As New List(Of String)

        ' This call sits outside the Try, so its errors reach showResults and fail the whole load.
        ' Graph errors below only show a message, and the text boxes are still filled.
        detailedOUThelpList.AddRange(getdetailedOUT(OutputFile, Header))

        Try
            'Function to get the calculated/ model for the fit plot
            getPredictedAndResidualPoints(OutputFile)
            getCalcGraph(GraphDataFile)
        Catch ex As Exception
            MsgBox("Error while getting graph data" & vbNewLine & ex.Message)
        End Try

        rtfResultDetailed.Multiline = True
        rtfResultDetailed.Text = Join(detailedOUThelpList.ToArray, vbNewLine)

        rtfResultStd.Multiline = True
        rtfResultStd.Text = Join(stdOut.ToArray, vbNewLine)
    End Sub

    Private Sub tmcbxShowCompounds_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscbxShowCompounds.SelectedIndexChanged
        Try
            'myPane hides and unhides the curve of the selected compound
            Dim ResultsString() As String = {}
            ' All fit curves, including the "GR" ones, are hidden first. Residual curves are
            ' hidden one by one in the Else branch.
            For Each curve As CurveItem In myPaneFit.CurveList
                curve.IsVisible = False
            Next
            For count As Integer = 0 To tscbxShowCompounds.Items.Count - 1
                If count = tscbxShowCompounds.SelectedIndex Then
                    ' Curve position in each pane must match the compound's index in the combo
                    ' box. The fit pane must also hold a curve named "GR" plus the compound.
                    myPaneFit.CurveList(count).IsVisible = True
                    myPaneResidue.CurveList(count).IsVisible = True
                    myPaneFit.CurveList("GR" & tscbxShowCompounds.Items(count).ToString).IsVisible = True

                    myPaneFit.Title.Text = txtFitTitle.Text & vbNewLine & tscbxShowCompounds.Text
                    myPaneResidue.Title.Text = txtResidualsTitle.Text & vbNewLine & tscbxShowCompounds.Text

                    'Reading current kinetic from Filename
                    ResultsString = Text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Try
                        KineticComp = " (" & ResultsString(ResultsString.Count - 2) & ")"
                    Catch ex As Exception
                        MsgBox("Can't parse filename '" & OutputFilename & "'", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try

                    ' Only the first compound is labelled with the model from the file name. All
                    ' others are labelled SFO.
                    If count = 0 Then
                        myPaneFit.Title.Text &= KineticComp
                        myPaneResidue.Title.Text &= KineticComp
                    Else
                        myPaneFit.Title.Text &= " (SFO)"
                        myPaneResidue.Title.Text &= " (SFO)"
                    End If

                Else
                    myPaneFit.CurveList(count).IsVisible = False

                    Try
                        ' Some compounds may have no residual curve. The missing index is
                        ' swallowed so the loop goes on.
                        myPaneResidue.CurveList(count).IsVisible = False
                    Catch ex As Exception

                    End Try
                End If


            Next
        Catch ex As Exception

        End Try


        ' The axes are recalculated even when the block above failed part way through.
        zedPlot.AxisChange()
        zedPlot.Refresh()


        zedResidues.AxisChange()
        zedResidues.Refresh()

    End Sub

    Private Sub AllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        SplitContainer1.Panel1Collapsed = False
        SplitContainer1.Panel2Collapsed = False
        SplitContainer3.Panel1Collapsed = False
        SplitContainer3.Panel2Collapsed = False

    End Sub

    Private Sub BothToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BothToolStripMenuItem.Click
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = True
        SplitContainer3.Panel1Collapsed = False
        SplitContainer3.Panel2Collapsed = False
    End Sub

    Private Sub FitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FitToolStripMenuItem.Click
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = True
        SplitContainer3.Panel1Collapsed = False
        SplitContainer3.Panel2Collapsed = True
    End Sub

    Private Sub ResidualsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResidualsToolStripMenuItem.Click
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = True
        SplitContainer3.Panel1Collapsed = True
        SplitContainer3.Panel2Collapsed = False
    End Sub

    Private Sub ReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = False
        SplitContainer3.Panel1Collapsed = False
        SplitContainer3.Panel2Collapsed = False
    End Sub

    Private Sub BothToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = False
        SplitContainer3.Panel1Collapsed = False
        SplitContainer3.Panel2Collapsed = False
    End Sub

    Private Sub OverviewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = False
        SplitContainer3.Panel1Collapsed = False
        SplitContainer3.Panel2Collapsed = False
    End Sub

    Private Sub ReportToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportToolStripMenuItem.Click
        SplitContainer1.Panel1Collapsed = True
        SplitContainer1.Panel2Collapsed = False
        SplitContainer3.Panel1Collapsed = False
        SplitContainer3.Panel2Collapsed = False
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End

    End Sub

    ''' <summary>
    ''' A hidden overview is closed with the last visible viewer window, so that it no longer keeps
    ''' the program running.
    ''' </summary>
    Private Sub frmKinGUIIResultViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not Application.OpenForms.Cast(Of Form).Any(Function(f) f IsNot Me AndAlso f.Visible) Then frmOverview.Close()
    End Sub

    Private Sub tsmiReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        resetForm()

    End Sub

    Private Sub tsmiMCMCGraphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiMCMCGraphs.Click
        Dim Densityimagefilename As String = ""
        Dim CorrelationimageFilename As String = ""

        ' ChangeExtension replaces only the last extension, so "x.kgg" becomes "x.Density.wmf".
        Densityimagefilename = Path.ChangeExtension(GraphDataFileName, ".Density.wmf")
        CorrelationimageFilename = Path.ChangeExtension(GraphDataFileName, ".Correlation.wmf")

        Dim MCMCform As New frmMCMCGraphs(Densityimagefilename, CorrelationimageFilename)
        MCMCform.ShowDialog()
    End Sub

    Private Sub rtfResultDetailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfResultDetailed.MouseDown, rtfResultStd.MouseDown, rtbRScript.MouseDown, rtfEquations.MouseDown
        Dim rtf As New RichTextBox

        rtf = DirectCast(sender, RichTextBox)
        If DirectCast(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Right Then
            Try
                ' Clipboard.SetText throws on an empty string. The empty Catch means an empty box
                ' shows no message.
                Clipboard.SetText(rtf.Text)
                MsgBox("Copied to clipboard", MsgBoxStyle.Information)

            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub frmKinGUIIResultViewer_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles zedPlot.DragDrop, zedResidues.DragDrop, TabControl.DragDrop, Me.DragDrop
        Dim filenames() As String = {}

        ' Dropped files are accepted only by an empty window.
        If RFiles.Count <> 0 Then
            MsgBox("Open a new instance of the viewer!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            filenames = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            RFiles.Clear()
            For i As Integer = 0 To filenames.Length - 1
                RFiles.Add(filenames(i))
            Next
            startshow()
        End If
    End Sub

    Private Sub frmKinGUIIResultViewer_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles zedPlot.DragEnter, zedResidues.DragEnter, TabControl.DragEnter, Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Every file drop is accepted here. The file type is only checked when showResults
            ' parses the file.
            e.Effect = DragDropEffects.All
        End If
    End Sub

End Class
