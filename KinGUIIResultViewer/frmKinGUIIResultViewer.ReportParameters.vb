' Reformats sections of a kinetic fit's text output, passed as an array of lines and pulled out by
' heading through getChapter, into column-aligned text tables for the output box and into values
' in the summary grid. getDetailedOUT_InitialValues must run first: it fills the shared ParamNames
' list and the MaxLen width that the other two functions use to align their rows.
' getDetailedOUT_ParamEst relies on the fixed-parameter names being the last entries of
' ParamNames, and it fills rows by index in the same order. Each function returns its own block of
' lines and also appends some or all of them to the shared stdOut list.
Option Compare Text

Imports System.Math
Imports ZedGraph



Partial Public Class frmKinGUIIResultViewer
    Inherits System.Windows.Forms.Form

#Region "MACRO_getDetailedOUT_InitialValues - builds guided text message for detailed.out to display in outputtextbox and summary table"
    ''' <summary>
    ''' Builds the initial-values table, one row per line of the optimised-parameter and
    ''' fixed-parameter sections, and records each row's display name in ParamNames.
    ''' </summary>
    Private Function getDetailedOUT_InitialValues(ByVal OutputFile As String()) As List(Of String)


        Dim sOutput As New List(Of String), Header As New List(Of String), Cols As New List(Of String)
        Dim Chapter1 As New List(Of String)

        Dim DataRow As String = ""
        Dim DataCol As String = ""
        Dim TempAr As String() = {}
        Dim ParamAr As String() = {}
        Dim ParamArCol As String() = {}
        Dim ParamRow As String = ""
        Dim ParameterCol As String = ""

        ' ----------------------------------------------------------------------------------
        ' --------------------> Initial values from guided module
#Region "Initial values from guided module"

        sOutput.Add("# ---------------------------------")
        sOutput.Add("# Initial values")
        sOutput.Add("# ---------------------------------")
        sOutput.Add("")

#Region "Premerge data from included Chapter/Subchapters"
        ' Fixed parameters are appended after the optimised ones, so their names end up last in
        ' ParamNames; getDetailedOUT_ParamEst removes that many names from the end.
        Chapter1 = getChapter(OutputFile, "Starting values for optimised parameters:", 2, "")
        Chapter1.AddRange(getChapter(OutputFile, "Fixed parameter values:", 2, ""))

