' A Windows Forms button that stands for one compartment in a kinetic pathway and keeps all of its
' settings in a CompartmentXML_Info object, with every public property reading and writing through
' it. The name and position setters rebuild the caption, and the connected state changes the font
' and color. The parent and metabolite lists can clear the connected state. Formation fractions
' are rebuilt by matching metabolite positions against sibling compartments on the parent form,
' and createScript turns them into R list fragments. Option Compare Text makes the = and <> string
' comparisons below case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports Kinetic
Imports zedgraph
Imports System.Globalization

Public Class KinGUIICompartment
    Inherits Button

    ''' <summary>
    ''' Groups the compartment properties under one heading in the property grid.
    ''' </summary>
    Const Category As String = "_KinGUII_Compartment"
    ''' <summary>
    ''' Longer names are cut to this length by the CompartmentName setter.
    ''' </summary>
    Const MaxNameLen As Integer = 10

    Public Sub New()
        Me.BackColor = Color.WhiteSmoke
        Me.ForeColor = Color.Gray
        ' Switches the whole application to en-US whenever a compartment is created, so the
        ' numbers concatenated into the R script use a period as decimal separator.
        Application.CurrentCulture = New CultureInfo("en-US")
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Backing store for every other property; it is hidden from the grid so it is edited only
    ''' through the wrapping properties.
    ''' </summary>
    <Browsable(False)> _
    Public Property XML_Info As New CompartmentXML_Info

    <DisplayName("Compartment Name")> _
    <[ReadOnly](False)> _
    <DefaultValue("")> _
    <Browsable(True)> _
    <Category(Category)> _
    <Description("Compartment Name as string" & vbCrLf & _
    "Max10 chars")> Public Property CompartmentName As String
        Get
            Return XML_Info.CompartmentName
        End Get
        Set(ByVal value As String)

            Dim test As String = ""
            ' Gets the position of another compartment on the form that already uses this name, or
            ' an empty string. A duplicate only triggers a warning, and the name is still stored.
            test = checkDoubleCompartmentnames(value, PathwayPosition)
            If test <> "" Then
                MsgBox("Compartment '" & value & "' already defined at" & vbCrLf & _
                       "Pathway position " & test, MsgBoxStyle.Exclamation)
            End If
            ' The value must not be Nothing, because Length is read here. For example,
            ' "Metabolite12" (12 chars) is stored as "Metabolite".
            If value.Length > MaxNameLen Then
                Console.WriteLine("Compartmentname to long (max 10 chars)")

                Console.WriteLine("Orig.: " & value)
                value = value.Substring(0, MaxNameLen)
                Console.WriteLine("Cut  : " & value)
            End If
            XML_Info.CompartmentName = value

            ' The caption is the name and the position on two lines, e.g. "Parent" and "A0", or
            ' the position alone when the name is empty.
            If value <> "" Then
                Me.Text = CompartmentName & vbCrLf & PathwayPosition.ToString
            Else
                Me.Text = PathwayPosition.ToString
            End If

        End Set
    End Property

    <[ReadOnly](False)> _
    <Browsable(True)> _
    <Category(Category)> _
    <DisplayName("Pathway position")> _
    <DefaultValue(ePosition.NotDefined)> _
    <Description("Position in pathway" & vbCrLf & "A0-D3, Sink or 'Not Defined'")> Public Property PathwayPosition As ePosition
        Get
            Return XML_Info.PathwayPosition
        End Get
        Set(ByVal value As ePosition)
            XML_Info.PathwayPosition = value
            ' Builds the caption in the same format as the CompartmentName setter, so it stays
            ' consistent whichever of the two is set last.
            Me.Text = PathwayPosition.ToString
            If CompartmentName <> "" Then
                Me.Text = CompartmentName & vbCrLf & Me.Text
            End If
        End Set
    End Property

    <Browsable(True)> _
    <[ReadOnly](False)> _
    <Category(Category)> _
    <DisplayName("Connected")> _
    <DefaultValue(False)> _
    <Description("Connected as Boolean")> Public Property Connected As Boolean
        Get
            Return XML_Info.Connected
        End Get
        Set(ByVal value As Boolean)
            ' Each real change resizes the font by 2 points, so repeated sets of the same value
            ' must not run again or the font would keep growing or shrinking.
            If XML_Info.Connected = value Then Exit Property
            XML_Info.Connected = value
            If Not value Then
                ' Compartments with position NotDefined keep their font and color in both
                ' branches.
                If PathwayPosition <> ePosition.NotDefined Then
                    Console.WriteLine(PathwayPosition.ToString & " is not connected")
                    Me.Font = New Font(Me.Font.FontFamily, Me.Font.Size - 2, FontStyle.Regular)
                    Me.ForeColor = System.Drawing.Color.Gray
                End If
            Else
                If PathwayPosition <> ePosition.NotDefined Then
                    Console.WriteLine(PathwayPosition.ToString & " is connected")
                    Me.Font = New Font(Me.Font.FontFamily, Me.Font.Size + 2, System.Drawing.FontStyle.Bold)

                    Me.ForeColor = Drawing.Color.Black
                End If
            End If
        End Set
    End Property

    <[ReadOnly](False)> _
    <Browsable(True)> _
    <Category(Category)> _
    <DisplayName("Compartment Parents")> _
    <Description("Parents as Positionlist")> Public Property Comp_Parents As String()
        Get
            Return XML_Info.Comp_Parents
        End Get
        Set(ByVal value As String())
            XML_Info.Comp_Parents = value
            ' Only clears the connected state when both lists are empty; a non-empty list never
            ' sets Connected to True here.
            If value.Count = 0 And Me.Comp_Metabolites.Count = 0 Then Me.Connected = False
        End Set
    End Property

    <Browsable(True)> _
    <[ReadOnly](False)> _
    <Category(Category)> _
    <DisplayName("Compartment Metabolites")> _
    <Description("Metabolites as Positionlist")> Public Property Comp_Metabolites As String()
        Get
            Return XML_Info.Comp_Metabolites
        End Get
        Set(ByVal value As String())
            ' Sorts the caller's array in place. For example, {"Sink","B1","A2"} becomes
            ' {"A2","B1","Sink"}, which puts the sink entry last, where createScript closes the
            ' list on it.
            Array.Sort(value)
            XML_Info.Comp_Metabolites = value
            If value.Count = 0 And Me.Comp_Parents.Count = 0 Then Me.Connected = False
            RaisePaintEvent(Me, Nothing)
        End Set
    End Property

    <[ReadOnly](False)> _
    <Browsable(True)> _
    <Category(Category)> _
    <DisplayName("Metabolite FFs")> _
    <Description("Metabolite(s) formation fraction(s)")> Public Property MetaboliteFFArray As MetaboliteFF()
        Get

            Dim mycontrol As IEnumerable(Of KinGUIICompartment) = Nothing
            Dim myCompartment As New KinGUIICompartment
            Dim myForm As New Form
            Dim myFirst As Boolean = True
            Dim strName As String = ""

            Dim Hitlist As New List(Of MetaboliteFF)
            Dim ListOfCompartments As New List(Of String)
            Try
                ' A parent that is not a Form makes CType throw, and a missing parent gives
                ' Nothing. In both cases the stored array is returned unchanged.
                myForm = CType(Me.Parent, Form)
            Catch ex As Exception
                Return XML_Info.MetaboliteFFArray
            End Try
            If IsNothing(myForm) Then
                Return XML_Info.MetaboliteFFArray
            End If
            Dim i As Integer = 0
            'remove unused _ FF from list
            Hitlist.Clear()
            ' First pass drops stored fractions whose position is no longer in Comp_Metabolites.
            ' The index only advances when an entry is kept, because RemoveAt moves the next entry
            ' into slot i.
            Hitlist.AddRange(XML_Info.MetaboliteFFArray)
            While i <= Hitlist.Count - 1
                For Each strName In Comp_Metabolites
                    If Hitlist(i).MetabolitePosition.ToString = strName Then
                        ListOfCompartments.Add(strName)
                        Exit For
                    End If
                Next
                If Not ListOfCompartments.Contains(Hitlist(i).MetabolitePosition.ToString) Then
                    Hitlist.RemoveAt(i)
                Else
                    i += 1
                End If
            End While
            'search for metabolites and add FFs
            For i = 0 To Comp_Metabolites.Count - 1
                strName = Comp_Metabolites(i)
                ' A sink never gets a formation fraction.
                If strName = ePosition.Sink.ToString Then Continue For

                ' myFirst is False when a fraction for this position already exists; the flag is
                ' then reset and the position skipped, so existing values are kept.
                For Each myFF As MetaboliteFF In Hitlist
                    If myFF.MetabolitePosition.ToString = strName Then
                        myFirst = False
                        Exit For
                    End If
                Next
                If Not myFirst Then
                    myFirst = True
                    Continue For
                End If
                ' Sink circles are excluded because they carry a SinkParentPosition. A position
                ' with no matching compartment on the form gets no formation fraction.
                mycontrol = myForm.Controls.OfType(Of KinGUIICompartment).Where(Function(control) control.PathwayPosition.ToString = strName) _
                                              .Where(Function(control) control.SinkParentPosition = ePosition.NotDefined)
                ' FirstOrDefault gives Nothing when no matching compartment exists.
                myCompartment = mycontrol.FirstOrDefault
                If IsNothing(myCompartment) Then Continue For


                ' For example, with metabolites {"A1","B1","Sink"} and stored fractions for B1 and
                ' C1, C1 is dropped, B1 is kept, and A1 is appended if a compartment sits at A1,
                ' giving B1, A1.
                Hitlist.Add(New MetaboliteFF(myCompartment.PathwayPosition, myCompartment.CompartmentName))

            Next
            ' Reading the property writes the rebuilt list back, so a plain get changes the stored
            ' state.
            XML_Info.MetaboliteFFArray = Hitlist.ToArray
            Return XML_Info.MetaboliteFFArray
        End Get

        Set(ByVal value As MetaboliteFF())
            XML_Info.MetaboliteFFArray = value
        End Set

    End Property

    <[ReadOnly](False)> _
    <Browsable(True)> _
    <Category(Category)> _
    <DisplayName("Sink parent")> _
    <DefaultValue(ePosition.NotDefined)> _
    <Description("Position in pathway" & vbCrLf & "A0-F5 or 'Not Defined'")> Public Property SinkParentPosition As ePosition
        Get
            Return XML_Info.SinkParentPosition
        End Get
        Set(ByVal value As ePosition)
            ' Marks a sink circle with its parent position; the formation fraction lookup ignores
            ' compartments where this is set.
            XML_Info.SinkParentPosition = value
        End Set
    End Property

