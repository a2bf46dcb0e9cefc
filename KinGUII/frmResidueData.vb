Option Compare Text

Imports ZedGraph

Public Class frmResidueData

#Region "Public Fields"
    Public ResidueData As New ResidueData.ResidueData
    Public MasterPath As String = My.Settings.myWorkingDir
    Public CompCounter As Integer = 0
#End Region

#Region "Class Fields"
#End Region

#Region "Constructor"
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' This sets the culture for the whole UI thread, not just this dialog. Decimal.Parse and
        ' Double.Parse in processData rely on it to read "." as the decimal separator.
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Me.Text = "KinGUII v" & My.Application.Info.Version.ToString

        ' Field initializers run before this line, so myPane briefly holds a standalone GraphPane.
        ' Curves must go onto the control's own pane, or they are never drawn.
        myPane = zedGraph.GraphPane
        myPane.XAxis.Title.Text = "Time in days"
        myPane.YAxis.Title.Text = "Residues"


        Me.TopMost = False

        'init pgrid
        ToolBox.initPGrid(PGrid, New Font("Courier new", 12))

        'init dialog size 
        btnShrink.Text = "Details"
        Me.Height = 230

    End Sub

#End Region
    Public myPane As New GraphPane


    ''' <summary>
    ''' get data from file and convert it string array
    ''' </summary>
    ''' <returns>string array with data from file</returns>
    ''' <remarks></remarks>
    Public Function getDataFromFile() As String()
        'Open a residuedata file with dialog

        Dim ofd As New OpenFileDialog
        With ofd
            .Reset()
            .InitialDirectory = MasterPath
            .AddExtension = True
            .DefaultExt = "txt"
            .Multiselect = False
            .Title = "Select Residue data file"
            .Filter = "Plain text file (*.txt)|*.txt"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.tsStatus.Text = "Data file : '" & .FileName & "'"
                ' The file name is stored before reading, so it is set even if ReadAllLines then
                ' fails.
                Me.ResidueData.FileName = .FileName
            Else
                Me.tsStatus.Text = "File open dialog canceled by user"
                Return Nothing

            End If
        End With


        'return file content as string array
        Try
            Return IO.File.ReadAllLines(Me.ResidueData.FileName)

        Catch ex As Exception
            Me.tsStatus.Text = "Error : " & ex.Message
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' load residuedata from file
    ''' </summary>
    ''' <remarks></remarks>
    Public Function loadResidueData() As Boolean

        'get data in array
        Me.ResidueData.FileArray = getDataFromFile()

        ' On cancel or read error, FileArray has already been overwritten with Nothing. The parsed
        ' compartments from the previous load stay as they were.
        If IsNothing(Me.ResidueData.FileArray) Then
            Return False
        Else

            Try
                'data available, process it 
                Dim previousData = Me.ResidueData.CompartmentResidueData
                processData(Me.ResidueData.FileArray)
                ' processData keeps the previous compartments when it stops early, e.g. when the
                ' user declines the NA fill, so that counts as a failed load.
                If Me.ResidueData.CompartmentResidueData Is previousData Then Throw New Exception
            Catch ex As Exception
                Me.tsStatus.Text = "Error during parse process data!!!"
                Return False
            End Try


            'enable controls
            Me.txtNameFromFile.Enabled = True
            Me.txtNameFromFile.Visible = True

            Me.mtbCompartmentName.Enabled = True
            Me.mtbCompartmentName.Visible = True

            Me.cbxPathwayPosition.Enabled = True
            Me.cbxPathwayPosition.Visible = True

            Me.Label1.Visible = True
            Me.Label1.Enabled = True
            Me.Label2.Visible = True
            Me.Label2.Enabled = True
            Me.Label3.Visible = True
            Me.Label3.Enabled = True
            Me.Label5.Visible = True
            Me.Label5.Enabled = True

            'init qheelbar
            With Me.hsbNextPrevCompartment
                .Visible = True
                .Enabled = True
                .Minimum = 0
                ' Maximum is Count - 1 and the designer sets LargeChange to 1. A scrollbar's
                ' reachable value is Maximum - LargeChange + 1, so with 3 compartments the values
                ' 0, 1 and 2 can all be reached.
                .Maximum = Me.ResidueData.CompartmentResidueData.Count - 1
                .Value = 0
            End With

            ' Kept equal to the scrollbar value set just above; applyData2Graph indexes with
            ' CompCounter.
            CompCounter = 0

            'apply bck to graph
            applyData2Graph()

            'show in properties grid THIS IS WAY FUCKING SLOW!
            showInPGrid()

            Return True
        End If

    End Function

    Public Sub applyData2Graph()
        ' CompCounter must be a valid index into CompartmentResidueData. It comes from the
        ' scrollbar, whose range is set in loadResidueData.
        Dim CDR As ResidueData.CompartmentResidueData = Me.ResidueData.CompartmentResidueData(CompCounter)

        Dim Unit As String = ""


        'init grapg
        With myPane
            .Title.Text = CDR.CompartmentName
            .Legend.IsVisible = False

            ' Only the current compartment's curve is shown. Without Clear, each scroll would
            ' stack another curve on the pane.
            .CurveList.Clear()

            'GetPointsList  ----> datapointlist change without graph has to be resfreshed
            Dim myCurve As LineItem = .AddCurve("DataGraph", CDR.ZEDGraphPointList, Color.Black)

            With myCurve.Symbol
                .Size = 7
                .Type = SymbolType.Circle
            End With
            ' Points are drawn as markers only, with no connecting line.
            myCurve.Line.IsVisible = False

        End With

        'set new data Source
        Me.txtNameFromFile.Text = CDR.NameFromFile
        Me.mtbCompartmentName.Text = CDR.CompartmentName

        'set binding
        With Me.mtbCompartmentName.DataBindings
            ' The name box is filled above and read when a position is chosen, so no binding is kept.
            .Clear()
        End With

        ' AxisChange recalculates the axis ranges for the new points. Without it, the previous
        ' compartment's scale would remain.
        zedGraph.AxisChange()

        Refresh()


    End Sub
    ''' <summary>
    ''' Process the datafile
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub processData(ByVal FileArray() As String)

        'Vars
        Dim CCompartmentNames() As String = New String() {}
        Dim CDataArray() As String = New String() {}
        Dim TempArray() As String = New String() {}
        Dim InputDateTime As Double = 0


        Dim ListTimePoints As New List(Of Decimal)
        Dim ListAllDataRows As New List(Of String())
        Dim ListRow As New List(Of String)
        Dim ListCompartments As New List(Of ResidueData.CompartmentResidueData)

        'inactivate main form
        frmStart.Main.TopMost = False

        '1.-------------------------
        'get all comment line from array
        Console.WriteLine("parse data :" & ResidueData.FileName)
        ' Without ReturnComments this returns the rows that are not comments, so CDataArray
        ' holds the header and data rows. The first remaining row is taken as the header.
        CDataArray = filterSourceArray(ResidueData.CommentString, FileArray)
        ' The same rows, split the other way: every row containing an indicator is stored in the
        ' project settings as the comments.
        My.Forms.frmStart.Main.MySettings.ProjectSettings.Comments = filterSourceArray(ResidueData.CommentString, FileArray, True)
        Console.WriteLine("array with " & CDataArray?.Length & " rows")

        If IsNothing(CDataArray) Then
            Exit Sub
        Else
            Console.WriteLine("Header :" & CDataArray.First)

            '2----------------------
            'check for compartments
            CCompartmentNames = checkHeader(CDataArray.First, ResidueData.ValueDelimiter.ToCharArray)

            Console.WriteLine("Compartments : " & CCompartmentNames.Length)

            'delete 1 row
            CDataArray = Filter(Source:=CDataArray, Match:=CDataArray.First, Include:=False, compare:=CompareMethod.Text)


            '3 -----------------------
            'processer 
            '
            'init new dataGridView
            Me.dgvOvervievResidues.Columns.Clear()
            ' Column 0 is Time, and compartment columns follow in header order. Grid column index
            ' is therefore compartment index + 1.
            Me.dgvOvervievResidues.Columns.Add("Time", "Time")

            For Each ComparmentText As String In CCompartmentNames
                Console.WriteLine("Compartemnt :" & ComparmentText)

                'add compartmentstructure;login of compartment naming and residue datafiles
                ListCompartments.Add(New ResidueData.CompartmentResidueData(ComparmentText))
                'add to dataGridView
                Me.dgvOvervievResidues.Columns.Add(ComparmentText, ComparmentText)

                'init columnwidthpropertys for dgv
                With Me.dgvOvervievResidues.Columns(Me.dgvOvervievResidues.Columns.Count - 1)
                    ' Only the column whose name equals the last header entry fills the remaining
                    ' width. Under Option Compare Text, an earlier name that matches it ignoring
                    ' case would fill too.
                    If ComparmentText = CCompartmentNames.Last Then
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    Else
                        .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    End If
                End With
            Next


            For Each StringRow As String In CDataArray
                'each row individual
                Console.WriteLine("Row : " & StringRow)

                If StringRow = "" Then


                Else
                    'get values from each row
                    'REALY CHEESY
                    TempArray = StringRow.Split(New String() {Me.ResidueData.ValueDelimiter}, StringSplitOptions.RemoveEmptyEntries)

                    'check if all values are in line
                    If TempArray.Length < CCompartmentNames.Length + 1 Then
                        'complete line with 'NA'

                        'fill array with NA 
                        TempArray = StringRow.Split(New String() {Me.ResidueData.ValueDelimiter}, StringSplitOptions.None)
                        'IDIOT PROOF

                        If MsgBox("Data is incomplete" & vbCrLf & "Header" & vbTab & ": Time" & vbTab & Join(CCompartmentNames, Me.ResidueData.ValueDelimiter) & vbCrLf & "Data" & vbTab & ": " & Join(TempArray, Me.ResidueData.ValueDelimiter) & vbCrLf & vbCrLf & "Fill with 'NA'?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            ' This opens the data file with its associated program so the user can
                            ' correct it, then abandons the parse.
                            Process.Start(ResidueData.FileName)
                            Exit Sub

                        Else


                            ' After splitting with StringSplitOptions.None, each empty field
                            ' between delimiters becomes "NA". With a comma delimiter, "2,,5"
                            ' becomes {"2","NA","5"}. A row that simply has fewer delimiters is
                            ' padded to the header's columns first.
                            If TempArray.Length < CCompartmentNames.Length + 1 Then ReDim Preserve TempArray(CCompartmentNames.Length)
                            For Index As Integer = 0 To TempArray.Count - 1
                                If TempArray(Index) = "" Then
                                    TempArray(Index) = "NA"
                                End If
                            Next

                            If MsgBox("Data is filled like this" & vbCrLf & "Header" & vbTab & ": Time" & vbTab & Join(CCompartmentNames, Me.ResidueData.ValueDelimiter) & vbCrLf & "Data" & vbTab & ": " & Join(TempArray, Me.ResidueData.ValueDelimiter) & vbCrLf, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                                'process with warning

                                Process.Start(ResidueData.FileName)
                                Exit Sub

                            Else
                                'Dialog ok ,go on
                            End If
                        End If
                    End If

                    'time -------------------------------
                    'save first item of row as time point
                    'error proof /sort
                    Try
                        ' Times are parsed with the current culture and must never decrease. Equal
                        ' neighbours such as 0, 7, 7, 14 are accepted, while 0, 14, 7 stops at 7.
                        ListTimePoints.Add(Decimal.Parse(Trim(TempArray.First)))

                        If ListTimePoints.Count > 1 Then
                            If ListTimePoints(ListTimePoints.Count - 1) < ListTimePoints(ListTimePoints.Count - 2) Then

                                MsgBox("Residue data MUST be sorted by sampling time!!" & vbCrLf & StringRow, MsgBoxStyle.Critical, "Residue data error")
                                Process.Start(ResidueData.FileName)
                                Exit Sub
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox("Can't parse time '" & TempArray.First & "'", MsgBoxStyle.Critical)

                        Process.Start(ResidueData.FileName)
                        Exit Sub
                    End Try

                    ' The grid shows the parsed Decimal time, not the raw text from the file.
                    ListRow.Add(ListTimePoints.Last)

                    'residues
                    For Index As Integer = 1 To TempArray.Length - 1
                        ' Field Index goes to the compartment in header position Index - 1,
                        ' because field 0 is the time. A row with more fields than header columns
                        ' throws here, and loadResidueData reports a parse error.
                        ListCompartments(Index - 1).Add(ListTimePoints.Last, Trim(TempArray(Index)), "1")
                        ListRow.Add(TempArray(Index))
                    Next

                    'create new row
                    ListAllDataRows.Add(ListRow.ToArray)
                    ListRow.Clear()

                End If

            Next


            For CC As Integer = 0 To ListCompartments.Count - 1
                ' LRC pairs the compartment's LRC-th stored value with the LRC-th time. Each
                ' compartment must therefore have received a value in every data row.
                For LRC As Integer = 0 To ListTimePoints.Count - 1
                    'creat datapoints

                    Try
                        ' "NA" values are not plotted but keep their place in ResidueData, so the
                        ' index alignment with ListTimePoints is preserved.
                        If ListCompartments(CC).ResidueData(LRC) = "NA" Then
                            'resid value NA
                            Console.WriteLine("Can't display point : " & ListTimePoints(LRC) & " / " & ListCompartments(CC).ResidueData(LRC))
                            Continue For
                        Else

                            InputDateTime = Double.Parse(ListCompartments(CC).ResidueData(LRC))

                            ' A value of exactly -1 is treated as unparseable and goes to the same
                            ' error path as text that Double.Parse rejects.
                            If InputDateTime = -1 Then
                                'throw new exception 
                                Throw New Exception
                            Else


                                'add point to datapointlist
                                ListCompartments(CC).ZEDGraphPointList.Add(ListTimePoints(LRC), InputDateTime)

                            End If

                        End If
                    Catch ex As Exception

                        Console.WriteLine("Can't display point : " & ListTimePoints(LRC) & " / " & ListCompartments(CC).ResidueData(LRC))
                        MsgBox("Can't display point : " & ListTimePoints(LRC) & " / " & ListCompartments(CC).ResidueData(LRC), MsgBoxStyle.Critical)
                        Process.Start(ResidueData.FileName)
                        Exit Sub

                    End Try

                Next
            Next


            'apply data to dgv
            For Index As Integer = 0 To ListAllDataRows.Count - 1
                Me.dgvOvervievResidues.Rows.Add(ListAllDataRows(Index))
            Next


            ' The compartment list is replaced only after every row and point has passed. Any
            ' earlier exit keeps the previously loaded compartments.
            Me.ResidueData.CompartmentResidueData = ListCompartments
        End If

    End Sub
    Public Sub showInPGrid()

        ' Clearing before re-adding keeps a reload from listing each property twice. Categories
        ' are named by NameFromFile, so compartments with the same name share a category.
        PGrid.Item.Clear()

        For Index = 0 To Me.ResidueData.CompartmentResidueData.Count - 1
            With ResidueData
                ToolBox.AddProperty2PGrid(.CompartmentResidueData(Index),
                                        "ScriptOut",
                                        PGrid, _
                                        "Residue Data for " & .CompartmentResidueData(Index).NameFromFile, _
                                        "R-Script", _
                                        "R.Scrip equivalent" & vbCrLf & "of residue data input", _
                                        True, _
                                        True, _
                                        True)
                ToolBox.AddProperty2PGrid(.CompartmentResidueData(Index),
                                        "Weights",
                                        PGrid, _
                                        "Residue Data for " & .CompartmentResidueData(Index).NameFromFile, _
                                        "Weights", _
                                        "Edit weights (invers,grouped or " & vbCrLf & "each point individual", _
                                        True, _
                                        False, _
                                        True)
                ToolBox.AddProperty2PGrid(.CompartmentResidueData(Index), _
                                       "GroupWeights", _
                                       PGrid, _
                                       "Residue Data for " & .CompartmentResidueData(Index).NameFromFile, _
                                       "Group weights", _
                                       "Set one weight for " & vbCrLf & "all data points", _
                                       True, _
                                        False, _
                                       True)
                ToolBox.AddProperty2PGrid(.CompartmentResidueData(Index),
                                        "InverseWeights",
                                        PGrid, _
                                        "Residue Data for " & .CompartmentResidueData(Index).NameFromFile, _
                                        "Inverse weights", _
                                        "Set all weights to " & vbCrLf & " 1 / residue data", _
                                        True, _
                                        False, _
                                        True)

            End With
        Next

        Me.PGrid.CollapseAllGridItems()
        Me.PGrid.Refresh()

    End Sub


    ''' <summary>
    ''' Filter the comments out of arry (and return)
    ''' </summary>
    ''' <param name="CommentIndicators">ComentIndicators delimited by "|",   like "#|0|!|*|%|//"</param>
    ''' <param name="DataArray"></param>
    ''' <param name="ReturnComments">Set true to return comments BUT as array!!! so need list to add string()</param>
    ''' <returns>String() data array or commments string() array  or null</returns>
    ''' <remarks></remarks>
    Public Function filterSourceArray(ByVal CommentIndicators As String, ByVal DataArray() As String, Optional ByVal ReturnComments As Boolean = False) As String()

        ' An empty file yields Nothing, not an empty array.
        If DataArray.Length = 0 Then
            Return Nothing
        End If

        'copy needed to work with variable arrays
        Dim SourceArray As String() = DataArray
        Dim TempArray As String() = New String() {}
        Dim ResidueList As New List(Of String)


        ' Empty entries are dropped, so "#||%" yields two indicators. An indicator string with no
        ' entries makes the function return Nothing, even in data mode.
        Dim SingleCommentIndicators As String() = CommentIndicators.Split(New Char() {"|"}, StringSplitOptions.RemoveEmptyEntries)

        If SingleCommentIndicators.Count = 0 Then
            Return Nothing
        Else
            ' Filter keeps or drops rows that contain the indicator anywhere, not only at the
            ' start, and ignores case. In comment mode, a row is collected by the first indicator
            ' it contains and removed before later indicators run, so it is never returned twice.
            For Each CTS As String In SingleCommentIndicators

                If ReturnComments Then
                    'get comment rows (start with CTS) and add to data List
                    DataArray = Filter(Source:=SourceArray, Match:=CTS, Include:=True, compare:=CompareMethod.Text)

                    'add to global list
                    ResidueList.AddRange(DataArray)

                    'create new array without commentrows (only data)
                    SourceArray = Filter(Source:=SourceArray, Match:=CTS, Include:=False, compare:=CompareMethod.Text)
                Else

                    'get only data  (start with CTS) 
                    SourceArray = Filter(Source:=SourceArray, Match:=CTS, Include:=False, compare:=CompareMethod.Text)

                End If

            Next

            If ReturnComments Then
                'return list of comments as array
                Return ResidueList.ToArray
            Else
                'return array without commentrows
                Return SourceArray
            End If

        End If

    End Function

    ''' <summary>
    ''' extract compartment names
    ''' </summary>
    ''' <param name="HeaderRow"></param>
    ''' <param name="Separator"></param>
    ''' <returns>string array with compartmentnames</returns>
    ''' <remarks></remarks>
    Private Function checkHeader(ByVal HeaderRow As String, ByVal Separator() As Char) As String()

        Dim RTStringList As New List(Of String)
        'parse header rows (remove empty entrys)
        RTStringList.AddRange(HeaderRow.Split(Separator, StringSplitOptions.RemoveEmptyEntries))

        'error proof for arry created?
        If RTStringList.Count = 0 Then
            ' Exceptions thrown in checkHeader propagate through processData to the Catch in
            ' loadResidueData.
            MsgBox("Can't parse header row" & vbCrLf & HeaderRow & vbCrLf & "Wrong value separator? (" & Me.ResidueData.ValueDelimiter & ")", MsgBoxStyle.Critical)
            Throw New Exception
        End If

        'test if time in first column 1D 0D -> integer
        If Not (RTStringList(0).ToLower Like "time" OrElse RTStringList(0).ToLower Like "t") Then 'still ugly
            ' The first header field is accepted as time without asking only when it is exactly
            ' "time" or "t", in any case. Answering No throws, which ends the load in
            ' loadResidueData with a parse error.
            If MsgBox("Time data in first row ? (" & RTStringList(0) & ")", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                MsgBox("Wrong data format, 1st row must be 'Time'!", MsgBoxStyle.Critical)
                Throw New Exception
            End If
        End If

        'Remove time from compartment list
        RTStringList.RemoveAt(0)
        'return 
        Return RTStringList.ToArray


    End Function

    Private Sub cbxPathwayPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxPathwayPosition.SelectedIndexChanged
        Dim pos As KinGUIIControls.KinGUIIControls.ePosition = Nothing

        Dim Compartment As New KinGUIIControls.KinGUIICompartment
        Dim DisConnectedCompartment As New KinGUIIControls.KinGUIICompartment

        ' The combo items A0 to D3 are parsed by name, so they must match ePosition member names
        ' exactly.
        pos = CType([Enum].Parse(GetType(KinGUIIControls.KinGUIIControls.ePosition), Me.cbxPathwayPosition.SelectedItem.ToString), KinGUIIControls.KinGUIIControls.ePosition)

        Console.WriteLine()
        Console.WriteLine("Pathway position " & pos.ToString)
        Console.WriteLine("Residue No       " & Me.CompCounter.ToString & "/" & Me.hsbNextPrevCompartment.Value.ToString)
        Console.WriteLine("Residue Filename " & Me.ResidueData.CompartmentResidueData(CompCounter).NameFromFile)

        'REMOVE RESIDUEDATA FROM COMP

        For Each ctl As Control In frmStart.Main.Controls
            ' This first pass clears every compartment that already holds this file column,
            ' matched by NameFromFile, so one column is attached to at most one position. The
            ' connecting pass below must run after it. Otherwise, choosing the same position again
            ' would clear the data just attached.
            If TypeOf ctl Is KinGUIIControls.KinGUIICompartment Then
                DisConnectedCompartment = CType(ctl, KinGUIIControls.KinGUIICompartment)
                If DisConnectedCompartment.CompartmentResidueData.NameFromFile = Me.ResidueData.CompartmentResidueData(CompCounter).NameFromFile Then

                    'disconnect old ocmpartment

                    With DisConnectedCompartment
                        Console.WriteLine("Compartment '" & DisConnectedCompartment.PathwayPosition.ToString & "' disconnected to residue data '" & DisConnectedCompartment.CompartmentResidueData.NameFromFile & "/" & DisConnectedCompartment.CompartmentName & "' ; try!")
                        .CompartmentName = ""
                        .CompartmentResidueData.NameFromFile = ""

                        'ask if disconnected it rekevant 
                        If .Connected AndAlso .PathwayPosition <> pos Then
                            'COMPARTMENT IS IN PATHWYAY 

                            'enable/reset backcolor of button
                            .BackColor = Color.Red
                            ' Red marks a connected compartment at another position that has just
                            ' lost its data.
                            MessageBox.Show("Compartent '" & DisConnectedCompartment.PathwayPosition.ToString & "' lost residue data connection " & vbCrLf & "Please disconnect in pathway", "Disconnect Compartment", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        ' This branch is reached when the chosen position is the one already
                        ' holding data from this file column.
                        ElseIf .Connected AndAlso .CompartmentResidueData.ResidueData.Length <> 0 Then
                            'compartment has already imported datas

                            MessageBox.Show("Compartent '" & DisConnectedCompartment.PathwayPosition.ToString & "' gets new residue data connection " & vbCrLf & "Do " & New String(" ", 1) & "** NOT **" & New String(" ", 1) & "mix datasets from different trials", "Please reset data connection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        Else
                            'not connected
                            .BackColor = Color.WhiteSmoke

                        End If

                        'creat empty residuedata
                        .CompartmentResidueData = New KinGUIIControls.CompartmentResidueData


                        Console.WriteLine("Disconnect OK!")


                    End With
                    'end connected
                End If
                'end disconnect old

            End If
        Next

        For Each ctl As Control In frmStart.Main.Controls
            'APPLAY DATA FROM FORM TO COMPATMENT

            If TypeOf ctl Is KinGUIIControls.KinGUIICompartment Then
                Compartment = CType(ctl, KinGUIIControls.KinGUIICompartment)
                'get right compartment
                If Compartment.PathwayPosition = pos Then


                    'Coompartment has already a datafile connected
                    ' selecte position is already connected !

                    With Compartment.CompartmentResidueData
                        ' Apply data

                        .NameFromFile = Me.ResidueData.CompartmentResidueData(CompCounter).NameFromFile
                        .TimePoints = Me.ResidueData.CompartmentResidueData(CompCounter).TimePoints
                        .ResidueData = Me.ResidueData.CompartmentResidueData(CompCounter).ResidueData
                        .Weights = Me.ResidueData.CompartmentResidueData(CompCounter).Weights
                        .ScriptOut = Me.ResidueData.CompartmentResidueData(CompCounter).ScriptOut

                    End With

                    With Compartment
                        'change compartment name
                        .CompartmentName = Me.mtbCompartmentName.Text

                        'disable k2 if compartment is source ( better say no k2)
                        If Not .PathwayPosition = 0 Then
                            ' Every position whose enum value is not 0 gets M0 fixed to "0" in all
                            ' four kinetic models. Only position 0 keeps its M0 settings.
                            .Kinetic.SFO.M0.Fixed = True
                            .Kinetic.SFO.M0.InitialValue = "0"

                            .Kinetic.DFOP.M0.Fixed = True
                            .Kinetic.DFOP.M0.InitialValue = "0"

                            .Kinetic.FOMC.M0.Fixed = True
                            .Kinetic.FOMC.M0.InitialValue = "0"


                            .Kinetic.HS.M0.Fixed = True
                            .Kinetic.HS.M0.InitialValue = "0"

                        Else
                            'comp is source ? YOU SHOULD NEVER CONNECT A RESDUE DATA FILE TO THE SOURCE COMPARTMENT, RDF ARE ALLWAYS SINKS

                        End If


                        If Not .Connected Then
                            ' Pink marks a compartment that has data attached but is not
                            ' connected. btnResetPathWay turns only Pink back to WhiteSmoke, so
                            ' Red stays.
                            .BackColor = Color.Pink
                        End If

                        Console.WriteLine("Compartment '" & .PathwayPosition.ToString & "' connected to residue data '" & .CompartmentResidueData.NameFromFile & "/" & .CompartmentName & "'")
                    End With
                End If

            End If
        Next

        Console.WriteLine()
    End Sub

    ''' <summary>
    ''' This rebuilds each compartment's data from the loaded file by NameFromFile. Compartments
    ''' whose Text is "Sink" or whose NameFromFile is empty are skipped.
    ''' </summary>
    Public Sub ReassignResidueData()
        Dim Position As String = ""


        Dim Compartment As New KinGUIIControls.KinGUIICompartment
        Dim Found As Boolean = False

        For Each ctl As Control In frmStart.Main.Controls
            If TypeOf ctl Is KinGUIIControls.KinGUIICompartment Then
                Compartment = CType(ctl, KinGUIIControls.KinGUIICompartment)
                If Compartment.Text = "Sink" OrElse Compartment.CompartmentResidueData.NameFromFile = "" Then

                Else
                    Dim RDF As KinGUIIControls.CompartmentResidueData = Compartment.CompartmentResidueData
                    Dim TimePointList As New List(Of Decimal)
                    Dim ResidueDataList As New List(Of String)

                    'find nameformfile in datasource if not found exit code
                    For Each RDF2 As ResidueData.CompartmentResidueData In Me.ResidueData.CompartmentResidueData
                        Position = RDF.NameFromFile
                        If RDF.NameFromFile = RDF2.NameFromFile Then
                            ' Found DA TA realy display some MESSAGE
                            Console.WriteLine("new connection for " & RDF.NameFromFile)


                            'redefine points // residuedata.add(datapoint) would cause invers order, (last datapoint would be first, you have to sort! so easiest way is to pick allways firt element in ordered datasetset, clear and create from clear IS NEWLY...
                            Compartment.CompartmentResidueData = New KinGUIIControls.CompartmentResidueData
                            Compartment.CompartmentResidueData.NameFromFile = RDF2.NameFromFile

                            'remove old points // residuedata.add(datapoint) would cause invers order, (last datapoint would be first, you have to sort! so easiest way is to pick allways firt element in ordered datasetset, clear and create from clear IS NEWLY...
                            Compartment.CompartmentResidueData.ZEDGraphPointList = RDF2.ZEDGraphPointList

                            'IF NO POINTS future it faster, you have so map every time (pointlist is property and serialized with datafile)
                            Compartment.CompartmentResidueData.TimePoints = New Decimal() {}
                            Compartment.CompartmentResidueData.ResidueData = New String() {}
                            Compartment.CompartmentResidueData.Weights = New String() {}


                            ' redefine tp
                            TimePointList.Clear()
                            ' The arrays are copied through lists, because ToArray creates a new
                            ' array. Later changes to this form's arrays do not reach the
                            ' compartment.
                            TimePointList.AddRange(RDF2.TimePoints)
                            Compartment.CompartmentResidueData.TimePoints = TimePointList.ToArray

                            'redefine rd
                            ResidueDataList.Clear()
                            ResidueDataList.AddRange(RDF2.ResidueData)
                            Compartment.CompartmentResidueData.ResidueData = ResidueDataList.ToArray

                            'redefine ws
                            ResidueDataList.Clear()
                            ResidueDataList.AddRange(RDF2.Weights)
                            Compartment.CompartmentResidueData.Weights = ResidueDataList.ToArray

                            ResidueDataList.Clear()
                            ResidueDataList.AddRange(RDF2.ScriptOut)
                            Compartment.CompartmentResidueData.ScriptOut = ResidueDataList.ToArray


                            Found = True
                            ' When several loaded columns share a NameFromFile, the first one
                            ' wins.
                            Exit For


                        End If
                        ' if not found
                    Next

                    If Not Found Then
                        ' The compartment keeps its data, and the others are still reassigned.
                        MsgBox("Cant find dataset for " & RDF.NameFromFile, MsgBoxStyle.Exclamation)
                    Else
                        ' Found is reset for the next compartment, since it is declared once
                        ' outside the loop.
                        Found = False
                    End If
                End If

            End If
        Next

        Console.WriteLine()
    End Sub

    Private Sub hsbNextPrevCompartment_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbNextPrevCompartment.Scroll
        Me.CompCounter = Me.hsbNextPrevCompartment.Value
        applyData2Graph()
        ' Clearing the text stops the previous compartment's pathway position from showing for the
        ' newly selected one.
        cbxPathwayPosition.Text = ""
        Me.Refresh()
    End Sub

    Private Sub nudOpacity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudOpacity.ValueChanged
        ' The designer sets the minimum to 30 and leaves the maximum at 100, so Opacity ranges
        ' from 0.3 to 1.0. For example, 75 gives 0.75.
        Me.Opacity = Me.nudOpacity.Value / 100
    End Sub

    Private Sub cbxTopMost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxTopMost.CheckedChanged
        Me.TopMost = Me.cbxTopMost.Checked
    End Sub

    Private Sub btnShrink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShrink.Click


        ' The button text holds the state. 230 matches the MinimumSize height and 800 shows the
        ' grids.
        If btnShrink.Text = "Overview" Then
            btnShrink.Text = "Details"
            Me.Height = 230

        Else
            btnShrink.Text = "Overview"
            Me.Height = 800

        End If
    End Sub

    Private Sub btnShowGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowGraph.Click


        If btnShowGraph.Text = "Show graph" Then

            btnShowGraph.Text = "Hide graph"

            Me.zedGraph.Enabled = True
            Me.zedGraph.Visible = True

            'resize 
            Me.zedGraph.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            ' With the left-side controls anchored only top and left, the width changes do not
            ' stretch them. The graph is anchored left here, so it does not grow in the step to
            ' 750.
            Me.txtNameFromFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.SplitContainer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.mtbCompartmentName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.Width = 750

            'resize 
            Me.zedGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
            ' With the graph now anchored on all sides, the step from 750 to 1200 widens only the
            ' graph, by 450 pixels from its designer width of 0.
            Me.Width = 1200

        Else
            'minimize 
            Me.zedGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)

            btnShowGraph.Text = "Show graph"

            Me.Width = 650

            Me.zedGraph.Enabled = False
            Me.zedGraph.Visible = False

            Me.txtNameFromFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.SplitContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
            Me.mtbCompartmentName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        End If


    End Sub

    Private Sub frmResidueData_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' This toggles like a click and does not force a size. A collapsed form becomes 800
            ' high and an expanded one becomes 230.
            btnShrink_Click(Me, Nothing)
        Catch ex As Exception

        End Try


        'safe ResidueDataProperty to MainForm
        frmStart.Main.MyResidueData = Me.ResidueData

        'Bring MainForm to Front
        frmStart.Main.TopMost = True
        ' Setting TopMost briefly brings the main form to the front without leaving it topmost.
        frmStart.Main.Focus()
        frmStart.Main.TopMost = False
        ' Under Mono a modal dialog that is hidden instead of closed leaves the board disabled.
        frmStart.Main.Enabled = True

        'reset from to 
        Me.Visible = False

        ' The close is cancelled at the end of this handler, so the form is only hidden. Its
        ' ResidueData survives for the next Show.
        If Me.ResidueData.FileName <> "" Then frmPathWay.tsStatusLabel.Text = "Residue data from '" & Me.ResidueData.FileName & "'"

        'external Exit 
        e.Cancel = True


    End Sub

    ''' <summary>
    ''' This resets every compartment on the main form, not only those holding data from this file.
    ''' </summary>
    Private Sub btnResetPathWay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetPathWay.Click
        'IMPORTANT TO RESET ALL 

        Dim Compartment As New KinGUIIControls.KinGUIICompartment

        Console.WriteLine()

        For Each ctl As Control In frmStart.Main.Controls
            If TypeOf ctl Is KinGUIIControls.KinGUIICompartment Then
                Compartment = CType(ctl, KinGUIIControls.KinGUIICompartment)

                With Compartment

                    Try
                        If .CompartmentResidueData.NameFromFile <> "" Then
                            Console.WriteLine("Disconnect residuedata for '" & .CompartmentResidueData.NameFromFile & "/" & .CompartmentName & "' from position '" & .PathwayPosition.ToString & "'")

                        End If
                    Catch ex As Exception

                    End Try

                    'remove residue data
                    .CompartmentResidueData = New KinGUIIControls.CompartmentResidueData
                    'remove compartment name
                    .CompartmentResidueData.NameFromFile = ""
                    .CompartmentName = ""

                    'set background to normal/gray/unconnected for pink == ex connected
                    If .BackColor = Color.Pink Then .BackColor = Color.WhiteSmoke

                End With
            End If
        Next
        Console.WriteLine()

    End Sub

    Private Sub PGrid_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PGrid.PropertyValueChanged
        ' Edits in the grid are not pushed to the compartments. They apply only after the position
        ' is chosen again or ReassignResidueData runs.
        MsgBox("Residue data changed for '" & e.ChangedItem.Parent.Label & "'" & vbCrLf & "please reassign to pathway poistion", MsgBoxStyle.Exclamation)
        PGrid.Refresh()
    End Sub

    Private Sub mtbCompartmentName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mtbCompartmentName.KeyPress


        Select Case e.KeyChar
            ' KeyPress only sees typed keys, not pasted text, so pasted input is cleaned only by
            ' the TextChanged handler. Backspace must stay in this list, or the user could not
            ' delete characters.
            Case "a"c To "z"c, "A"c To "Z"c, "0"c To "9"c, ControlChars.Back

                'KEYOK
            Case Else
                MsgBox("Just chars and numbers in Compartment name !", MsgBoxStyle.Exclamation)
                e.Handled = True

        End Select
    End Sub

    Private Sub mtbCompartmentName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbCompartmentName.TextChanged
        'set valid string for input dataname
        Dim TextBoxDataPrevValue As String = ""
        ' Each assignment to Text inside this handler raises TextChanged again, and the nested
        ' call cleans the text fully before this one continues. For example, typing past ten
        ' digits gives "1234567890", the "A" prefix makes "A1234567890", and the nested pass cuts
        ' it back to "A123456789". The result is at most 10 characters and never starts with a
        ' digit.
        ' An empty box has nothing to clean. Replace returns Nothing for it, which Mono, unlike
        ' .NET, takes as a new text, so this handler would call itself without end.
        If mtbCompartmentName.Text = "" Then Exit Sub
        mtbCompartmentName.Text = Replace(mtbCompartmentName.Text, " ", "") 'remove whitespaces
        mtbCompartmentName.Text = Replace(mtbCompartmentName.Text, "\", "")
        If mtbCompartmentName.Text.Length > 10 Then 'to long
            TextBoxDataPrevValue = mtbCompartmentName.Text
            mtbCompartmentName.Text = TextBoxDataPrevValue.Substring(0, 10)
        End If

        'remove numbers as start
        For TTD As Integer = 0 To 9
            ' A leading digit gets an "A" prefix, and the nested TextChanged call trims the result
            ' back to 10 characters.
            If mtbCompartmentName.Text.StartsWith(TTD.ToString) Then mtbCompartmentName.Text = "A" & mtbCompartmentName.Text : Exit For
        Next

        mtbCompartmentName.Text = Trim(mtbCompartmentName.Text)

    End Sub
End Class
