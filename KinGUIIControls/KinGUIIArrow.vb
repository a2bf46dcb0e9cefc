' Provides a form control, derived from Arrow, that links a parent compartment to a metabolite
' compartment in a pathway and moves through the connection states in eState on each click.
' Setting a position in the property grid finds the matching KinGUIICompartment among the parent
' form's controls. State, both positions and the base drawing direction all live in XML_Info, and
' State turns them into direction, head style and color. Each click runs one transition that edits
' both compartments' Comp_Parents and Comp_Metabolites lists and Connected flags, recolors them,
' logs to the console and then checks the whole form for more than one start point.
Option Compare Text
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports Kinetic
Public Class KinGUIIArrow
    Inherits Arrow

#Region "Declarations"
    ''' <summary>
    ''' Groups every custom property under one heading in the property grid.
    ''' </summary>
    Private Const Category As String = "_KinGUII_Arrow"

    ''' <summary>
    ''' A click moves ParentToMetabolite to MetaboliteToParent, then to BothDirections, then to
    ''' NotConnected, and back to ParentToMetabolite. A sink metabolite skips straight from
    ''' ParentToMetabolite to NotConnected.
    ''' </summary>
    Public Enum eState
        ParentToMetabolite
        MetaboliteToParent
        BothDirections
        NotConnected
    End Enum ' eState

    Public Sub New()
        ' Sets the culture for the current thread, so it affects everything running on that
        ' thread, not just this arrow.
        Application.CurrentCulture = New Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Every position, state and direction property reads and writes through this object, so it is
    ''' the single store for those values. It is hidden from the property grid.
    ''' </summary>
    <Browsable(False)> Public Property XML_Info() As ArrowXML_Info = New ArrowXML_Info


    <Browsable(True), DisplayName("Position Parent"),
     [ReadOnly](False), Category(Category),
     DefaultValue(ePosition.NotDefined),
     Description("Parent position in pathway" & vbNewLine & "A0-F5, Sink or 'Not Defined'")>
    Public Property ParentPosition() As ePosition
        Get
            Return XML_Info.ParentPosition
        End Get
        Set(ByVal value As ePosition)
            XML_Info.ParentPosition = value
            ' The cast throws when Parent is not a Form, and the setter then leaves after storing
            ' the position. A missing Parent casts to Nothing, which the next check handles.
            Dim FormParent As New Form ' [Arrow.Parent] als FormParent

            Try
                FormParent = CType(Parent, Form)
            Catch ex As Exception
                Exit Property
            End Try

            If IsNothing(FormParent) Then Exit Property

            Dim colControls = From control In FormParent.Controls.OfType(Of KinGUIICompartment)() _
                                  Where control.PathwayPosition = _
                                  XML_Info.ParentPosition _
                              Select control

            Try
                ' First throws when no compartment holds this position. The exception is
                ' swallowed, so ParentCompartment keeps its previous value.
                ParentCompartment = colControls.First()
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Starts as an unplaced compartment, so the click and color code never meets Nothing before a
    ''' position has been assigned.
    ''' </summary>
    <Category(Category), DisplayName("Compartment Parent")> Public Property ParentCompartment() As KinGUIICompartment = New KinGUIICompartment


    <Browsable(True), DisplayName("Position Metabolite"),
     [ReadOnly](False), Category(Category),
     DefaultValue(ePosition.NotDefined),
     Description("Metabolite position in pathway" & vbNewLine & "A0-F5, Sink or 'Not Defined'")>
    Public Property MetabolitePosition() As ePosition
        Get
            Return XML_Info.MetabolitePosition
        End Get
        Set(ByVal value As ePosition)
            XML_Info.MetabolitePosition = value
            Dim FormParent As New Form

            Try
                FormParent = CType(Parent, Form)
            Catch ex As Exception
                Exit Property
            End Try

            If IsNothing(FormParent) Then Exit Property

            Dim colControls As IEnumerable(Of KinGUIICompartment)

            ' Several sink compartments can share PathwayPosition Sink, so the one whose
            ' SinkParentPosition equals this arrow's ParentPosition is chosen. With parent A0 and
            ' metabolite Sink, the sink whose SinkParentPosition is A0 matches. For this reason
            ' ParentPosition must already be set.
            If MetabolitePosition = ePosition.Sink Then
                colControls = From control In FormParent.Controls.OfType(Of KinGUIICompartment)
                              Where control.SinkParentPosition = ParentPosition _
                                 AndAlso control.PathwayPosition = ePosition.Sink _
                              Select control
            Else
                colControls = From control In FormParent.Controls.OfType(Of KinGUIICompartment)
                              Where control.PathwayPosition = _
                                   XML_Info.MetabolitePosition _
                               Select control
            End If

            Try
                MetaboliteCompartment = colControls.First()
                ' Runs only when a match was found, because the lines it follows throw first when
                ' none exists.
                showConnections()
            Catch ex As Exception
            End Try
        End Set
    End Property

    <Category(Category), DisplayName("Compartment Metabolite")> Public Property MetaboliteCompartment() As KinGUIICompartment = New KinGUIICompartment

    <Category(Category), [ReadOnly](False), Browsable(True), DisplayName("Arrow state"),
     DefaultValue(eState.NotConnected),
     Description("Arrow state" & vbNewLine & "Par2Met, Met2Par, Both Directions or Not Connected")>
    Public Shadows Property State() As eState

        Get
            Return XML_Info.State
        End Get

        Set(ByVal eValue As eState)

            'IMPORTANT! THE ORDER MATTERS!
            XML_Info.State = eValue
            Select Case XML_Info.State

                Case eState.ParentToMetabolite
                    DoubleArrow = False
                    ArrowColor = Color.Black

                    ' Par2MetDirection is the stored forward direction. The MetaboliteToParent
                    ' case below draws its exact opposite.
                    Direction = XML_Info.Par2MetDirection

                Case eState.MetaboliteToParent
                    DoubleArrow = False

                    ArrowColor = Color.Black
                    '                parent2met reverse
                    Select Case XML_Info.Par2MetDirection

                        Case eArrowDirection.DownLeft_to_UpRight
                            'toREVERSE
                            Direction = eArrowDirection.UpRight_to_DownLeft

                        Case eArrowDirection.UpRight_to_DownLeft
                            'toSTANDARD
                            Direction = eArrowDirection.DownLeft_to_UpRight

                        Case eArrowDirection.UpLeft_to_DownRight
                            'toOUTLOOP
                            Direction = eArrowDirection.DownRight_to_UpLeft

                        Case eArrowDirection.DownRight_to_UpLeft
                            Direction = eArrowDirection.UpLeft_to_DownRight

                        Case eArrowDirection.MidLeft_to_MidRight
                            Direction = eArrowDirection.MidRight_to_MidLeft

                        Case eArrowDirection.MidRight_to_MidLeft
                            Direction = eArrowDirection.MidLeft_to_MidRight

                        Case eArrowDirection.UpMid_to_DownMid
                            Direction = eArrowDirection.DownMid_to_UpMid

                        Case eArrowDirection.DownMid_to_UpMid
                            Direction = eArrowDirection.UpMid_to_DownMid

                    End Select

                Case eState.BothDirections
                    ' The current Direction is kept, and the second head is added to it.
                    DoubleArrow = True
                    ArrowColor = Color.Black

                Case eState.NotConnected
                    ' Resets to the forward direction, so a later ParentToMetabolite starts from
                    ' the stored orientation.
                    Direction = Par2MetDirection
                    DoubleArrow = False
                    ArrowColor = Color.Gray

            End Select
            ' Forces a redraw so the new head style, color and direction appear at once.
            RaisePaintEvent(Me, Nothing)
        End Set
    End Property

    <[ReadOnly](False), Category(Category), DefaultValue(eArrowDirection.UpLeft_to_DownRight), Browsable(True), DisplayName("Par2Met Direction"), Description("Par2MetDirection" & vbNewLine & "std upleft to downright")>
    Public Overloads Property Par2MetDirection() As eArrowDirection
        Get
            Return XML_Info.Par2MetDirection
        End Get
        Set(ByVal eValue As eArrowDirection)
            ' Only the stored value changes. The drawn Direction follows it the next time State is
            ' set.
            XML_Info.Par2MetDirection = eValue
            RaisePaintEvent(Me, Nothing)
        End Set
    End Property
