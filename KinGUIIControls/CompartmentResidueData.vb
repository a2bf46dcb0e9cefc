' Holds one compartment's measured residues as parallel arrays: decimal measurement times, residue
' values and weights kept as text, plus script output lines. ZEDGraphPointList pairs the times
' with parsed residues on demand for plotting, so it reflects the current arrays on each read and
' is excluded from XML serialization.
Imports ZedGraph
Imports System.Xml.Serialization
Imports System.ComponentModel

Public Class CompartmentResidueData

Private m_TimePoints() As Decimal = {}
Private m_ResidueData() As String = {}
Private m_weights() As String = {}
''' <summary>
''' Unlike the other arrays, this one starts as Nothing rather than empty.
''' </summary>
Private m_ScriptOut() As String

Sub New()

    NameFromFile = ""
End Sub
Public Property NameFromFile As String

<System.ComponentModel.ReadOnly(False),
System.ComponentModel.Description(""),
System.ComponentModel.Browsable(True)> Property ResidueData As String()
    Get
        Return m_ResidueData
    End Get
    Set(ByVal value As String())
        m_ResidueData = value
    End Set
End Property

<System.ComponentModel.Description("Measurement times in" & vbCrLf &
                                    "days after 1st measurement, decimal"),
System.ComponentModel.DisplayName("Measurement times"),
System.ComponentModel.Browsable(True),
System.ComponentModel.ReadOnly(True)> Property TimePoints As Decimal()
    Get
        Return m_TimePoints
    End Get
    Set(ByVal value As Decimal())
        m_TimePoints = value
    End Set
End Property

<System.ComponentModel.Description(""),
System.ComponentModel.ReadOnly(False),
Browsable(True)> Property Weights As String()
    Get

        Return m_weights
    End Get
    Set(ByVal value As String())
        m_weights = value
    End Set
End Property


<Browsable(True), [ReadOnly](True)> Property ScriptOut As String()
    Get
        Return m_ScriptOut
    End Get
    Set(ByVal value As String())
        m_ScriptOut = value
    End Set
End Property

''' <summary>
''' A new list is built on every read, and any list assigned to this property is discarded.
''' </summary>
<XmlIgnore(),
Browsable(False), [ReadOnly](True)> Property ZEDGraphPointList() As PointPairList
    Get
        Dim list As New PointPairList()

        For i As Integer = 0 To Me.TimePoints.Length - 1
            Try
                ' An index is skipped silently if its residue text fails Double.Parse or
                ' ResidueData has no entry there; for example, times {0,1,2} with residues
                ' {"5","x"} give only the point (0,5).
                list.Add(TimePoints(i), Double.Parse(ResidueData(i)))
            Catch e As Exception

            End Try
        Next
        Return list
    End Get
    Set(value As PointPairList)

    End Set
End Property

End Class