#End Region


        For Each Line As String In Chapter1
            DataRow = Replace(Line, vbTab, " ", Compare:=CompareMethod.Text)
            ' Turning "_to_" into "->" keeps a flux pair in one segment when the first token is
            ' split on underscores below.
            DataRow = Replace(DataRow, "_to_", "->", Compare:=CompareMethod.Text)
            ParamAr = DataRow.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
            ParamArCol = ParamAr.First.Split(New [Char]() {"_"c}, StringSplitOptions.RemoveEmptyEntries)

            ' Only the leading segment is renamed: M0 becomes M(0), f or ff becomes FF, and k1 and
            ' k2 stay as they are.
            Select Case ParamArCol.First
                Case Is = "M0"
                    ParamArCol(0) = "M(0)"
                Case Is = "ff", "f"
                    ParamArCol(0) = "FF"
                Case Is = "k1"
                    ParamArCol(0) = "k1"
                Case Is = "k2"
                    ParamArCol(0) = "k2"
            End Select

            ' For example, token k_parent_to_sink becomes "k_parent->sink", splits into k and
            ' parent->sink, and gives " k     parent -> sink", with the prefix padded to 6
            ' characters.
            ParameterCol = "" : ParameterCol = " " & ParamArCol.First.PadRight("alpha ".Length) & Replace(ParamArCol.Last, "->", " -> ")
            If ParameterCol.Length > MaxLen Then MaxLen = ParameterCol.Length                           ' gives the max length of the parameter names
            ParamNames.Add(ParameterCol)                                                                ' stors the parameters

            ParameterCol = ""
            ' More than four tokens means the line carries bounds, taken from tokens 3 and 4; a
            ' line mentioning KinGui is shown as a boundary condition; any other line is a fixed
            ' value with empty bound columns.
            If ParamAr.Length > 4 Then
                ParameterCol &= ParamAr(1).PadLeft("Initial Value".Length)
                ParameterCol &= ParamAr(3).PadLeft("    Lower Bound".Length)
                ParameterCol &= ParamAr(4).PadLeft("      Upper Bound".Length)
                ParameterCol &= "False".PadLeft("      Fixed".Length)
            ElseIf DataRow.Contains("KinGui") Then
                ParameterCol &= ParamAr(1).PadLeft("Initial Value".Length)
                ' This pad width is 43, the sum of the 15, 17 and 11 character Lower Bound, Upper
                ' Bound and Fixed columns, so the text ends at the Fixed column.
                ParameterCol &= "boundary condition".PadLeft("    Lower Bound      Upper Bound      Fixed".Length)
            Else
                ParameterCol &= ParamAr(1).PadLeft("Initial Value".Length)
                ParameterCol &= "".PadLeft("    Lower Bound".Length)
                ParameterCol &= "".PadLeft("      Upper Bound".Length)
                ParameterCol &= "True".PadLeft("      Fixed".Length)
            End If

            sOutput.Add(ParameterCol)

        Next

        ' Index 3 is the empty line added after the title, now the header row; its MaxLen+3 spaces
        ' match the name column built below, so the value columns line up under their titles.
        sOutput(3) = "".PadRight(MaxLen + 3) & "Initial Value    Lower Bound      Upper Bound      Fixed"
        For i = 0 To ParamNames.Count - 1
            ' Padding to MaxLen+1 plus ": " makes every name MaxLen+3 wide;
            ' getDetailedOUT_ParamEst depends on this width through ParamNames.First.Length.
            ParamNames(i) = ParamNames(i).PadRight(MaxLen + 1) & ": "                               ' This is to adjust the text for the uneven log lengths
            ' Row i+4 is the value row made from the same input line as name i; an index outside
            ' sOutput is silently skipped.
            Try
                sOutput(i + 4) = ParamNames(i) & sOutput(i + 4)
            Catch ex As Exception
            End Try
        Next
        sOutput.Add("")


        stdOut.AddRange(sOutput)

#End Region
        Return sOutput
    End Function
#End Region

#Region "MACRO_getDetailedOUT_Chi2ErrorEst - builds guided text message for detailed.out to display in outputtextbox and summary table"
    ''' <summary>
    ''' Builds the chi2 error table: one 12-character column per compartment, then an "All" column,
    ''' and it writes each compartment's name and chi2 value into dgvSummary.
    ''' </summary>
    Private Function getDetailedOUT_Chi2ErrorEst(ByVal OutputFile As String()) As List(Of String)

        Dim sOutput As New List(Of String), Header As New List(Of String), Cols As New List(Of String)
        Dim Chapter1, Chapter2 As List(Of String)
        Dim DataRow As String() = {}
        Dim ReturnText As String = ""
        Dim DataCol As String = ""
        Dim DataField As Integer
        Dim SumN, SumP, sumchi, sumsigma, sumCase, sumChi2Sigma As String


        sOutput.Add("# ---------------------------------")
        sOutput.Add("# Chi2 error estimation")
        sOutput.Add("# ---------------------------------")

#Region "Premerge data from included Chapter/Subchapters"
        Chapter1 = getChapter(OutputFile, "Chi2 error levels in percent", 2, "")
        Chapter2 = getChapter(OutputFile, "Additional Statistics:", 2, "")
#End Region