#End Region

#Region "Click, Usercontrol"

    ''' <summary>
    ''' Connected compartments get black text. They are orange when they have no metabolites, or
    ''' when the metabolite is a sink, and yellow otherwise. Unconnected ones get gray text on
    ''' WhiteSmoke, or on LightGray for a sink metabolite. For example, a connected parent with
    ''' Comp_Metabolites {"A1"} turns yellow.
    ''' </summary>
    Public Sub colorMetAndPar()
        If Not ParentCompartment.Connected Then
            ParentCompartment.BackColor = Color.WhiteSmoke
            ParentCompartment.ForeColor = Color.Gray
        Else
            ParentCompartment.ForeColor = Color.Black
            If ParentCompartment.Comp_Metabolites.Count = 0 Then
                ParentCompartment.BackColor = Color.Orange
            Else
                ParentCompartment.BackColor = Color.Yellow
            End If
        End If

        If Not MetaboliteCompartment.Connected Then
            If MetaboliteCompartment.PathwayPosition = ePosition.Sink Then
                MetaboliteCompartment.BackColor = Color.LightGray
            Else
                MetaboliteCompartment.BackColor = Color.WhiteSmoke
            End If
            MetaboliteCompartment.ForeColor = Color.Gray
        Else
            MetaboliteCompartment.ForeColor = Color.Black
            If MetaboliteCompartment.Comp_Metabolites.Count = 0 _
              Or MetaboliteCompartment.PathwayPosition = ePosition.Sink Then
                MetaboliteCompartment.BackColor = Color.Orange
            Else
                MetaboliteCompartment.BackColor = Color.Yellow
            End If
        End If
    End Sub


    Private Sub KinGUIIArrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        ' The transition runs first so that the coloring and logging below read the updated lists
        ' and Connected flags.
        Select Case State
            Case eState.ParentToMetabolite
                Par2Met_Met2Par()
            Case eState.MetaboliteToParent
                Met2Par_BothDirections()
            Case eState.BothDirections
                BothDirection_NotConnected()
            Case eState.NotConnected
                NotConnected_Par2Met()
        End Select

        colorMetAndPar()

        showStatus()
        showConnections()
        ' Its True/False result is not used here. The user only sees its message box.
        checkTwoStarts()

    End Sub

