Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports System.Xml.Serialization
Imports Settings

Imports System.Linq

''' <summary>
''' Holds all methods used to control the MDIForm and etc
''' </summary>
''' <remarks></remarks>
''' 
Public Class KinGUIIControls

    Public Sub New()

        MyBase.New()

        ' Every instance switches the application thread to the en-US culture, so text formatted
        ' or parsed on that thread afterwards uses en-US rules, such as 0.5 rather than 0,5.
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")

    End Sub

    ''' <summary>
    ''' Positions of the controls on the board
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ePosition
        ''' <summary>
        ''' XmlSerializer writes these members by name, so renaming one stops saved files that use
        ''' the old name from loading.
        ''' </summary>
        A0
        A1
        A2
        A3
        B1
        B2
        B3
        C1
        C2
        C3
        D1
        D2
        D3
        E1
        E2
        E3
        Sink
        ''' <summary>
        ''' NotDefined marks a compartment with no sink parent. It is also the default for the
        ''' optional sink argument of getKinGUIICompartment.
        ''' </summary>
        NotDefined
    End Enum


    ''' <summary>
    ''' Resets the control on the form to the original state
    ''' </summary>
    ''' <param name="ParentForm">The form holding the objects to be reseted</param>
    ''' <remarks></remarks>
    Public Sub resetKinGUII(ByVal ParentForm As Form)

        Dim ArrowList As New List(Of KinGUIIArrow)
        Dim CompartmentList As New List(Of KinGUIICompartment)

        ' This query is lazy and filters on State. The matches are copied into ArrowList first, so
        ' the reset loop changes exactly the arrows that were connected at this point.
        Dim lstArrows = From control In ParentForm.Controls. _
                                        OfType(Of KinGUIIArrow)() _
                                        Where control.State <> KinGUIIArrow.eState.NotConnected _
                                        Select control

        Dim lstCompartment = From control In ParentForm.Controls. _
                                       OfType(Of KinGUIICompartment)() _
                                       Where control.Connected = True _
                                       Select control

        ArrowList.Clear()

        For Each Arrow As KinGUIIArrow In lstArrows
            ArrowList.Add(Arrow)
        Next

        For Each ActArrow As KinGUIIArrow In ArrowList
            ActArrow.State = KinGUIIArrow.eState.NotConnected
        Next

        CompartmentList.Clear()

        For Each ActCompartment As KinGUIICompartment In lstCompartment
            CompartmentList.Add(ActCompartment)
        Next

        For Each ActCompartment As KinGUIICompartment In CompartmentList

            With ActCompartment
                ' A compartment already coloured LightPink gets the grey colouring even when it
                ' has no sink parent.
                If .SinkParentPosition = KinGUIIControls.ePosition.NotDefined AndAlso .BackColor <> Color.LightPink Then

                    .BackColor = Color.WhiteSmoke
                    .ForeColor = Color.Gray

                Else

                    .BackColor = Color.Gray
                    .ForeColor = Color.LightGray

                End If

                ' Any exception from these setters is dropped, so the name and caption below are
                ' still reset.
                Try

                    .Connected = False
                    .Comp_Parents = {}
                    .Comp_Metabolites = {}
                    .CompartmentResidueData = Nothing
                    .Kinetic = Nothing
                    .MetaboliteFFArray = Nothing
                    .ScriptOut = {}

                Catch ex As Exception

                End Try

                .CompartmentName = ""
                ' The caption falls back to the position name, for example "B2".
                .Text = .PathwayPosition.ToString

            End With

        Next

    End Sub

    ''' <summary>
    ''' Switchs the extend/unextended controls on and off
    ''' </summary>
    ''' <param name="ParentForm">The form holding the controls to switch on/off</param>
    ''' <param name="SwitchOn">True will show the controls anf false will switch the controls off</param>
    ''' <remarks></remarks>
    Public Sub switchOnOffNotusedControls(ByVal ParentForm As Form, ByVal SwitchOn As Boolean)

        If IsNothing(ParentForm) Then Exit Sub

        ' Only controls that are not connected are switched. Connected ones keep their visibility
        ' whatever SwitchOn is.
        Dim lstArrows = From control In ParentForm.Controls. _
                        OfType(Of KinGUIIArrow)() _
                        Where control.State = KinGUIIArrow.eState.NotConnected _
                        Select control

        Dim lstCompartment = From control In ParentForm.Controls. _
                             OfType(Of KinGUIICompartment)() _
                             Where control.Connected = False _
                             Select control

        For Each ActArrow As KinGUIIArrow In lstArrows
            ActArrow.Visible = SwitchOn
            ActArrow.Enabled = SwitchOn
        Next

        For Each ActCompartment As KinGUIICompartment In lstCompartment
            ActCompartment.Visible = SwitchOn
            ActCompartment.Enabled = SwitchOn
        Next

    End Sub

    ''' <summary>
    ''' Finds the Arrows and comp. with the tag "Extend" and sets there visible to true or false
    ''' </summary>
    ''' <param name="ParentForm">The form holding the components to change</param>
    ''' <param name="Extend">If set to true the components are shown, else they are hidden.</param>
    ''' <remarks></remarks>
    Public Sub extendControls(ByVal ParentForm As Form, ByVal Extend As Boolean)

        If IsNothing(ParentForm) Then Exit Sub

        ' Is compares references, so a Tag matches only when it holds this same string instance.
        ' An equal string built at run time does not match.
        Dim lstArrows = From control In ParentForm.Controls. _
                                        OfType(Of KinGUIIArrow)() _
                                        Where control.Tag Is "Extend" _
                                        Select control

        Dim lstCompartment = From control In ParentForm.Controls. _
                                       OfType(Of KinGUIICompartment)() _
                                       Where control.Tag Is "Extend" _
                                       Select control

        For Each ActArrow As KinGUIIArrow In lstArrows
            ActArrow.Visible = Extend
            ActArrow.Enabled = Extend
        Next

        For Each ActCompartment As KinGUIICompartment In lstCompartment
            ActCompartment.Visible = Extend
            ActCompartment.Enabled = Extend
        Next

        With ParentForm

            If Extend = True Then

                ' The sizes are in pixels. The extended board needs 1000 by 900, the normal one
                ' 800 by 750.
                .Width = 1000
                .Height = 900

            Else

                .Width = 800
                .Height = 750

            End If

        End With

    End Sub

    ''' <summary>
    ''' Saves the control information to the given XML file
    ''' </summary>
    ''' <param name="ParentForm">The form holding the elements to be saved</param>
    ''' <param name="FileName">Full path to the XML file</param>
    ''' <param name="MySettings">Settings</param>
    ''' <remarks></remarks>
    Public Sub saveKinGUII2XML(ByVal ParentForm As Form, ByVal FileName As String, ByVal MySettings As GeneralSettings)

        ' Errors are shown in a message box and not passed on, so the caller cannot tell whether
        ' the file was written.
        Try

            SaveClass2XML(getKinGUIIXMLInfo(ParentForm, MySettings), _
                          GetType(KinGUIIXMLInfo), _
                          FileName)

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Loads form an XML File the Kinetic Data of all Compartments and the used Arrows
    ''' CompartmentXMLInfo, ArrowXMLInfo
    ''' </summary>
    ''' <returns>The loaded KinGUIIXMLInfo</returns>
    ''' <remarks></remarks>
    Public Function loadKinGUIIControlsFromXML(ByVal ParentForm As Form, ByVal FileName As String) As KinGUIIXMLInfo

        Dim myXML As New KinGUIIXMLInfo

        ' The form is reset before the file is read. If loading throws, the form stays in its
        ' reset state.
        resetKinGUII(ParentForm)

        myXML = CType(LoadXML2Class(GetType(KinGUIIXMLInfo), _
                                    FileName), KinGUIIXMLInfo)

        For Each XMLInfo As CompartmentXML_Info In myXML.CompartmentXMLInfo

            ' The match uses both positions, so the file may only name compartments that exist on
            ' the form.
            Dim lstCompartment = From control In ParentForm.Controls. _
                                                OfType(Of KinGUIICompartment)() _
                                                Where control.PathwayPosition = XMLInfo.PathwayPosition AndAlso _
                                                        control.SinkParentPosition = XMLInfo.SinkParentPosition _
                                                 Select control

            ' First throws InvalidOperationException when no compartment matches.
            With lstCompartment.First

                .SinkParentPosition = XMLInfo.SinkParentPosition
                .CompartmentName = XMLInfo.CompartmentName
                .Comp_Parents = XMLInfo.Comp_Parents
                .Comp_Metabolites = XMLInfo.Comp_Metabolites
                .MetaboliteFFArray = XMLInfo.MetaboliteFFArray
                .Connected = XMLInfo.Connected
                .Kinetic = XMLInfo.Kinetic
                .CompartmentResidueData = XMLInfo.CompartmentResidueData


            End With

        Next

        For Each ArrowInfo As ArrowXML_Info In myXML.ArrowXMLInfo

            Dim lstArrows = From control In ParentForm.Controls. _
                                            OfType(Of KinGUIIArrow)() _
                                            Where control.ParentPosition = ArrowInfo.ParentPosition AndAlso _
                                                   control.MetabolitePosition = ArrowInfo.MetabolitePosition _
                                             Select control

            ' First throws InvalidOperationException when no arrow has this parent and metabolite
            ' position.
            With lstArrows.First


                .State = ArrowInfo.State
                .Par2MetDirection = ArrowInfo.Par2MetDirection

                ' Colouring comes last because it relies on the State and direction set just
                ' above.
                .colorMetAndPar()

            End With

        Next

        Return myXML

    End Function

    ''' <summary>
    ''' Returns the Compartment @ the given position or nothing if no compartment is found
    ''' </summary>
    ''' <param name="ParentForm">The form holding the compartment</param>
    ''' <param name="PathWayPosition">The position of the compartment on the board</param>
    ''' <param name="SinkPathWayPosition">If this value is set, only the sink compartments are searched</param>
    ''' <returns>The compartment with the given position or nothing if no compartment was found</returns>
    ''' <remarks></remarks>
    Public Function getKinGUIICompartment(ByVal ParentForm As Form, _
                                          ByVal PathWayPosition As ePosition, _
                                 Optional ByVal SinkPathWayPosition As ePosition = ePosition.NotDefined) As KinGUIICompartment

        If IsNothing(ParentForm) Then Return Nothing

        Dim lstCompartment As IEnumerable(Of KinGUIICompartment)

        ' The value of SinkPathWayPosition is not compared; it only selects this branch.
        ' PathWayPosition is then matched against SinkParentPosition, among compartments placed at
        ' Sink.
        If SinkPathWayPosition <> KinGUIIControls.ePosition.NotDefined Then

            lstCompartment = From control In ParentForm.Controls. _
                                                   OfType(Of KinGUIICompartment)() _
                                                   Where control.SinkParentPosition = PathWayPosition AndAlso _
                                                           control.PathwayPosition = KinGUIIControls.ePosition.Sink _
                                                    Select control
        Else

            lstCompartment = From control In ParentForm.Controls. _
                                                   OfType(Of KinGUIICompartment)() _
                                                   Where control.PathwayPosition = PathWayPosition _
                                                    Select control

        End If

        ' Nothing when no compartment matches.
        Return lstCompartment.FirstOrDefault

    End Function

    ''' <summary>
    ''' Returns the information stored in the KinGUIII-Controls
    ''' </summary>
    ''' <param name="ParentForm">The form holding all Kinetic Controls</param>
    ''' <returns>Filled KinGUIIXMLInfo</returns>
    ''' <remarks></remarks>
    Private Function getKinGUIIXMLInfo(ByVal ParentForm As Form, ByVal Settings As GeneralSettings) As KinGUIIXMLInfo

        ' Only connected arrows and compartments are collected. Unconnected ones are not written
        ' to the file.
        Dim XMLInfo As New KinGUIIXMLInfo

        Dim ArrowList As New List(Of KinGUIIArrow)
        Dim CompartmentList As New List(Of KinGUIICompartment)

        Dim lstArrows = From control In ParentForm.Controls. _
                                        OfType(Of KinGUIIArrow)() _
                                        Where control.State <> KinGUIIArrow.eState.NotConnected _
                                        Select control

        Dim lstCompartment = From control In ParentForm.Controls. _
                                       OfType(Of KinGUIICompartment)() _
                                       Where control.Connected = True _
                                       Select control

        ArrowList.Clear()

        For Each Arrow As KinGUIIArrow In lstArrows
            ArrowList.Add(Arrow)
        Next

        CompartmentList.Clear()

        For Each Compartment As KinGUIICompartment In lstCompartment
            CompartmentList.Add(Compartment)
        Next

        With XMLInfo

            For Each Arrow As KinGUIIArrow In ArrowList
                .ArrowXMLInfo.Add(Arrow.XML_Info)
            Next

            For Each Compartment As KinGUIICompartment In CompartmentList
                .CompartmentXMLInfo.Add(Compartment.XML_Info)
            Next

            ' The settings object passed in is stored as given and serialized with the controls.
            .Settings = Settings

        End With

        Return XMLInfo

    End Function

    ''' <summary>
    ''' Generic XML-Save-Method
    ''' </summary>
    ''' <param name="Class2Save">Classinstance to save</param>
    ''' <param name="ClassType">Typ of Class to save</param>
    ''' <param name="XMLFileName">FileName</param>
    ''' <remarks></remarks>
    <Diagnostics.DebuggerStepThrough()> _
    Private Sub SaveClass2XML(ByVal Class2Save As Object, _
                              ByVal ClassType As Type, _
                              ByVal XMLFileName As String)

        'Tests the existence of the path for safety
        If Not IO.Directory.Exists(IO.Path.GetDirectoryName(XMLFileName)) Then
            ' A bare file name gives an empty directory name, which also fails this check and
            ' throws.
            Throw New IO.DirectoryNotFoundException("No valid XML Path")
        End If

        'Init of the serializer
        Try

            Dim mySerializer As New XmlSerializer(ClassType)
            ' StreamWriter overwrites an existing file at this path.
            ' Using closes the file also when Serialize throws.
            Using myStreamWriter As New StreamWriter(XMLFileName)
                mySerializer.Serialize(myStreamWriter, Class2Save)
            End Using

        Catch ex As Exception

            Throw ex

        End Try


    End Sub

    ''' <summary>
    ''' Generic XML-Load-Method
    ''' </summary>
    ''' <param name="ClassType">Type of the Class to load</param>
    ''' <param name="XMLFileName">FileName</param>
    ''' <returns>Class instance of type object</returns>
    ''' <remarks></remarks>
    <Diagnostics.DebuggerStepThrough()> _
    Private Function LoadXML2Class(ByVal ClassType As Type, _
                                   ByVal XMLFileName As String) As Object

        Dim obj As Object = New Object

        Try

            Dim mySerializer As New XmlSerializer(ClassType)
            ' FileMode.Open requires the file to exist. A missing file throws here and is rethrown
            ' below.
            ' Using closes the file also when Deserialize throws.
            Using myFileStream As New FileStream(XMLFileName, FileMode.Open)
                ' DTD processing is prohibited and no resolver is set. A file containing a DOCTYPE
                ' fails to load, and no external resources are fetched.
                Dim myReader As XmlReader = XmlReader.Create(myFileStream, _
                                                             New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, _
                                                                                         .XmlResolver = Nothing})

                obj = mySerializer.Deserialize(myReader)
                myReader.Close()
            End Using

            Return obj

        Catch ex As Exception

            ' Callers always see ArgumentException carrying only the message, whatever the cause
            ' was, including a missing file or malformed XML.
            Throw New ArgumentException(ex.Message)

        End Try

    End Function

End Class

    ''' <summary>
    ''' Holds all the information to the KinGUIII controls
    ''' </summary>
    ''' <remarks></remarks>
    Public Class KinGUIIXMLInfo

        ''' <summary>
        ''' The initializers make sure the lists and settings are never Nothing on a new instance.
        ''' XmlSerializer fills them when loading.
        ''' </summary>
        Property Settings As New GeneralSettings
        Property ArrowXMLInfo As New List(Of ArrowXML_Info)
        Property CompartmentXMLInfo As New List(Of CompartmentXML_Info)

    End Class