#Region "Chi2 error with data sets"

        ' The header row starts with 24 spaces, or MaxLen spaces when MaxLen is larger.
        DataCol = "                        ".PadLeft(MaxLen)
        SumCase = "" : SumN = "" : SumP = "" : sumchi = "" : sumsigma = "" : sumChi2Sigma = ""
        DataField = "123456789012".Length

        ParameterRow = ""
        ' One grid row is added per section line; compartment line i fills grid row i-1.
        dgvSummary.Rows.Add(Chapter1.Count)
        ' Starting at 1 skips the first line, which holds the totals and is read after the loop.
        For i = 1 To Chapter1.Count - 1
            DataRow = Chapter1(i).Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
            DataCol &= DataRow.First.PadLeft(DataField)

            ' Save Data to datagrid
            dgvSummary.Rows(i - 1).Cells(dgvCompartment.Name).Value = Trim(DataRow.First)

            ParameterRow &= DataRow.First.PadLeft(DataField)
            SumP &= DataRow(2).PadLeft(DataField)
            SumN &= DataRow(3).PadLeft(DataField)
            ' Data sets are counted as tokens 2 plus 3; a token that is not an integer makes
            ' Integer.Parse throw.
            SumCase &= (Integer.Parse(DataRow(2)) + Integer.Parse(DataRow(3))).ToString.PadLeft(DataField)
            sumchi &= DataRow(1).PadLeft(DataField)
            dgvSummary.Rows(i - 1).Cells(dgvChi2.Name).Value = Trim(DataRow(1))

            ' Assumes the statistics section lists compartments in the same order and has at least
            ' as many lines as the chi2 section.
            DataRow = Chapter2(i).Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
            sumsigma &= DataRow(2).PadLeft(DataField)
            sumChi2Sigma &= DataRow(1).PadLeft(DataField)


        Next

        DataCol &= "All".PadLeft(DataField)


        ' In the totals line each value sits one token further right than in the compartment
        ' lines, so the indices are shifted by one.
        DataRow = Chapter1.First.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
        SumCase &= (Integer.Parse(DataRow(3)) + Integer.Parse(DataRow(4))).ToString.PadLeft(DataField)
        SumP &= DataRow(3).PadLeft(DataField)
        SumN &= DataRow(4).PadLeft(DataField)
        sumchi &= DataRow(2).PadLeft(DataField)


        DataRow = Chapter2.First.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
        sumsigma &= DataRow(3).PadLeft(DataField)
        sumChi2Sigma &= DataRow(2).PadLeft(DataField)


        ' Adding global chi2 parameter error task to the sOutput
        stdOut.AddRange(sOutput)
        ' stdOut has only the title lines at this point, and of the table it receives only the
        ' column header and the Chi2Err% row.
        sOutput.Add(DataCol)
        stdOut.Add("   " & DataCol)
        sOutput.Add("  Number of data sets : ".PadLeft(MaxLen) & SumCase)
        sOutput.Add(" Number of parameters : ".PadLeft(MaxLen) & SumP)
        sOutput.Add("   Degrees of Freedom : ".PadLeft(MaxLen) & SumN)
        sOutput.Add(" ")
        sOutput.Add(DataCol)
        sOutput.Add("                 RMSE : ".PadLeft(MaxLen) & sumsigma)
        sOutput.Add("            Chi2Sigma : ".PadLeft(MaxLen) & sumChi2Sigma)
        sOutput.Add("             Chi2Err% : ".PadLeft(MaxLen) & sumchi)

        stdOut.Add("   " & "             Chi2Err% : ".PadLeft(MaxLen) & sumchi)
        stdOut.Add("")

        ' SFOLine records the index of the empty line that ends this block in stdOut.
        SFOLine = stdOut.Count - 1
        sOutput.Add("")
#End Region


        Return sOutput

    End Function
#End Region

#Region "MACRO_getDetailedOUT_ParamEst - builds guided text message for detailed.out to display in outputtextbox and summary table"
    ''' <summary>
    ''' Builds the parameter-estimate table from the optimised-parameter section, then fills in or
    ''' appends the formation-fraction rows, and may switch the viewer into MCMC mode.
    ''' </summary>
    Private Function getDetailedOUT_ParamEst(ByVal OutputFile As String()) As List(Of String)

        Dim sOutput As New List(Of String), Header As New List(Of String), Cols As New List(Of String)
        Dim Chapter1 As New List(Of String)

        Dim DataRow, paramName, Fractions As String()
        Dim ReturnText As String = ""
        Dim DataCol As String = ""
        Dim ParameterRow As String = ""
        Dim SumN As String = ""
        Dim ff As String = ""

        Dim digits As Integer = 0