#End Region

#Region "State changs"


    ''' <summary>
    ''' Records the forward link as enum names, for example "A0" in the metabolite's Comp_Parents
    ''' and "A1" in the parent's Comp_Metabolites. Each entry is added only if it is not already
    ''' present, and both compartments are marked connected.
    ''' </summary>
    Private Sub NotConnected_Par2Met()
        Dim list As New List(Of String)

        If Not MetaboliteCompartment.Comp_Parents.Contains(ParentPosition.ToString) Then
            list.Clear()
            list.AddRange(MetaboliteCompartment.Comp_Parents)
            list.Add(ParentPosition.ToString)
            MetaboliteCompartment.Comp_Parents = list.ToArray
        End If

        If Not ParentCompartment.Comp_Metabolites.Contains(MetabolitePosition.ToString) Then

            list.Clear()
            list.AddRange(ParentCompartment.Comp_Metabolites)
            list.Add(MetabolitePosition.ToString)
            ParentCompartment.Comp_Metabolites = list.ToArray
        End If

        If Not ParentCompartment.Connected Then ParentCompartment.Connected = True
        If Not MetaboliteCompartment.Connected Then MetaboliteCompartment.Connected = True

        Me.ArrowColor = Color.Black

        Me.State = eState.ParentToMetabolite
    End Sub
    Private Sub Par2Met_Met2Par()
        Dim list As New List(Of String)

        ' A sink has no reverse direction, so the arrow goes straight to NotConnected and the
        ' forward link entries are removed.
        If MetaboliteCompartment.PathwayPosition = ePosition.Sink Then

            State = eState.NotConnected
            MetaboliteCompartment.Connected = False

            ParentCompartment.Comp_Metabolites = deletePositionCodeFromList(ParentCompartment.Comp_Metabolites, ePosition.Sink)
            MetaboliteCompartment.Comp_Parents = deletePositionCodeFromList(MetaboliteCompartment.Comp_Parents, ParentCompartment.PathwayPosition)
        Else
            ' Reverses the link. With A0 to A1, A0 leaves A1's parents, A0 is added to A1's
            ' metabolites, A1 is added to A0's parents, and A1 leaves A0's metabolites. The two
            ' additions happen only while both compartments are connected.
            MetaboliteCompartment.Comp_Parents = deletePositionCodeFromList(MetaboliteCompartment.Comp_Parents, ParentPosition)

            If Not MetaboliteCompartment.Comp_Metabolites.Contains(ParentPosition.ToString) _
              AndAlso MetaboliteCompartment.Connected AndAlso ParentCompartment.Connected Then
                list.Clear()
                list.AddRange(MetaboliteCompartment.Comp_Metabolites)
                list.Add(ParentPosition.ToString)
                MetaboliteCompartment.Comp_Metabolites = list.ToArray
            End If

            If Not ParentCompartment.Comp_Parents.Contains(MetabolitePosition.ToString) _
              AndAlso MetaboliteCompartment.Connected AndAlso ParentCompartment.Connected Then
                list.Clear()
                list.AddRange(ParentCompartment.Comp_Parents)
                list.Add(MetabolitePosition.ToString)
                ParentCompartment.Comp_Parents = list.ToArray
            End If

            ParentCompartment.Comp_Metabolites = deletePositionCodeFromList(ParentCompartment.Comp_Metabolites, MetabolitePosition)

            ' If either side is unconnected, no reverse entries were added above, so the arrow
            ' becomes NotConnected instead of MetaboliteToParent.
            If Not MetaboliteCompartment.Connected OrElse Not ParentCompartment.Connected Then

                State = eState.NotConnected
            Else
                Me.ArrowColor = Color.Black
                State = eState.MetaboliteToParent
            End If

        End If
    End Sub
    ''' <summary>
    ''' Re-adds the forward entries while keeping the reverse ones from MetaboliteToParent, so both
    ''' directions are recorded. Unlike NotConnected_Par2Met, it appends without a Contains check.
    ''' </summary>
    Private Sub Met2Par_BothDirections()
        Me.ArrowColor = Color.Black
        Dim list As New List(Of String)

        list.Clear()

        list.AddRange(MetaboliteCompartment.Comp_Parents)
        list.Add(ParentPosition.ToString)
        MetaboliteCompartment.Comp_Parents = list.ToArray

        list.Clear()
        list.AddRange(ParentCompartment.Comp_Metabolites)
        list.Add(MetabolitePosition.ToString)
        ParentCompartment.Comp_Metabolites = list.ToArray
        showStatus()
        Me.State = eState.BothDirections
    End Sub
    Private Sub BothDirection_NotConnected()
        ' Removes the forward and reverse entries between the two compartments in both lists.
        MetaboliteCompartment.Comp_Parents = deletePositionCodeFromList(MetaboliteCompartment.Comp_Parents, ParentPosition)

        ParentCompartment.Comp_Parents = deletePositionCodeFromList(ParentCompartment.Comp_Parents, MetabolitePosition)

        ParentCompartment.Comp_Metabolites = deletePositionCodeFromList(ParentCompartment.Comp_Metabolites, MetabolitePosition)
        MetaboliteCompartment.Comp_Metabolites = deletePositionCodeFromList(MetaboliteCompartment.Comp_Metabolites, ParentPosition)

        ' A compartment is disconnected only when it has no links left at all, so links from other
        ' arrows keep it connected.
        If MetaboliteCompartment.Comp_Parents.Count = 0 And MetaboliteCompartment.Comp_Metabolites.Count = 0 Then MetaboliteCompartment.Connected = False
        If ParentCompartment.Comp_Metabolites.Count = 0 And ParentCompartment.Comp_Parents.Count = 0 Then ParentCompartment.Connected = False

        Me.ArrowColor = Color.Gray
        Me.State = eState.NotConnected
    End Sub
#End Region

#Region "Helppers, Name, Checker"
    ''' <summary>
    ''' The debugger steps over this helper.
    ''' </summary>
    <DebuggerStepThrough()>
    Private Function deletePositionCodeFromList(ByVal PositionCodeList() As String, ByVal Position2Delete As ePosition) As String()
        Dim list As New List(Of String)
        list.AddRange(PositionCodeList)


        If Not PositionCodeList.Contains(Position2Delete.ToString) Then Return PositionCodeList

        Dim newlist As New List(Of String)
        Dim buff As String
        newlist.Clear()

        For Each buff In list
            ' Under Option Compare Text this comparison ignores case, while the Contains check
            ' above uses the default comparer.
            If Not buff = Position2Delete.ToString Then newlist.Add(buff)
        Next

        Return newlist.ToArray
    End Function

    ''' <summary>
    ''' Writes a four-line summary of each compartment's metabolite and parent lists to the console
    ''' for tracing link edits.
    ''' </summary>
    Private Sub showStatus()
        Dim statusString As New List(Of String)
        Dim buff As New List(Of String)

        statusString.Add("Parent: " & ParentPosition.ToString)

        buff.Clear()
        For Each m In ParentCompartment.Comp_Metabolites
            buff.Add(m.ToString)
        Next
        statusString.Add("*Mets : " & Join(buff.ToArray, ", "))

        buff.Clear()
        For Each p In ParentCompartment.Comp_Parents
            buff.Add(p.ToString)
        Next
        statusString.Add("*Pars : " & Join(buff.ToArray, ", "))

        statusString.Add("Metabolite: " & MetabolitePosition.ToString)

        buff.Clear()
        For Each m In MetaboliteCompartment.Comp_Metabolites
            buff.Add(m.ToString)
        Next
        statusString.Add("*Mets : " & Join(buff.ToArray, ", "))

        buff.Clear()
        For Each p In MetaboliteCompartment.Comp_Parents
            buff.Add(p.ToString)
        Next
        statusString.Add("*Pars : " & Join(buff.ToArray, ", "))

        Console.WriteLine(Join(statusString.ToArray, vbNewLine))
        Console.WriteLine()

    End Sub
    Public Function checkTwoStarts() As Boolean
        Dim FormParent As New Form
        Dim allmsg As New List(Of String)
        Dim names As New List(Of String)

        Try
            FormParent = CType(Parent, Form)
        Catch ex As Exception
            Return True
        End Try

        If IsNothing(FormParent) Then Return True

        ' A start point is a connected, non-sink compartment with at least one metabolite and no
        ' parents.
        Dim startPoints = From ctrl In FormParent.Controls.OfType(Of KinGUIICompartment)
                   Where ctrl.Connected = True _
                   AndAlso ctrl.Comp_Parents.Count = 0 _
                   AndAlso ctrl.Comp_Metabolites.Count >= 1 _
                   AndAlso ctrl.PathwayPosition <> ePosition.Sink _
                   Select ctrl

        ' Zero or one start point is accepted. Also, when the arrow is not on a form, the function
        ' returns True above without checking anything.
        If startPoints.Count <= 1 Then Return True

        names.Clear()
        For Each control In startPoints
            ' Captions can span lines, so line breaks are removed to keep the name list on one
            ' line.
            names.Add(Replace(control.Text, vbNewLine, ""))
        Next

        allmsg.Add(Join(names.ToArray, ", "))
        allmsg.Add("are startpoints with no parent compartment(s)")
        allmsg.Add("but assigned metabolites!")

        Console.WriteLine(Join(allmsg.ToArray, vbNewLine))
        Console.WriteLine()

        ' The warning is shown after the click's changes are applied and does not undo them.
        MsgBox(Join(allmsg.ToArray, vbNewLine), MsgBoxStyle.Exclamation, "More than one startpoint")
        Return False
    End Function


    Private Sub showConnections()
        ' For a sink, the sink's parent position is appended, because Sink alone does not tell
        ' sink compartments apart.
        Console.WriteLine("Arrow connected to " & vbNewLine &
                           "Par: " & ParentCompartment.PathwayPosition.ToString() & _
                           CStr(IIf(ParentCompartment.PathwayPosition = ePosition.Sink, " " & ParentCompartment.SinkParentPosition.ToString(), " ")))
        Console.WriteLine("Arrow connected to " & vbNewLine &
                          "Met: " & MetaboliteCompartment.PathwayPosition.ToString() & _
                          CStr(IIf(MetaboliteCompartment.PathwayPosition = ePosition.Sink, " " & MetaboliteCompartment.SinkParentPosition.ToString(), " ")))
        Console.WriteLine()
    End Sub

    Private Sub changename()
        ' this is an additional help to have a name ..
        ' but VB dos not accept numbers in names ...  A0 starts with a Number ..
        Name = "Arrow_" & ParentCompartment.PathwayPosition.ToString() &
        "2" & MetaboliteCompartment.PathwayPosition.ToString() &
       CStr(IIf(MetaboliteCompartment.PathwayPosition = ePosition.Sink, "_" & MetaboliteCompartment.SinkParentPosition.ToString(), ""))
    End Sub

#End Region
End Class
