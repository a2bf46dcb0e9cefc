' Builds three fixed-width text report sections (DT50/DT90 values, additional statistics with a
' parameter correlation matrix, and measured versus predicted data) from the lines of a result
' file, and fills cells of dgvSummary along the way. Each function finds its section through
' getChapter by heading text, splits lines on spaces, and lays values out in 12-character columns
' behind labels padded to MaxLen + 3. They share the form's MaxLen, ParamNames, ParameterRow and
' stdOut, so getDetailedOUT_AddStat resetting MaxLen and shrinking ParamNames changes the padding
' of any section built after it. Option Compare Text makes = and Select Case string tests
' case-insensitive.
Option Compare Text

Partial Public Class frmKinGUIIResultViewer
    Inherits Form

#Region " get chapter "

    ''' <summary>
    ''' Returns the DT50/DT90 section lines, also appends them to stdOut, and writes DT50, T, Rank
    ''' and Compartment cells of dgvSummary row i for the i-th line of the disappearance-time
    ''' chapter, so the grid needs at least that many rows.
    ''' </summary>
    Private Function getDetailedOUT_DT50(ByVal OutputFile() As String) As List(Of String)

        ' get DT50 values
        Dim result As New List(Of String)
        ' DT50 holds the disappearance-time lines, compart the optimised-parameter lines that rate
        ' constants are looked up in.
        Dim compart, DT50 As New List(Of String)
        Dim model As New List(Of String)

        Dim rowIn() As String = {}
        Dim rowOut() As String = {}
        Dim alpha As Double = 0
        Dim beta As Double = 0
        Dim k1, k2 As Double
        Dim kinmodel As String = ""
        Dim DT50line, DT90line As String
        DT50line = ""
        DT90line = ""
        Dim modelLine As String = ""
        Dim line As String = ""

        k1 = 0
        k2 = 0
        Dim output As Double = 0

        ' DT50 und DT90 speichern
        result.Add("# ---------------------------------")
        result.Add("# DT50 and DT90 values")
        result.Add("# ---------------------------------")

        ' Blank label of width MaxLen + 3 so ParameterRow lines up with the value columns below
        ' it.
        result.Add("".PadLeft(MaxLen + 3) & ParameterRow)

        ' estimated disappearence times
        DT50 = getChapter(OutputFile, "Estimated disappearance times:", 2, "")

        compart = getChapter(OutputFile, "Optimised parameters:", 2, "")

        Dim line0 As Integer = 0

        Dim IndexSFO As Integer = 0
        For i As Integer = 0 To DT50.Count - 1
            ' ich spalte die Zeile nun in ihre einzelnen Bestandteile und lege sie in einer Zeile ab
            rowIn = DT50(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' Empty result
            Try
                ' new approach
                If i = 0 Then
                    ' Only the first line gets a model-specific DT50 computed from the fitted
                    ' parameters; later lines take the path in the Else branch.
                    Select Case Trim(rowIn(3)).ToUpper
                        Case "SFO"
                            ' Starts from the file's DT50; the lines below overwrite it with
                            ' ln(2)/k when the k_ line is found.
                            output = Math.Round(Double.Parse(rowIn(1)), 4)
                            dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = NumberFormat(output, 4)
                            Try
                                ' get the second output: rate constant
                                rowOut = Filter(compart.ToArray, "k_" & rowIn(0))
                                rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                output = Double.Parse(rowOut(1))

                                ' First-order half-life: k = 0.0693 gives ln(2)/0.0693 ≈ 10.0022.
                                output = Math.Log(2) / output
                                dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = NumberFormat(output, 4)

                                ' Token count of the parameter line decides the T and Rank cells:
                                ' 6 shows the last token with a blank rank, 7 shows token 5, 8
                                ' shows "<" plus token 6, and 7 or 8 put the last token into Rank;
                                ' any other count leaves both cells untouched.
                                Select Case rowOut.Length
                                    Case 6 ' calculation
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = "k : " & rowOut.Last
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = " "
                                    Case 8 ' rank
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = "k : <" & rowOut(6)
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                                    Case 7 ' roundcalculation
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = "k : " & rowOut(5)
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                                End Select
                            Catch ex As Exception
                            End Try

                        Case "DFOP"

                            ' rank and round calculation
                            Try

                                ' get the second output: rate constant
                                rowOut = Filter(compart.ToArray, "k1_" & rowIn(0))
                                rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                k1 = Double.Parse(rowOut(1))

                                rowOut = Filter(compart.ToArray, "k2_" & rowIn(0))
                                rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                k2 = Double.Parse(rowOut(1))

                                ' DT50 comes from the smaller rate constant: k1 = 0.1 and k2 =
                                ' 0.01 give ln(2)/0.01 ≈ 69.3147.
                                output = Math.Log(2) / Math.Min(k1, k2)
                                dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = NumberFormat(output, 4)
                                ' The line of that smaller constant supplies the T and Rank cells,
                                ' and kinmodel labels which one it was.
                                If k1 < k2 Then
                                    rowOut = Filter(compart.ToArray, "k1_" & rowIn(0))
                                    rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                    kinmodel = "k1 : "
                                Else
                                    rowOut = Filter(compart.ToArray, "k2_" & rowIn(0))
                                    rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                    kinmodel = "k2 : "
                                End If
                                Select Case rowOut.Length
                                    Case 6 ' calculation
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & rowOut.Last
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = " "
                                    Case 8 ' rank
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & "<" & rowOut(6)
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                                    Case 7 ' roundcalculation
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & rowOut(5)
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                                End Select
                            Catch ex As Exception
                                ' On a failed lookup or parse, kinmodel still holds its last
                                ' value, which is empty if no earlier DFOP/HS branch set it.
                                dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & "???"
                                dgvSummary.Rows(i).Cells(dgvRank.Name).Value = "???"
                            End Try


                        ' Same handling as DFOP, using the k1_ and k2_ parameter lines.
                        Case "HS"

                            ' rank and round calculation
                            Try

                                ' get the second output: rate constant
                                rowOut = Filter(compart.ToArray, "k1_" & rowIn(0))
                                rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                k1 = Double.Parse(rowOut(1))

                                rowOut = Filter(compart.ToArray, "k2_" & rowIn(0))
                                rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                k2 = Double.Parse(rowOut(1))

                                output = Math.Log(2) / Math.Min(k1, k2)
                                dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = NumberFormat(output, 4)
                                If k1 < k2 Then
                                    rowOut = Filter(compart.ToArray, "k1_" & rowIn(0))
                                    rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                    kinmodel = "k1 : "
                                Else
                                    rowOut = Filter(compart.ToArray, "k2_" & rowIn(0))
                                    rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                    kinmodel = "k2 : "
                                End If
                                Select Case rowOut.Length
                                    Case 6 ' calculation
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & rowOut.Last
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = " "
                                    Case 8 ' rank
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & "<" & rowOut(6)
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                                    Case 7 ' roundcalculation
                                        dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & rowOut(5)
                                        dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                                End Select
                            Catch ex As Exception
                                dgvSummary.Rows(i).Cells(dgvT.Name).Value = kinmodel & "???"
                                dgvSummary.Rows(i).Cells(dgvRank.Name).Value = "???"
                            End Try

                        Case "FOMC"
                            line = ""
                            ' Because this branch only runs for i = 0, DT50.First is the same line
                            ' as rowIn.
                            line = DT50.First
                            rowOut = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

                            Try
                                ' The name token selects the alpha_ and beta_ lines; the value is
                                ' token 1 of each.
                                line = Filter(compart.ToArray, "alpha_" & rowOut.First, True).First
                                alpha = Double.Parse(line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1))
                                line = Filter(compart.ToArray, "beta_" & rowOut.First, True).First
                                beta = Double.Parse(line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1))

                                ' Example: alpha = 1 and beta = 10 give 10 × (10 − 1) = 90, then
                                ' 90 × ln(2)/ln(10) ≈ 27.0927.
                                output = Math.Round(beta * ((10 ^ (1 / alpha)) - 1), 3)
                                output = Math.Round(output * Math.Log(2) / Math.Log(10), 4)

                                ' Results above 1000 are shown as text rather than a number.
                                If output > 1000 Then
                                    dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = "> 1000"
                                Else
                                    dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = NumberFormat(output, 4)

                                End If
                            Catch ex As Exception
                                dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = "?"
                            End Try

                    End Select
                    ' The report line always carries the file's own DT50, not the value recomputed
                    ' into the grid above.
                    output = Math.Round(Double.Parse(rowIn(1)), 4)
                    DT50line &= NumberFormat(output, 4).PadLeft("123456789012".Length)

                Else

                    ' old
                    output = Double.Parse(rowIn(1))
                    ' Later lines show the file's DT50, then replace it with ln(2)/k when a k_
                    ' line for that name exists.
                    dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = NumberFormat(output, 4)
                    DT50line &= NumberFormat(output, 4).PadLeft("123456789012".Length)


                    Try
                        ' get the second output: rate constant
                        rowOut = Filter(compart.ToArray, "k_" & rowIn(0))
                        rowOut = rowOut.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                        output = Double.Parse(rowOut(1))

                        output = Math.Log(2) / output
                        dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = NumberFormat(output, 4)

                        Select Case rowOut.Length
                            Case 6 ' calculation
                                dgvSummary.Rows(i).Cells(dgvT.Name).Value = "k : " & rowOut.Last
                                dgvSummary.Rows(i).Cells(dgvRank.Name).Value = " "
                            Case 8 ' rank
                                dgvSummary.Rows(i).Cells(dgvT.Name).Value = "k : <" & rowOut(6)
                                dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                            Case 7 ' roundcalculation
                                dgvSummary.Rows(i).Cells(dgvT.Name).Value = "k : " & rowOut(5)
                                dgvSummary.Rows(i).Cells(dgvRank.Name).Value = rowOut.Last
                        End Select
                    Catch ex As Exception
                    End Try

                End If

                ' otherwise we continue
                dgvSummary.Rows(i).Cells(dgvCompartment.Name).Value = dgvSummary.Rows(i).Cells(dgvCompartment.Name).Value.ToString & " " & Trim(rowIn(3)).ToUpper

            Catch ex As Exception
                ' Any missing token or unparsable number sends the DT50 cell and column to "???"
                ' and skips appending the model to the Compartment cell.
                output = -99
                dgvSummary.Rows(i).Cells(dgvDT50.Name).Value = "???"
                DT50line &= "???".PadLeft("123456789012".Length)
            End Try

            ' Empty result
            Try

                ' DT90 is parsed in its own Try, so a bad DT90 does not disturb the DT50 column.
                output = Math.Round(Double.Parse(rowIn(2)), 4)
                DT90line &= NumberFormat(output, 4).PadLeft("123456789012".Length)

            Catch ex As Exception
                output = -99
                DT90line &= "???".PadLeft("123456789012".Length)
            End Try

            ' Only the four recognised model names are printed; anything else becomes "???".
            ' Column width is the 12 characters of the padding string.
            If Trim(rowIn(3)).ToUpper = "SFO" OrElse Trim(rowIn(3)).ToUpper = "DFOP" OrElse Trim(rowIn(3)).ToUpper = "HS" OrElse Trim(rowIn(3)).ToUpper = "FOMC" Then
                modelLine &= rowIn(3).PadLeft("123456789012".Length)
            Else
                rowIn(3) = "???"
                modelLine &= rowIn(3).PadLeft("123456789012".Length)
            End If

        Next

        ' add lines
        result.Add("DT50 : ".PadLeft(MaxLen + 3) & DT50line)
        result.Add("DT90 : ".PadLeft(MaxLen + 3) & DT90line)
        result.Add("Kinetic model : ".PadLeft(MaxLen + 3) & modelLine)
        ' Besides being appended, the model line also replaces the stdOut entry at SFOLine.
        stdOut(SFOLine) = "Kinetic model : ".PadLeft(MaxLen + 3) & modelLine

        result.Add("")


        ' The section goes into stdOut as well as being returned to the caller.
        stdOut.AddRange(result)

        ' save lines
        Return result
    End Function

    ''' <summary>
    ''' Returns the EF/R-square lines and the parameter correlation matrix, writes R-square into
    ''' dgvSummary, and as side effects drops entries from ParamNames and resets MaxLen.
    ''' </summary>
    Private Function getDetailedOUT_AddStat(ByVal OutputFile() As String) As List(Of String)

        Dim result As New List(Of String)
        Dim EFChapter As New List(Of String)
        Dim r2 As New List(Of String)
        Dim r2Out As String = ""
        Dim rowOut As String = ""
        Dim input() As String = {}
        Dim EFout As String = ""
        Dim r2val As String = ""
        Dim varName As String = ""
        Dim corrEF As String = ""
        Dim efval As Double = 0
        Dim valid As Boolean = False

        ' Add stats und correlation
        result.Add("# ---------------------------------")
        result.Add("# Additional Statistics")
        result.Add("# ---------------------------------")

        result.Add("# Correlation and R-square of predicted vs. measured data")

        ' The extra "All" column matches the overall values that are appended last to each row
        ' below.
        result.Add("".PadLeft(MaxLen + 3) & ParameterRow & "All".PadLeft("123456789012".Length))

        valid = False

        ' update ParamNames ... allex all parameters that do not allow calculation of a correlation
        r2.Clear()

        ' Keeps a parameter only if it contains none of the paramwocorr substrings; valid is reset
        ' after each rejected name so the next one starts clean.
        For Each param As String In ParamNames
            For Each name As String In paramwocorr
                If param.Contains(name) Then valid = True
            Next
            If valid Then
                valid = False
            Else
                r2.Add(param)
            End If
        Next

        ' ParamNames is replaced in place, so later users of it see only the kept parameters.
        ParamNames.Clear()
        ParamNames.AddRange(r2.ToArray)
        r2.Clear()

        ' The first line of this chapter holds the overall values and the rest one line per
        ' compartment, with EF and R-square at tokens 3 and 4.
        EFChapter = getChapter(OutputFile, "Additional Statistics:", 2, "")

        ' EF together in one line
        For i As Integer = 1 To EFChapter.Count - 1
            input = EFChapter(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            EFout &= input(3).PadLeft("123456789012".Length)
            r2Out &= input(4).PadLeft("123456789012".Length)
            dgvSummary.Rows(i - 1).Cells(dgvr2.Name).Value = Trim(input(4))
        Next

        ' The overall line has one more leading token, so its EF and R-square sit at tokens 4 and
        ' 5 and go into the "All" column.
        input = EFChapter.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

        EFout &= input(4).PadLeft("123456789012".Length)
        r2Out &= input(5).PadLeft("123456789012".Length)

        result.Add(" EF : ".PadLeft(MaxLen + 3) & EFout)
        result.Add(" R-square : ".PadLeft(MaxLen + 3) & r2Out)
        result.Add("")


        ' Correlation of parameters
        result.Add("# Correlation matrix of parameters")

        ' get the correlation matrix
        EFChapter = getChapter(OutputFile, "Parameter correlation:", 2, "")

        ' correl refers to the same list as result, so the matrix rows added through it end up in
        ' the returned list.
        Dim correl As List(Of String) = result
        ' MaxLen is recomputed as the longest normalised parameter name and stays at that value
        ' for later padding.
        MaxLen = 0

        ' Namen anpassen ... A : xyz ->> Axyz
        For Each item As String In ParamNames
            ' Removes " : " and collapses runs of spaces, so "A : xyz" becomes "Axyz".
            item = Trim(Replace(item, " : ", ""))
            input = item.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            r2.Add(Join(input, " "))
            If r2.Last.Length > MaxLen Then
                MaxLen = r2.Last.Length
            End If

        Next

        ' ohne korrelationsmatrix ist NICHT weniger als 11 möglich
        If MaxLen < 11 Then
            ' Columns never get narrower than 11 characters, even with short names.
            MaxLen = 11
        End If

        ' Matrix damit alle gleich lang sind
        For i As Integer = 0 To r2.Count - 1
            ' Right-aligning every name to MaxLen gives equal-width header columns.
            r2.Item(i) = r2.Item(i).PadLeft(MaxLen)
        Next

        varName = Join(r2.ToArray, " ")

        ' add parameternamen associated with estimated value
        correl.Add(" " & "".PadLeft(ParamNames.First.Length) & varName)

        ' Row i of the correlation chapter is paired with ParamNames(i), so the chapter needs at
        ' least as many lines as the kept parameters.
        For i As Integer = 0 To ParamNames.Count - 1
            input = EFChapter(i).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            rowOut = ""
            ' Token 0 is skipped; each remaining value is right-aligned to MaxLen + 1 to sit under
            ' its header name.
            For j As Integer = 1 To input.Length - 1
                rowOut &= input(j).PadLeft(MaxLen + 1)
            Next

            ' add parametername associated with estimated value
            correl.Add(ParamNames.Item(i) & rowOut)

        Next

        result.Add("")

        ' Unlike the other two sections, this one is not added to stdOut here.
        Return result

    End Function

    ''' <summary>
    ''' Rearranges the measured data table into one row per time with observed, predicted and
    ''' residual columns side by side for each compartment, and returns it after appending it to
    ''' stdOut.
    ''' </summary>
    Private Function getDetailedOUT_MeasVSPred(ByVal OutputFile() As String) As List(Of String)

        Dim result As New List(Of String)
        Dim chapter As New List(Of String)
        Dim mvalues As New List(Of String)
        Dim noCorr As New List(Of String)
        Dim splitchapter() As String = {}

        Dim DateOut, DateNoCorrOut, rowOut As String
        DateOut = ""
        DateNoCorrOut = ""
        rowOut = ""
        Dim input() As String = {}

        Dim dateStart, m1Start, o1Start, p1Start, r1Start As Integer
        m1Start = 0
        o1Start = 0
        dateStart = 0
        m1Start = 0
        o1Start = 0
        p1Start = 0
        r1Start = 0


        Dim oline As String = ""
        Dim residualEnd As Integer
        Dim cmp As String = ""
        Dim CorrLine As String = ""
        Dim line As String
        Dim outputfiles As New List(Of String)
        Dim predictedEnd As Integer = 0

        ' Add stats und correlation
        result.Add("# ---------------------------------")
        result.Add("# Measured vs. predicted values")
        result.Add("# ---------------------------------")

        ' get chapter from osatave file
        chapter = getChapter(OutputFile, "Data:", 1, "")
        ' The first chapter line is the column header whose word positions define the slices cut
        ' from every data line.
        oline = chapter.First

        noCorr = getChapter(OutputFile, "Additional Statistics:", 3, "")

        ' When the statistics chapter read with mode 3 has more than two lines, the raw data
        ' chapter is emitted unchanged.
        If noCorr.Count > 2 Then

            ' Add additional rows with NO statistics
            result.AddRange(chapter)
            stdOut.AddRange(result)
            Return result
        End If

        ' get values of estimation
        noCorr.Clear()

        ' Header wird zerlegt
        dateStart = InStr(oline, "time") + "time".Length - 1
        ' InStr is 1-based, so dateStart is the exclusive end of "time": in "time variable
        ' observed predicted residual" it is 4.
        o1Start = dateStart
        m1Start = InStr(oline, "variable") + "variable".Length
        r1Start = m1Start
        p1Start = InStr(oline, "observed") + "observed".Length
        m1Start = p1Start
        ' In that header r1Start = 14, p1Start = 23, predictedEnd = 33 and residualEnd = 42, so
        ' the slices below are "observed ", "predicted " and "residual".
        predictedEnd = InStr(oline, "predicted") + "predicted".Length
        residualEnd = InStr(oline, "residual") + "residual".Length

        ' header hinzufügen
        outputfiles.Add("".PadLeft(dateStart))

        DateOut = ""
        ' Row 0 (compartment labels) starts as blanks and row 1 as the time header; data rows
        ' follow from index 2.
        DateOut = chapter.First.Substring(0, dateStart)
        outputfiles.Add(DateOut)

        input = chapter.Item(1).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' One output row is created for each line containing the variable name of the first data
        ' line, with its time prefix.
        splitchapter = Filter(chapter.ToArray, input(1), True, CompareMethod.Binary)
        For Each endLine As String In splitchapter
            outputfiles.Add(endLine.Substring(0, dateStart))
        Next

        splitchapter = getChapter(OutputFile, "Data:", 2, "").ToArray

        Dim dateline As String = "".PadLeft(dateStart + 1) & CStr(DateOut(0))

        ' Each pass takes the variable of the first remaining line, moves its lines into mvalues,
        ' and keeps the rest for the next pass until none are left.
        While Not splitchapter.Count = 0

            ' get compartment
            input = splitchapter.First.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' clear the List
            mvalues.Clear()
            noCorr.Clear()

            ' select chapter with valid values
            For Each endLine As String In splitchapter
                ' Token 1 is the variable; with Option Compare Text the match ignores case.
                If endLine.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1) = input(1) Then
                    mvalues.Add(endLine)
                Else
                    noCorr.Add(endLine)
                End If
            Next

            splitchapter = noCorr.ToArray

            ' collect splitted lines in one chapter
            ' schreibt "chapter in the first rows of the list
            For j As Integer = 0 To mvalues.Count - 1
                ' Header slices are rebuilt each iteration but only used on j = 0 to extend the
                ' header and compartment-label rows once per variable.
                DateOut = chapter.First.Substring(r1Start, p1Start - r1Start)
                DateOut &= chapter.First.Substring(m1Start, predictedEnd - m1Start)
                DateOut &= chapter.First.Substring(predictedEnd, residualEnd - predictedEnd - 1)
                If j = 0 Then
                    outputfiles.Item(1) &= " " & DateOut
                    outputfiles.Item(0) &= " " & ("Compartment " & input(1)).PadRight(DateOut.Length)
                End If

                CorrLine = mvalues(j).Substring(r1Start, p1Start - r1Start)
                CorrLine &= mvalues(j).Substring(m1Start, predictedEnd - m1Start)
                CorrLine &= mvalues(j).Substring(predictedEnd, residualEnd - predictedEnd - 1)
                ' Line j of a variable goes onto output row j + 2, so no variable may have more
                ' lines than the first variable's row count.
                outputfiles(j + 2) &= " " & CorrLine

            Next

        End While

        ' The assembled rows, header rows first, form the section and are also appended to stdOut.
        result.AddRange(outputfiles)
        stdOut.AddRange(result)
        Return result

    End Function

#End Region

End Class