#Region "Premerge data from included Chapter/Subchapters"
        Chapter1.Clear()
        Chapter1 = getChapter(OutputFile, "Fixed parameter values:", 2, "")

        ' The line must equal "Methods:MCMC" exactly; MCMC is only ever set here, never cleared.
        If OutputFile.Contains("Methods:MCMC") Then
            MCMC = True
            tsmiMCMCGraphs.Visible = True
        End If


#Region " Remove Boundary Conditions from Parameter names list"
        ' Drops one trailing name per fixed-parameter line, so ParamNames matches the
        ' optimised-parameter lines index by index.
        If Chapter1.Count <> 0 Then
            For i = 0 To Chapter1.Count - 1
                ParamNames.RemoveAt(ParamNames.Count - 1)
                Replace(Chapter1(i), vbTab, "")
            Next
        End If
#End Region


#Region "The Full Summary of the model with equations"
        ' Lines containing "[1]" are joined into the equations box.
        rtfEquations.Text = Join(Filter(OutputFile.ToArray, "[1]", True, CompareMethod.Text), vbCrLf)
#End Region

#End Region

#Region "Parameters & Chi2 & Error Presentation"

        sOutput.Add("# ---------------------------------")
        sOutput.Add("# Parameter estimation")
        sOutput.Add("# ---------------------------------")
        sOutput.Add("")


        Chapter1 = getChapter(OutputFile, "Residual standard error:", 0, "")
        DataRow = Chapter1.First.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)

        ' The sixth token of the residual standard error line is shown as the degrees of freedom.
        sOutput.Add("  Degrees of Freedom : " & DataRow(5))

        Chapter1 = getChapter(OutputFile, "Optimised parameters:", 2, "")

#Region " Collect the parameter to delet not correlated parameters for MCMC parameter correlation plot"

        For Each iLine As String In Chapter1
            If iLine.StartsWith("---") Then Exit For
            ' Collects f parameters whose second token starts with 1.0 and that have three or four
            ' tokens containing NA, stopping at the first line starting with ---; their names,
            ' stripped of f_ and with arrows, go into paramwocorr.
            If iLine.StartsWith("f") And iLine.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)(1).StartsWith("1.0") And (Filter(iLine.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries), "NA", True, CompareMethod.Text).Length = 4 Or Filter(iLine.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries), "NA", True, CompareMethod.Text).Length = 3) Then

                paramName = iLine.Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)
                iLine = paramName.First : iLine = Replace(iLine, "f_", "") : iLine = Replace(iLine, "_to_", " -> ")
                paramwocorr.Add(iLine)

            End If
        Next

