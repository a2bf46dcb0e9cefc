Imports Xunit
Imports System.Reflection
Imports KinGUIIControls
Imports Pos = KinGUIIControls.KinGUIIControls.ePosition

Public Class PathWayTests

    ''' <summary>
    ''' These flags find protected instance methods such as OnLoad and OnClick.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' A pathway board set up as when it is shown, without showing it.
    ''' </summary>
    Friend Shared Function NewBoard() As Global.KinGUII.frmPathWay
        Dim board As New Global.KinGUII.frmPathWay
        ' OnLoad is protected, so it is invoked by reflection. This raises the board's Load
        ' handlers while the board is never made visible.
        GetType(Form).GetMethod("OnLoad", Hidden).Invoke(board, {EventArgs.Empty})
        Return board
    End Function

    Private Shared Function ArrowOf(board As Form, parent As Pos, metabolite As Pos) As KinGUIIArrow
        ' First throws when no arrow joins that pair of positions.
        Return board.Controls.OfType(Of KinGUIIArrow).First(Function(a) a.ParentPosition = parent AndAlso a.MetabolitePosition = metabolite)
    End Function

    Friend Shared Sub Click(c As Control)
        ' Raises the control's Click handlers without any mouse input.
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs act on the form of type T once it is visible, from a timer that ticks inside the
    ''' modal loop that shows it, as a user acting in that form would. If it has not shown after
    ''' ten seconds, every open form (a message box in its place too) is closed, so the test fails
    ''' instead of waiting.
    ''' </summary>
    Friend Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        ' A Windows Forms timer ticks only while a message loop runs, and the modal loop of the
        ' awaited form supplies one. Each tick is 100 ms, so 100 ticks make the ten seconds.
        Dim timer As New Timer With {.Interval = 100}
        Dim ticks As Integer = 0
        AddHandler timer.Tick, Sub()
                                   ' Only a visible form of T counts. A created but hidden one is
                                   ' passed over until it shows.
                                   Dim shown = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                                   ticks += 1
                                   If shown Is Nothing AndAlso ticks < 100 Then Exit Sub
                                   ' The timer is disposed before act runs, so act runs once, and
                                   ' a modal loop that act itself opens does not fire it again.
                                   timer.Dispose()
                                   If shown IsNot Nothing Then
                                       act(shown)
                                   Else
                                       ' ToList copies the forms first, because closing a form
                                       ' removes it from OpenForms during the loop.
                                       For Each f In Application.OpenForms.Cast(Of Form).ToList
                                           f.Close()
                                       Next
                                   End If
                               End Sub
        ' Call this before the step that opens the form, since that step blocks until the form
        ' closes.
        timer.Start()
    End Sub

    ''' <summary>
    ''' Answers the next file or folder dialog as a user would: types fileName and presses Open,
    ''' or presses Cancel when fileName is Nothing.
    ''' </summary>
    Friend Shared Sub AnswerDialog(fileName As String)
        ' With T as Form, the first visible open form is taken, so the dialog must be the only
        ' visible form; a board from NewBoard is never shown. First throws when there is no
        ' editable combo box or no button with the expected text.
        WhenShown(Of Form)(Sub(dlg)
                               If fileName IsNot Nothing Then dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                               dlg.Controls.OfType(Of Button).First(Function(b) b.Text = If(fileName Is Nothing, "Cancel", "Open")).PerformClick()
                           End Sub)
    End Sub

    Friend Shared Function Cmp(board As Global.KinGUII.frmPathWay, pos As Pos) As KinGUIICompartment
        Return board.MyKinGUIIControls.getKinGUIICompartment(board, pos)
    End Function

    <Fact>
    Public Sub ClickingAnArrowStepsThroughItsStates()
        Using board = NewBoard()
            Dim a0 = Cmp(board, Pos.A0), a1 = Cmp(board, Pos.A1)
            ' A1 is first made a parent of A2, so A1 keeps a metabolite of its own throughout. Its
            ' list later reads A0, A2, and it stays connected when the A0 arrow is cleared.
            Click(ArrowOf(board, Pos.A1, Pos.A2))
            Dim arrow = ArrowOf(board, Pos.A0, Pos.A1)
            Assert.Equal(KinGUIIArrow.eState.NotConnected, arrow.State)

            ' Each click moves the arrow one state on: NotConnected, ParentToMetabolite,
            ' MetaboliteToParent, BothDirections, then NotConnected again. The compartments' lists
            ' follow each step.
            Click(arrow)
            Assert.Equal(KinGUIIArrow.eState.ParentToMetabolite, arrow.State)
            Assert.Equal({"A1"}, a0.Comp_Metabolites)
            Assert.Equal({"A0"}, a1.Comp_Parents)
            Assert.True(a0.Connected)
            Assert.Equal(Color.Black, arrow.ArrowColor)

            Click(arrow)
            ' Reversed, A1 moves from A0's metabolites to its parents, and A0 is added ahead of A2
            ' in A1's metabolites.
            Assert.Equal(KinGUIIArrow.eState.MetaboliteToParent, arrow.State)
            Assert.Equal(Arrow.eArrowDirection.DownLeft_to_UpRight, arrow.Direction)
            Assert.Empty(a0.Comp_Metabolites)
            Assert.Equal({"A1"}, a0.Comp_Parents)
            Assert.Equal({"A0", "A2"}, a1.Comp_Metabolites)

            Click(arrow)
            ' Both directions are recorded in the lists as parent to metabolite only, while a
            ' double arrow is drawn.
            Assert.Equal(KinGUIIArrow.eState.BothDirections, arrow.State)
            Assert.True(arrow.DoubleArrow)
            Assert.Equal({"A1"}, a0.Comp_Metabolites)
            Assert.Equal({"A0"}, a1.Comp_Parents)

            Click(arrow)
            Assert.Equal(KinGUIIArrow.eState.NotConnected, arrow.State)
            Assert.Equal(Color.Gray, arrow.ArrowColor)
            Assert.False(a0.Connected)
            Assert.True(a1.Connected)
            Assert.Equal({"A2"}, a1.Comp_Metabolites)
        End Using
    End Sub

    <Fact>
    Public Sub ASinkArrowFallsBackToNotConnected()
        Using board = NewBoard()
            Dim arrow = ArrowOf(board, Pos.A0, Pos.Sink)
            ' A sink arrow has one connected state, so the second click goes straight back to
            ' NotConnected.
            Click(arrow)
            Assert.Equal({"Sink"}, Cmp(board, Pos.A0).Comp_Metabolites)
            Click(arrow)
            Assert.Equal(KinGUIIArrow.eState.NotConnected, arrow.State)
            Assert.Empty(Cmp(board, Pos.A0).Comp_Metabolites)
        End Using
    End Sub

    <Fact>
    Public Sub ViewSwitchesBetweenUsedAndAllCompartments()
        Using board = NewBoard()
            ' After A0 to B1 is linked, the first switch shows the used compartments only, and its
            ' text then names the other view.
            Click(ArrowOf(board, Pos.A0, Pos.B1))
            Dim switch = board.tsmiSwitchView
            switch.PerformClick()
            Assert.Equal("All compartments", switch.Text)
            Assert.True(Cmp(board, Pos.B1).Enabled)
            Assert.False(Cmp(board, Pos.C2).Enabled)
            Assert.False(ArrowOf(board, Pos.A0, Pos.A1).Enabled)
            switch.PerformClick()
            Assert.Equal("Used compartments only", switch.Text)
            Assert.True(Cmp(board, Pos.C2).Enabled)
            Assert.True(ArrowOf(board, Pos.A0, Pos.A1).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AModelFileThatFailsToLoadKeepsTheSettings()
        Dim file = IO.Path.GetTempFileName & ".xml"
        ' The root element is never closed, so the file cannot be read as XML.
        IO.File.WriteAllText(file, "<KinGUIIXMLInfo>")
        Using board = NewBoard()
            board.MySettings.ProjectSettings.TrialName = "Kept"
            ' The answer is armed before the menu click, which opens the file dialog modally.
            AnswerDialog(file)
            board.tsmiLoadKinGUIIModel.PerformClick()
            Assert.Equal(Color.Red, board.tsStatusLabel.ForeColor)
            ' The failure shows as red status text, and the project settings keep their earlier
            ' value.
            Assert.Equal("Kept", board.MySettings.ProjectSettings.TrialName)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub GetInitialValuesSkipsCompartmentsThatAreNotOnTheBoard()
        ' A result set of Parent and Met2, read into a board with Parent and Met1.
        Dim script = IO.Path.Combine(IO.Path.GetTempPath, "KinGUIIInitial_" & Guid.NewGuid.ToString("N") & ".r")
        ' The results file is placed beside the empty script, with the same base name and a .kgo
        ' extension. Renaming Met1 to Met2 gives a result for a compartment the board lacks.
        Dim results = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Results", "Trial1 NLLS SFO  Parent.kgo")
        IO.File.WriteAllText(script, "")
        IO.File.WriteAllText(IO.Path.ChangeExtension(script, "kgo"), IO.File.ReadAllText(results).Replace("Met1", "Met2"))
        Using board = NewBoard()
            Global.KinGUII.My.MyProject.Forms.frmStart.Main = board
            board.MyKinGUIIControls.loadKinGUIIControlsFromXML(board, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Model1.xml"))
            AnswerDialog(script)
            ' The parent's values still reach A0 (99.98 and 0.1001), even though the other result
            ' has no compartment on the board.
            board.tsmiGetInitialValues.PerformClick()
            Assert.Equal("99.98", Cmp(board, Pos.A0).Kinetic.SFO.M0.InitialValue)
            Assert.Equal("0.1001", Cmp(board, Pos.A0).Kinetic.SFO.RateConstant.InitialValue)
        End Using
        IO.File.Delete(script)
        IO.File.Delete(IO.Path.ChangeExtension(script, "kgo"))
    End Sub

End Class
