' Builds and fills the viewer form's two ZedGraph charts (fit and residuals) from kinetic result
' text, and assembles the detailed text report. Construction runs init, which binds the panes to
' the chart controls, loads titles from settings and sets the window caption; the constructors
' then hide or show appendix tabs and menu items based on the machine name.
' getPredictedAndResidualPoints must run before getCalcGraph: it fills tscbxShowCompounds in
' compound order, and getCalcGraph checks its column headers against that order and indexes its
' predicted curves by it. getdetailedOUT stitches the output of six section builders into one list
' of lines. Option Compare Text makes = comparisons of strings case-insensitive, but it does not
' affect String methods such as StartsWith.
Option Compare Text

Imports System.Deployment.Application
Imports System.ComponentModel
Imports System.Globalization


Partial Public Class frmKinGUIIResultViewer
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' init replaces both panes with the chart controls' own GraphPane objects, so these initial
    ''' instances are never drawn.
    ''' </summary>
    Public myPaneFit As New ZedGraph.GraphPane()
    Public myPaneResidue As New ZedGraph.GraphPane()
    Public GraphListFit As New List(Of ZedGraph.PointPairList)
    ''' <summary>
    ''' The observed, predicted and residual lists hold one PointPairList per compound, appended in
    ''' the order compounds enter tscbxShowCompounds, so index i in each list and in the combo box
    ''' refers to the same compound.
    ''' </summary>
    Public GraphListObservedPoints As New List(Of ZedGraph.PointPairList)
    Public GraphListPredictedCurve As New List(Of ZedGraph.PointPairList)
    Public GraphListResidualPoints As New List(Of ZedGraph.PointPairList)


    Public isNetworkDeployed As Boolean = False
    Public Secondary As Boolean = False
    ''' <summary>
    ''' The machine name is upper-cased before the comparison but this prefix is not, so it only
    ''' matches while it is written in upper case.
    ''' </summary>
    Public AppendixHostPrefix As String = "LABHOST"

#Region "Properties"
    ''' <summary>
    ''' The attributes only govern how a PropertyGrid shows these four properties; each property
    ''' passes straight through to its backing field.
    ''' </summary>
    <Description("OutputFilename as string"), Category("OutputFilename"), DisplayName("OutputFilename"), [ReadOnly](False), Browsable(True)> _
    Public Property OutputFilename() As String
        Get
            Return m_OutputFilename
        End Get
        Set(ByVal Value As String)
            m_OutputFilename = Value
        End Set
    End Property


    <Description("GraphDataFileName as string"), Category("GraphDataFileName"), DisplayName("GraphDataFileName"), [ReadOnly](False), Browsable(True)> _
    Public Property GraphDataFileName() As String
        Get
            Return m_GraphDataFileName
        End Get
        Set(ByVal Value As String)
            m_GraphDataFileName = Value
        End Set
    End Property

    <Description("OutputFile as String()"), Category("OutputFile"), DisplayName("OutputFile"), [ReadOnly](False), Browsable(True)> _
    Public Property OutputFile() As String()
        Get
            Return m_OutputFile
        End Get
        Set(ByVal Value As String())
            m_OutputFile = Value
        End Set
    End Property

    <Description("GraphDataFile as string"), Category("GraphDataFile"), DisplayName("GraphDataFile"), [ReadOnly](False), Browsable(True)> _
    Public Property GraphDataFile() As String()
        Get
            Return m_GraphDataFile
        End Get
        Set(ByVal Value As String())
            m_GraphDataFile = Value
        End Set
    End Property
#End Region


    Dim Parameters() As String = {"k", "f", "k1", "k2", "g", "alpha", "beta", "tb"}
    Dim ParamNames As New List(Of String)
    Dim MaxLen As Integer = 21
    Dim ParameterRow As String = ""
    Dim SFOLine As Integer = 0
    Public stdOut As New List(Of String)

    Public Sub New()
        InitializeComponent()
        ' Fixing the culture to en-US makes the Double.Parse calls in this class read "." as the
        ' decimal separator on any machine locale.
        Application.CurrentCulture = New CultureInfo("en-US")
        ' startshow is called again below, after the command-line arguments have been added to
        ' RFiles.
        init()

        ' Appendix tabs stay only on machines whose name starts with AppendixHostPrefix; ToUpper makes the
        ' prefix match case-insensitive.
        If Not Environment.MachineName.ToUpper.StartsWith(AppendixHostPrefix) Then
            For count As Integer = 0 To TabControl.TabPages.Count - 1
                ' StartsWith here is case-sensitive, because Option Compare Text does not affect
                ' String methods.
                If TabControl.TabPages(count).Text.StartsWith("App") Then
                    TabControl.TabPages.RemoveAt(count)
                End If
            Next
        End If

        If Not Environment.CommandLine = "" Then
            ' GetCommandLineArgs returns the program path first, and RemoveAt(0) drops it, leaving
            ' only the user-supplied arguments.
            RFiles.AddRange(Environment.GetCommandLineArgs())
            RFiles.RemoveAt(0)
        Else
            RFiles = Nothing
        End If

        If Not RFiles.Count = 0 Then
            Me.startshow()
        End If

        Try
            ' Any exception from Appendix is discarded, so a failing appendix step never stops the
            ' form from opening.
            Appendix(Me)
        Catch ex As Exception

        End Try

        Me.Refresh()
    End Sub

    Public Sub New(ByVal CMDRFILES As List(Of String), ByVal Secondary As Boolean)
        InitializeComponent()

        If Not Environment.MachineName.ToUpper.StartsWith(AppendixHostPrefix) Then
            ' Unlike the parameterless constructor, this removes only the last tab page and does
            ' not check its caption.
            TabControl.TabPages.RemoveAt(TabControl.TabPages.Count - 1)
        End If

        init()

        ' A Nothing argument keeps the existing RFiles list instead of replacing it.
        If Not IsNothing(CMDRFILES) Then
            RFiles = CMDRFILES
        End If

        ' Me. is required because the parameter of the same name shadows the field.
        Me.Secondary = Secondary

        Try
            Appendix(Me)
        Catch ex As Exception

        End Try

        Me.Refresh()
    End Sub

    Public Sub init()

        ' From here on both pane fields refer to the panes the controls draw, so curves added to
        ' them appear on screen.
        myPaneFit = Me.zedPlot.GraphPane
        myPaneResidue = Me.zedResidues.GraphPane


        myPaneFit.Title.Text = My.Settings.FitTitle
        txtFitTitle.Text = My.Settings.FitTitle
        myPaneFit.Legend.IsVisible = False
        myPaneFit.YAxis.Title.Text = My.Settings.FitYAxis
        txtFitYAxis.Text = My.Settings.FitYAxis
        myPaneFit.XAxis.Title.Text = My.Settings.FitXAxis
        txtFitXAxis.Text = My.Settings.FitXAxis
        myPaneFit.CurveList.Clear()

        myPaneResidue.Title.Text = My.Settings.ResidueTitle
        txtResidualsTitle.Text = My.Settings.ResidueTitle
        myPaneResidue.Legend.IsVisible = False
        myPaneResidue.YAxis.Title.Text = My.Settings.ResidueYAxis
        txtResidualsYAxis.Text = My.Settings.ResidueYAxis
        myPaneResidue.XAxis.Title.Text = My.Settings.ResidueXAxis
        txtResidualsXAxis.Text = My.Settings.ResidueXAxis
        tsmiStdAppendix.Checked = My.Settings.AppendixStd

        myPaneResidue.CurveList.Clear()
        zedPlot.AxisChange()       'scale Axis
        zedResidues.AxisChange()


        If My.Application.IsNetworkDeployed Then
            ' For ClickOnce installs the caption shows the deployment version instead of the
            ' assembly version; CObj makes the Deployment access late-bound.
            VersionNumber = CObj(My.Application).Deployment.CurrentVersion.ToString & " (Network Deployed)"
            isNetworkDeployed = True
        Else
            VersionNumber = My.Application.Info.Version.ToString
            isNetworkDeployed = False
        End If

        If Environment.MachineName.ToUpper.StartsWith(AppendixHostPrefix) Then
            SaveAppendixToolStripMenuItem.Visible = True
            tsmiStdAppendix.Visible = True
        End If

        Me.Text = "KinGUI Viewer v" & VersionNumber

        If Not RFiles.Count = 0 Then
            Me.startshow()
        End If
    End Sub

   
    ''' <summary>
    ''' Groups the rows after the "Data:" line by compound. For each compound it adds a hidden
    ''' observed curve to the fit and overview panes and a hidden residual curve to the residual
    ''' pane. Nothing here clears the lists or panes, so a repeated call appends after earlier
    ''' entries.
    ''' </summary>
    Public Sub getPredictedAndResidualPoints(ByVal OutputFile As String())
        Dim OBSDATA As New List(Of String) ' source container
        Dim count As Integer = 0

        Dim currentCompound As String = ""

        Dim Components() As String = {}
        Dim tempArray() As String = {}
        Dim compound As String = ""
        Dim OBSDATApercompound As New List(Of String)
        Dim nextOBSDATA As New List(Of String)
        Dim line As String

        '=====================================================================
        ' Observed and calculated data
        '---------------------------------------------------------------------
        If Not OutputFile.Contains("Data:") Then
            ' Reached when no line equals "Data:" exactly; this array Contains check is
            ' case-sensitive, unlike the = loop below.
            MsgBox("No Data to display found", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        OBSDATA.AddRange(OutputFile)
        Do While Not OBSDATA.First = "Data:"
            OBSDATA.RemoveAt(0)
        Loop
        ' Removes the "Data:" line and the line right after it, so the first remaining line is the
        ' first data row.
        OBSDATA.RemoveAt(0)
        OBSDATA.RemoveAt(0)

        currentCompound = OBSDATA.First

        ' Each pass takes the compound in the first row's second whitespace-separated token and
        ' moves all rows of that compound out. Because that first row always leaves, the loop
        ' ends. Every row needs at least two tokens, or Split(...)(1) throws outside any Try.
        Do While Not OBSDATA.Count = 0
            line = OBSDATA.First
            Components = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

            currentCompound = Components(1)
            OBSDATApercompound.Clear()
            nextOBSDATA.Clear()
            For Each lineD As String In OBSDATA
                ' Under Option Compare Text this = ignores case, so "Parent" and "parent" fall
                ' into the same group.
                If Trim(lineD.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(1)) = Trim(currentCompound) Then
                    OBSDATApercompound.Add(lineD)
                Else
                    nextOBSDATA.Add(lineD)
                End If
            Next

            Components = OBSDATApercompound.ToArray

            GraphListObservedPoints.Add(New ZedGraph.PointPairList)
            GraphListResidualPoints.Add(New ZedGraph.PointPairList)

            For Each line In Components
                tempArray = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                compound = tempArray(1)

                Try
                    ' Column 0 is x, column 2 is the observed value and the last column is the
                    ' residual. Tokens "0 parent 100.0 98.5 1.5" add (0, 100.0) as observed and
                    ' (0, 1.5) as residual. A parse failure skips the rest of that row, so a bad
                    ' last column still leaves its observed point.
                    GraphListObservedPoints.Last.Add(Double.Parse(tempArray.First), Double.Parse(tempArray(2)))
                    GraphListResidualPoints.Last.Add(Double.Parse(tempArray.First), Double.Parse(tempArray.Last))
                Catch ex As Exception

                End Try
            Next

            ' This compound's combo index equals the index of its lists, which getCalcGraph relies
            ' on.
            tscbxShowCompounds.Items.Add(compound)

            'draw GraphListObservedPoints 
            With myPaneFit.AddCurve(compound, GraphListObservedPoints.Last, Color.Black)
                With .Symbol
                    .Size = 7
                    .Type = ZedGraph.SymbolType.Circle
                End With
                .Line.IsVisible = False
                ' All curves start hidden; only the first compound's curves are made visible after
                ' the loop.
                .IsVisible = False
            End With

            With My.Forms.frmOverview.myPaneOverview.AddCurve(compound, GraphListObservedPoints.Last, Color.Black)
                With .Symbol
                    .Size = 10
                    .Type = ZedGraph.SymbolType.XCross
                End With
                .Line.IsVisible = False
                .IsVisible = False
            End With

            'draw GraphListResidualPoints 
            With myPaneResidue.AddCurve(compound, GraphListResidualPoints.Last, Color.Black)
                With .Symbol
                    .Size = 7
                    .Type = ZedGraph.SymbolType.Circle
                End With
                .Line.IsVisible = False
                .IsVisible = False
            End With

            OBSDATA.Clear()
            OBSDATA.AddRange(nextOBSDATA.ToArray)
        Loop


        ' Because init cleared the panes, the first curve in each is the first compound's observed
        ' or residual curve.
        myPaneFit.CurveList.First.IsVisible = True
        myPaneResidue.CurveList.First.IsVisible = True
        tscbxShowCompounds.Text = myPaneFit.CurveList.First.Label.Text
        zedPlot.AxisChange()       'scale Axis
        zedPlot.Refresh()

        zedResidues.AxisChange()
        zedResidues.Refresh()

    End Sub

    ''' <summary>
    ''' Reads a tab-separated predicted-curve file whose header is "time" followed by compound
    ''' names. It fills one predicted list per compound and adds a hidden, line-only curve labelled
    ''' "GR" plus the compound name to the fit pane.
    ''' </summary>
    Public Sub getCalcGraph(ByVal GraphFile As String())
        Dim tempArray() As String = {}
        Dim GraphData As New List(Of String)
        Dim count As Integer = 0
        Dim LineArray() As String = {}
        Dim compound As String = ""
        Dim time_D As Double = 0
        Dim components As Double = 0
        Dim value As String = ""

        If Not GraphFile.First.StartsWith("""time""") Then
            MsgBox("Error in *.kgg file", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' A header such as "time"<tab>"parent"<tab>"met" yields the names parent and met once
        ' "time" and all quotes are stripped.
        compound = Replace(Replace(GraphFile.First, """time""", ""), """", "")
        LineArray = compound.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

        For count = 0 To LineArray.Length - 1
            ' Names must match the combo items position by position, ignoring case. A mismatch
            ' only shows a message and adds no list for that column, which shifts the indices of
            ' later columns.
            If Not LineArray(count) = tscbxShowCompounds.Items(count).ToString Then
                MsgBox("Major error in *.kgg file", MsgBoxStyle.Critical)
            Else
                GraphListPredictedCurve.Add(New ZedGraph.PointPairList)
            End If
        Next

        GraphData.AddRange(GraphFile)
        GraphData.RemoveAt(0)

        LineArray = GraphData.First.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
        compound = LineArray(1)

        LineArray = GraphData.ToArray

        For Each line_value As String In LineArray
            tempArray = line_value.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' Data rows have one more leading column than the header: column 0 is skipped, column
            ' 1 (quotes removed) is the time, and columns 2 onward go to compounds 0, 1 and so on.
            ' The row "1"<tab>0.5<tab>98.2<tab>1.3 gives compound 0 the point (0.5, 98.2) and
            ' compound 1 the point (0.5, 1.3).
            time_D = Double.Parse(Replace(tempArray(1), """", ""))
            For count = 2 To tempArray.Length - 1
                components = Double.Parse(tempArray(count))
                GraphListPredictedCurve.Item(count - 2).Add(time_D, components)
            Next
        Next

        For count = 0 To tscbxShowCompounds.Items.Count - 1
             ' Combo item i is paired with GraphListPredictedCurve(i).
             With myPaneFit.AddCurve("GR" & tscbxShowCompounds.Items(count).ToString, GraphListPredictedCurve.Item(count), System.Drawing.Color.Black)
                .Symbol.Type = ZedGraph.SymbolType.None
                .Line.IsVisible = True
                .IsVisible = False
            End With
        Next

        ' CurveList.Item(String) finds a curve by its label, so the "GR" prefix keeps predicted
        ' curves apart from observed curves named after the same compound.
        myPaneFit.CurveList.Item("GR" & tscbxShowCompounds.Items(0).ToString).IsVisible = True
        zedPlot.AxisChange()       'scale Axis
        zedPlot.Refresh()

        zedResidues.AxisChange()
        zedResidues.Refresh()
    End Sub

    Public MCMC As Boolean = False
    Public paramwocorr As New List(Of String)
    Public RFiles As New List(Of String)
    Public KineticComp As String = ""
    Public Header As New List(Of String)

    ''' <summary>
    ''' Returns the given header lines and a banner, followed by sections for initial values, chi²
    ''' error, parameter estimates, DT50, additional statistics and measured versus predicted, in
    ''' that fixed order. The Header parameter shadows the Header field.
    ''' </summary>
    Public Function getdetailedOUT(ByVal Outputfile() As String, ByVal Header As String()) As List(Of String)
        Dim OUTFILE As New List(Of String)
        Dim ParamEst As New List(Of String)
        Dim Chi2Err As New List(Of String)
        Dim InitVal As New List(Of String)

        Dim currString As String = ""
        Dim compound As String = ""
        Dim paramValues() As String = {}
        Dim line As String = ""


        With OUTFILE
            .AddRange(Header)
            .Add("")
            .Add("# =================================")
            .Add("# Results of the kinetic evaluation")
            .Add("# =================================")
            .Add("")
            ' stdOut receives only the header and banner added so far, before any section; each
            ' call appends to it without clearing it.
            stdOut.AddRange(OUTFILE)
            ' eingabe der einzelnen tabellen je nach setup
            Try
                ' Each section sits in its own Try, so a failing builder shows a message and
                ' leaves out its section while later sections are still added.
                .AddRange(getDetailedOUT_InitialValues(Outputfile))
            Catch ex As Exception
                MsgBox("Error in 'InitialValues'" & vbCrLf & ex.Message)
            End Try

            'Chi2
            Try
                .AddRange(getDetailedOUT_Chi2ErrorEst(Outputfile))
            Catch ex As Exception
                MsgBox("Error in 'Chi2ErrorEst'" & vbCrLf & ex.Message)
            End Try

            'ParamEst
            Try
                .AddRange(getDetailedOUT_ParamEst(Outputfile))
            Catch ex As Exception
                MsgBox("Error in 'ParamEst'" & vbCrLf & ex.Message)
            End Try

            'DT50
            Try
                .AddRange(getDetailedOUT_DT50(Outputfile))
            Catch ex As Exception
                MsgBox("Error in 'DT50'" & vbCrLf & ex.Message)
            End Try

            'Addiotonal Statistics
            Try
                .AddRange(getDetailedOUT_AddStat(Outputfile))
            Catch ex As Exception
                MsgBox("Error in 'AddStat'" & vbCrLf & ex.Message)
            End Try

            '===================================================================
            'Measured vs predicted Values
            Try
                .AddRange(getDetailedOUT_MeasVSPred(Outputfile))
            Catch ex As Exception
                MsgBox("Error in 'MeasVSPred'" & vbCrLf & ex.Message)
            End Try
        End With

        Return OUTFILE
    End Function
End Class
