' Implements a result-viewer window that plots concentration against time on a ZedGraph pane and
' lets the user filter curves by compartment, restyle them and rearrange the split layout. The
' constructor fixes the culture, titles and axes, then empties the curve list, so curves must be
' added later through the public pane field before filtering or styling does anything. The
' SymbolSize and LineWith properties push their stored values onto every curve currently in the
' pane, and toolbar text handlers feed those properties.
Imports ZedGraph
Imports System.Globalization


Public Class frmOverview

    ''' <summary>
    ''' GraphPane
    ''' </summary>
    ''' <remarks></remarks>
    Public myPaneOverview As New GraphPane


    ''' <summary>
    ''' SymbolSize for Graphsymbols viewed in the application
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SymbolSize As Integer = 7

    ''' <summary>
    ''' LineWith for Graphlines viewed in the application
    ''' </summary>
    ''' <remarks></remarks>
    Private m_LineWith As Integer = 3

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Set before any parsing, so Integer.Parse in the toolbar handlers reads text with en-US
        ' rules.
        Application.CurrentCulture = New CultureInfo("en-US")

        ' Die resultierende Anwendung wie folgt anzeigen.
        Me.Text = "KinGUII Viewer v" & My.Application.Info.Version.ToString
        ' From here on, changes to this field show up directly on the zedOverview control.
        myPaneOverview = zedOverview.GraphPane
        myPaneOverview.Title.Text = "Measured & predicted vs. Time"
        myPaneOverview.Legend.IsVisible = False
        myPaneOverview.YAxis.Title.Text = "Concentration"
        myPaneOverview.XAxis.Title.Text = "Time"
        myPaneOverview.CurveList.Clear()


        'See only, if application is on the developer machine
        If System.Environment.MachineName.ToUpper.StartsWith("DEVHOST01") Then
            SaveAppendixToolStripMenuItem.Visible = True
        End If
        ' Recomputes axis ranges from the now empty curve list so the first paint has consistent
        ' scales.
        myPaneOverview.AxisChange()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Shows only curves whose label contains the selected compartment text and adds that text as a
    ''' second title line.
    ''' </summary>
    Private Sub tmcbxShowCompounds_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscmbCompartment.SelectedIndexChanged

        Dim Compartment As String = ""

        Dim intcounter As Integer
        Dim CompName As String = ""

        ' make invisible every compound
        Try
            ' All curves are hidden first, so if reading the selection throws below, the graph
            ' ends up empty.
            For Each c As ZedGraph.CurveItem In myPaneOverview.CurveList
                c.IsVisible = False
            Next

            ' If nothing is selected, SelectedItem is Nothing, ToString throws, and the empty
            ' Catch leaves every curve hidden.
            Compartment = tscmbCompartment.SelectedItem.ToString

            ' make visible the compound
            For intcounter = 0 To myPaneOverview.CurveList.Count - 1

                CompName = myPaneOverview.CurveList(intcounter).Label.Text
                ' Plain case-sensitive substring test: with compartment "Soil", labels "Soil
                ' parent" and "Topsoil" both contain it, but "soil" does not.
                If CompName.Contains(Compartment) Then
                    myPaneOverview.CurveList.Item(intcounter).IsVisible = True
                Else
                    myPaneOverview.CurveList.Item(intcounter).IsVisible = False
                End If
            Next
            myPaneOverview.Title.Text = "Measured & predicted vs. Time" & vbCrLf & Me.tscmbCompartment.Text
        Catch ex As Exception

        End Try
        ' Runs even after a caught exception, so axes rescale to whatever curves remain visible.
        Me.zedOverview.AxisChange()
        Me.zedOverview.Refresh()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides the second curve; with fewer than two curves the index throws and nothing here
        ' catches it.
        Me.myPaneOverview.CurveList(1).IsVisible = False
        myPaneOverview.AxisChange()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Get or set the value of SymbolSize:
    ''' a type integer
    ''' </summary>
    ''' <value>Size of SymbolSize</value>
    ''' <remarks></remarks>
    <System.ComponentModel.DisplayName("SymbolSize")> _
   <System.ComponentModel.Description("SymbolSize as integer")> _
   <System.ComponentModel.Category("SymbolSize")> _
   <System.ComponentModel.ReadOnly(False)> _
   <System.ComponentModel.Browsable(True)> _
   Public Property SymbolSize() As Integer
        Get
            Return m_SymbolSize
        End Get
        Set(ByVal value As Integer)
            ' Every curve in the pane must be a LineItem, otherwise the cast raises
            ' InvalidCastException.
            m_SymbolSize = value
            For Each t As LineItem In myPaneOverview.CurveList
                t.Symbol.Size = m_SymbolSize
            Next

            Dim li As LineItem
            For intcounter As Integer = 0 To myPaneOverview.CurveList.Count - 1
                li = CType(myPaneOverview.CurveList.Item(intcounter), LineItem)
                li.Symbol.Size = m_SymbolSize
            Next

        End Set
    End Property

    ''' <summary>
    ''' Get or set the value of LineWith:
    ''' a type integer
    ''' </summary>
    ''' <value>Size of LineWith</value>
    ''' <remarks></remarks>
    <System.ComponentModel.DisplayName("LineWith")> _
   <System.ComponentModel.Description("LineWith as Integer")> _
   <System.ComponentModel.ReadOnly(False)> _
   <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("LineWith")> Public Property LineWith() As Integer
        Get
            Return m_LineWith
        End Get
        Set(ByVal value As Integer)
            m_LineWith = value
            Dim li As LineItem
            ' The For Each casts each CurveItem to LineItem, so any other curve type throws here.
            For Each li In myPaneOverview.CurveList
                li.Line.Width = m_LineWith
            Next
        End Set
    End Property

    ''' <summary>
    ''' End stops the process at once, so FormClosing and FormClosed handlers do not run.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub GraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphToolStripMenuItem.Click
        ' Collapsing one panel gives the other the whole client area; orientation is left
        ' unchanged.
        Me.SplitContainer1.Panel1Collapsed = False
        Me.SplitContainer1.Panel2Collapsed = True
    End Sub

    Private Sub DataOverviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataOverviewToolStripMenuItem.Click
        Me.SplitContainer1.Panel1Collapsed = True
        Me.SplitContainer1.Panel2Collapsed = False
    End Sub

    Private Sub HorizontalSplitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalSplitToolStripMenuItem.Click
        Me.SplitContainer1.Panel1Collapsed = False
        Me.SplitContainer1.Panel2Collapsed = False
        ' Horizontal orientation stacks the panels top and bottom.
        Me.SplitContainer1.Orientation = Orientation.Horizontal
    End Sub

    Private Sub VerticalSplitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalSplitToolStripMenuItem.Click
        Me.SplitContainer1.Panel1Collapsed = False
        Me.SplitContainer1.Panel2Collapsed = False
        Me.SplitContainer1.Orientation = Orientation.Vertical
    End Sub

    Private Sub BothToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BothToolStripMenuItem.Click
        Me.SplitContainer1.Panel1Collapsed = False
        Me.SplitContainer1.Panel2Collapsed = False
    End Sub

    Private Sub tsLineWith_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsLineWith.TextChanged
        Try
            ' Fires on every keystroke; empty or non-numeric text throws and is ignored, leaving
            ' the previous width.
            Me.LineWith = Integer.Parse(Me.tsLineWith.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsSymbolSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSymbolSize.Click
        Try
            ' Reads the box only when it is clicked, not as text changes; unparsable text is
            ' ignored and the old size kept.
            Me.SymbolSize = Integer.Parse(Me.tsSymbolSize.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SaveAppendixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAppendixToolStripMenuItem.Click
        Dim SFD As New SaveFileDialog
        With SFD
            .Title = "Save Appendix rtf to file"
            .CheckPathExists = True
            .DefaultExt = ".rtf"
            .Filter = "Rich text file (*.rtf)|*.rtf"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Writes the box content as RTF, then opens the file with whatever program the
                ' system associates with .rtf.
                rtbAppendix.SaveFile(.FileName, RichTextBoxStreamType.RichText)
                Process.Start(.FileName)
            End If
        End With
    End Sub

End Class