#End Region

        If MCMC Then
            sOutput.Add("  Parameter".PadRight(MaxLen + 2) & "      Estimate     Lower CI     Upper CI       St.Dev")
        Else
            ' The Prob > t column is only shown without MCMC.
            sOutput.Add("  Parameter".PadRight(MaxLen + 2) & "      Estimate     Lower CI     Upper CI       St.Dev        Prob > t")
        End If

        For i = 0 To ParamNames.Count - 1
            Chapter1(i) = Replace(Chapter1(i), vbTab, "", Compare:=CompareMethod.Text)
            ' Joining "< " keeps a value such as "< 2e-16" in one token, so the token positions
            ' stay fixed.
            Chapter1(i) = Replace(Chapter1(i), "< ", "<", Compare:=CompareMethod.Text)
            ParameterRow = ParamNames(i)

            DataRow = Replace(Chapter1(i), "*", "", Compare:=CompareMethod.Text).Split(New [Char]() {Chr(32)}, StringSplitOptions.RemoveEmptyEntries)

            ' Flux parameters that do not start with k_ get a 13-character XXXXXXXXXXXXX
            ' placeholder in the Estimate column and empty CI columns; the formation-fraction pass
            ' below replaces the placeholder.
            If DataRow(0).Contains("_to_") AndAlso Not DataRow(0).StartsWith("k_") Then
                ParameterRow &= "XXXXXXXXXXXXX"
                ParameterRow &= "             "
                ParameterRow &= "             "
                ParameterRow &= DataRow(2).PadLeft("       St.Dev".Length)
            Else

                ParameterRow &= DataRow(1).PadLeft("     Estimate".Length)
                ParameterRow &= DataRow(3).PadLeft("     Lower CI".Length)
                ParameterRow &= DataRow(4).PadLeft("     Upper CI".Length)
                ParameterRow &= DataRow(2).PadLeft("       St.Dev".Length)


                If Not MCMC Then
                    If Chapter1(i).Contains("<") Then
                        ' For example, a line ending "<2e-16" gives " < 2e-16", right-aligned in
                        ' the 16-character Prob > t column.
                        ff = Replace(Chapter1(i), "*", "", Compare:=CompareMethod.Text) : ff = Replace(ff, " .", "", Compare:=CompareMethod.Text)

                        ff = ff.Split(New [Char]() {"<"c}, StringSplitOptions.RemoveEmptyEntries).Last
                        ff = " < " & Trim(ff)
                        ParameterRow &= ff.PadLeft("        Prob > t".Length)
                    Else
                        ParameterRow &= Trim(DataRow(5)).PadLeft("        Prob > t".Length)
                    End If
                End If

            End If
            sOutput.Add(ParameterRow)

        Next

        ' MCMC output has no t statistic, so the t and rank columns of the grid are hidden.
        If MCMC Then
            dgvSummary.Columns(dgvT.Name).Visible = False
            dgvSummary.Columns(dgvRank.Name).Visible = False
        End If


        Chapter1.Clear()

        Chapter1 = getChapter(OutputFile, "Estimated formation fractions:", 2, "")
        Cols.Clear()


        For Each D As String In Chapter1
            ' Keeps only formation fractions that are not sink fluxes and whose text has no
            ' 0.00000.
            If Not D.Contains("_to_sink") And Not D.Contains("0.00000") Then Cols.Add(D)
        Next
        Chapter1.Clear()
        Chapter1.AddRange(Cols)

        DataRow = Filter(Chapter1.ToArray, "_sink", True, CompareMethod.Text)
        For Each ff In DataRow
            ff = Replace(ff, "_to_", "->", Compare:=CompareMethod.Text)
            ' The name is padded to ParamNames.First.Length - 2 and followed by ": ", which gives
            ' the same width as the other parameter rows.
            ParameterRow = (" FF    " & Replace(Split(ff, " ", , CompareMethod.Text).First, "->", " -> ")).PadRight(ParamNames.First.Length - 2) & ": " _
                 & Split(ff, " ", , CompareMethod.Text).Last.PadLeft("     Estimate".Length)

            sOutput.Add(ParameterRow)
        Next
        ' For the remaining fractions, the " FF    a -> b" prefix matches the names from
        ' getDetailedOUT_InitialValues. For example, parent_to_m1 with last token 0.5 puts 0.5 in
        ' place of the placeholder; rows with no match keep the XXXXXXXXXXXXX text.
        DataRow = Filter(Chapter1.ToArray, "_sink", False, CompareMethod.Text)

        For Each ff In DataRow
            ff = Replace(ff, "_to_", "->", Compare:=CompareMethod.Text)

            For i = 0 To sOutput.Count - 1

                DataCol = (" FF    " & Replace(Split(ff, " ", , CompareMethod.Text).First, "->", " -> ")).PadRight(ParamNames.First.Length - 2) & ": "
                If sOutput(i).StartsWith(DataCol) Then
                    sOutput(i) = Replace(sOutput(i), "XXXXXXXXXXXXX", Split(ff, " ", , CompareMethod.Text).Last.PadLeft("     Estimate".Length))
                End If

            Next
        Next

        sOutput.Add("")

        stdOut.Add("")
        ' Unlike the chi2 block, the whole table is copied into stdOut, after an empty line.
        stdOut.AddRange(sOutput)

#End Region


        Return sOutput

    End Function
#End Region

End Class