#End Region
    Private m_ScriptOut() As String

    <DebuggerStepThrough()> _
    Private Sub DrawSink(ByVal Graphs As Graphics)
        Dim myColor As New Color
        Dim myTextBrush As Brush
        Dim strFormat As New StringFormat With {.Alignment = StringAlignment.Center,
                                                .LineAlignment = StringAlignment.Center}

        Dim myBrush As Brush
        ' Both branches use the same 55 by 55 size; only the fill and text colors depend on the
        ' connected state.
        If Connected Then
            Me.Height = 55
            Me.Width = 55
            myColor = Color.Orange
            myBrush = Brushes.Orange
            myTextBrush = Brushes.Black
        Else
            Me.Height = 55
            Me.Width = 55
            myColor = Color.DarkGray
            myBrush = Brushes.DarkGray
            myTextBrush = Brushes.Gray
        End If
        Dim myRectangle As New Rectangle(0, 0, Me.Width, Me.Height)
        Dim myPath As New GraphicsPath
        Graphs.SmoothingMode = SmoothingMode.HighSpeed
        Graphs.PixelOffsetMode = PixelOffsetMode.HighSpeed

        myPath.AddEllipse(myRectangle)
        ' Clips the control to the ellipse, so only the circle is drawn and receives mouse input.
        Me.Region = New Region(myPath)
        Graphs.FillEllipse(myBrush, myRectangle)
        Graphs.DrawString(Me.Text, Me.Font, myTextBrush, myRectangle, strFormat)

    End Sub

    <DebuggerStepThrough()> _
    Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
        ' Only the Sink position is drawn as a circle; every other position paints as a normal
        ' button.
        If PathwayPosition = ePosition.Sink Then
            DrawSink(pevent.Graphics)
        Else
            MyBase.OnPaint(pevent)
        End If

    End Sub

    <DisplayName("Kinetic inputs")> _
    <Browsable(True)> _
    <Category(Category)> _
    <[ReadOnly](False)> _
    <Description("Kinetic inputs for" & vbCrLf & _
                 "SFO ,DFOP,HS and FOMC")> Public Property Kinetic As Kinetic.Kinetic
        Get
            Return XML_Info.Kinetic
        End Get
        Set(ByVal value As Kinetic.Kinetic)
            XML_Info.Kinetic = value
        End Set
    End Property

    <DisplayName("CompartmentResidueData")> _
    <Browsable(True)> _
    <[ReadOnly](False)> _
    <Description("CompartmentResidueData as CompartmentResidueData")> Public Property CompartmentResidueData As CompartmentResidueData
        Get
            Return XML_Info.CompartmentResidueData
        End Get
        Set(ByVal value As CompartmentResidueData)
            XML_Info.CompartmentResidueData = value
        End Set
    End Property


    ''' <summary>
    ''' A click dumps the compartment's state and its generated script to the console.
    ''' </summary>
    Private Sub KinGUIICompartment_Click(sender As Object, e As System.EventArgs) Handles Me.Click
        showStatus()
    End Sub
    Private Sub showStatus()
        Dim myStrings As New List(Of String)
        Dim myMetabolites As New List(Of String)
        myStrings.Add("Name     : " & CompartmentName)
        myStrings.Add("Position : " & PathwayPosition.ToString)
        myMetabolites.Clear()
        For Each item As String In Comp_Metabolites
            myMetabolites.Add(item)
        Next
        myStrings.Add("*Mets    : " & Join(myMetabolites.ToArray, ", "))
        myMetabolites.Clear()
        For Each item As String In Comp_Parents
            myMetabolites.Add(item)
        Next
        myStrings.Add("*Pars    : " & Join(myMetabolites.ToArray, ", "))
        ' Any exception while reading the residue data, including when none is set, is reported as
        ' a single "No residue data!" line.
        Try
            myStrings.AddRange(Me.CompartmentResidueData.ScriptOut.ToArray)
        Catch ex As Exception
            myStrings.Add("No residue data!")
        End Try
        myStrings.AddRange(createScript)
        Console.WriteLine(Join(myStrings.ToArray, vbCrLf))
        Console.WriteLine()
    End Sub

    <[ReadOnly](True)> _
    <Browsable(True)> _
    <Category(Category)> _
    <Description("Resulting 'R' script")> Public Property ScriptOut As String()
        Get
            ' Starts as an empty array, so an exception in createScript yields no lines instead of
            ' propagating.
            Dim rVal(-1) As String
            Try
                rVal = createScript()
            Catch ex As Exception

            End Try

            Return rVal
        End Get
        Set(value() As String)
            m_ScriptOut = value
        End Set
    End Property

    Public Function createScript() As String()
        Dim myParts(5) As String
        Dim myInfo As String = ""
        Dim strName As String = ""
        Dim myFFs As IEnumerable(Of MetaboliteFF) = Nothing
        Dim myFF As MetaboliteFF = New MetaboliteFF
        ' With no metabolites the compartment only declares that it has no sink.
        If Comp_Metabolites.Count = 0 Then
            Return {"            sink  = FALSE,"}
        End If
        Select Case True
            ' A compartment whose only metabolite is the sink produces a single "sink = TRUE"
            ' line.
            Case Comp_Metabolites.Count = 1 AndAlso Comp_Metabolites(0) = ePosition.Sink.ToString
                Return {"            sink  = TRUE,"}
            Case Else
        End Select


        ' Builds six accumulators. Parts 0 to 4 collect one value per metabolite, separated by
        ' commas and closed with "),", and part 5 receives the sink flag.
        myParts(0) = "               to = c("
        myParts(1) = "  FF = list(ini   = c("
        myParts(2) = "            fixed = c("
        myParts(3) = "            lower = c("
        myParts(4) = "            upper = c("
        myParts(5) = "            sink  = "
        Dim i As Integer = 0
        Dim t As Integer = 0
        For i = 0 To Comp_Metabolites.Count - 1
            strName = Comp_Metabolites(i)
            ' A Sink entry that is not last is skipped. When it is last, the comma left by the
            ' previous metabolite is replaced with "),". For example, {"A1","Sink"} gives to =
            ' c("A1"), and sink = TRUE,.
            If strName = ePosition.Sink.ToString And Not i = Comp_Metabolites.Count - 1 Then
                Continue For
            ElseIf strName = ePosition.Sink.ToString Then
                For t = 0 To 4
                    myParts(t) = myParts(t).Substring(0, myParts(t).Length - 1)
                    myParts(t) = myParts(t) & "),"
                Next
                myParts(5) = myParts(5) & "TRUE,"
                Return myParts
            End If

            ' Reads MetaboliteFFArray, which rebuilds the fractions from the form first, then
            ' picks the fraction for this position.
            myFFs = MetaboliteFFArray.OfType(Of MetaboliteFF).Where(Function(FormationFraction) FormationFraction.MetabolitePosition.ToString = strName) _
                                              .Where(Function(FormationFraction) FormationFraction.MetabolitePosition <> ePosition.Sink)

            Try
                ' When no fraction exists for a position, the parts built so far are returned as
                ' they are, without closing parentheses or a sink value.
                myFF = myFFs.First
            Catch ex As Exception
                Return myParts
            End Try

            ' The R label is the metabolite name, or its position when the name is empty.
            If myFF.MetaboliteName = "" Then
                myInfo = myFF.MetabolitePosition.ToString
            Else
                myInfo = myFF.MetaboliteName
            End If


            myParts(0) = myParts(0) & """" & myInfo & """"


            ' Numbers are appended using the current culture, which the constructor sets to en-US.
            myParts(1) = myParts(1) & myFF.InitialValue

            ' The Fixed flag becomes 1 or 0 in the R vector.
            myParts(2) = myParts(2) & IIf(myFF.Fixed, 1, 0)
            myParts(3) = myParts(3) & myFF.LowerBound
            myParts(4) = myParts(4) & myFF.UpperBound
            For t = 0 To 4
                ' Every metabolite but the last is followed by a comma; the last one closes each
                ' vector with "),".
                If Not i = Comp_Metabolites.Count - 1 Then
                    myParts(t) = myParts(t) & ","

                Else
                    myParts(t) = myParts(t) & "),"
                End If
            Next


        Next

        ' Reached only when no Sink entry was last, so this normally appends "FALSE,". For
        ' example, {"A1","B1"} with names "M1" and "" gives to = c("M1","B1"), and sink = FALSE,.
        If Comp_Metabolites.Contains(ePosition.Sink.ToString) Then
            myParts(5) = myParts(5) & "TRUE,"
        Else
            myParts(5) = myParts(5) & "FALSE,"
        End If

        Return myParts
    End Function

    Private Function checkDoubleCompartmentnames(ByVal CompartmentName As String, ByVal MyPathwayPosition As ePosition) As String
        ' An empty name is never treated as a duplicate.
        If CompartmentName = "" Then Return ""
        Dim myParent As New Form
        Try
            ' A parent that is missing or is not a Form makes the code below throw, and the Catch
            ' then reports no duplicate.
            myParent = CType(Me.Parent, Form)
            Dim mycontrol As IEnumerable(Of KinGUIICompartment) = _
               myParent.Controls.OfType(Of KinGUIICompartment).Where(Function(control) control.CompartmentName = CompartmentName)

            If mycontrol.Count <> 0 Then
                ' Only the first compartment with this name is checked. A match at the same
                ' position counts as this compartment itself, not a duplicate.
                If mycontrol.First.PathwayPosition <> MyPathwayPosition Then

                    Return mycontrol.First.PathwayPosition.ToString
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
