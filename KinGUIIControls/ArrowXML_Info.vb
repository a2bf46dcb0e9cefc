' Holds an arrow's three positions, its connection state and its parent-to-metabolite direction,
' and can be built empty or as a copy of another instance.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing.Design

<DebuggerStepThrough(), Browsable(False)> _
Public Class ArrowXML_Info

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies all five properties one by one, so the new object matches the source without
    ''' referring to it.
    ''' </summary>
    Public Sub New(ByVal XML_Info As ArrowXML_Info)
        With XML_Info
            Me.ParentPosition = .ParentPosition
            Me.MetabolitePosition = .MetabolitePosition
            Me.SinkParentPosition = .SinkParentPosition
            Me.State = .State
            Me.Par2MetDirection = .Par2MetDirection
        End With
    End Sub

    ''' <summary>
    ''' Unset positions stay NotDefined.
    ''' </summary>
    Public Property ParentPosition As KinGUIIControls.ePosition = KinGUIIControls.ePosition.NotDefined
    Public Property MetabolitePosition As KinGUIIControls.ePosition = KinGUIIControls.ePosition.NotDefined
    Public Property SinkParentPosition As KinGUIIControls.ePosition = KinGUIIControls.ePosition.NotDefined
    Public Property State As KinGUIIArrow.eState = KinGUIIArrow.eState.NotConnected
    Public Property Par2MetDirection As Arrow.eArrowDirection = Arrow.eArrowDirection.UpLeft_to_DownRight

End Class
