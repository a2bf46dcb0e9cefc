' Models single first-order decay of a chemical, M(t)=M0*exp(-k*t), exposing the rate constant k
' and the derived DT50 and DT90 as editable strings. DT50 and DT90 are not stored: they are
' computed from k on read and write k back on set, so RateConstant holds the one value they all
' share. The add2PGrid methods place the object or its parts into a property grid, and ScriptOut
' builds an R script fragment from k and M0 each time it is read.
Option Compare Text
Imports System.ComponentModel
Imports ToolBox
<Description("Single First Order" & vbCrLf & "M(t)=M0*exp(-k*t)")> _
Public Class SFO
    Inherits KineticStdData

    ''' <summary>
    ''' The base constructor has already run; these values give the model its grid category, title
    ''' and equation, and mark it as used.
    ''' </summary>
    Public Sub New()
        Application.CurrentCulture = New Globalization.CultureInfo("en-US")
        Category = "Kinetic"
        Name = "SFO"
        Description = "Single First Order"
        Equation = "M(t)=M0*exp(-k*t)"
        Used = True
        M0.ParameterName = "M0"
        M0.InitialValue = "100"
    End Sub

    <DisplayName("Rate Constant"), _
    Xml.Serialization.XmlIgnore(), _
    Description("in 1/day")> Public Property mRateConstant As String
        Get
            ' Reads and writes go straight to RateConstant, so this property and both DT
            ' properties always reflect the same k.
            Return RateConstant.InitialValue
        End Get
        Set(value As String)
            RateConstant.InitialValue = value
        End Set
    End Property

    <DisplayName("DT50"), _
Xml.Serialization.XmlIgnore(), _
Description("DT50 = ln(2)/k"), _
[ReadOnly](False), _
Browsable(True)> Public Property DT50 As String
        Get
            ' Example: k of "0.1" gives ln 2 / 0.1 = 6.931 after rounding to three places; parsing
            ' relies on the en-US culture set in the constructor.
            Return Math.Round(Math.Log(2) / Double.Parse(RateConstant.InitialValue), 3)
        End Get
        Set(value As String)
            ' Inverts the half-life: a DT50 of 10 stores k = 0.6931 / 10, rounded to four places,
            ' 0.0693.
            RateConstant.InitialValue = Math.Round(Math.Log(2) / value, 4)
        End Set
    End Property

    <DisplayName("DT90"), _
    Xml.Serialization.XmlIgnore(), _
    Browsable(True), _
    Description("DT90 = ln(10)/k"), _
    [ReadOnly](False)> Public Property DT90 As String
        Get
            ' With k = 0.1 this gives ln 10 / 0.1 = 23.026; DT90 is always ln 10 / ln 2, about
            ' 3.32 times DT50.
            Return Math.Round(Math.Log(10) / Double.Parse(RateConstant.InitialValue), 3)
        End Get
        Set(value As String)
            RateConstant.InitialValue = Math.Round(Math.Log(10) / value, 4)
        End Set
    End Property

    Public Sub add2PGridOverview(PGrid As PropertyGridEx.PropertyGridEx)
        ToolBox.Common.AddClass2PGrid(Me, PGrid, Category, Name, Description, True, False, True, ToolBox.Common.eBowserStyle.Name)
    End Sub
    Public Sub add2PGridDetail(PGrid As PropertyGridEx.PropertyGridEx)
        ' Adds k and M0 as expandable entries, then the other properties by name; those name
        ' strings must match this class's property names.
        ToolBox.Common.AddClass2PGrid(RateConstant, PGrid, Name, "Rate constant (k)", "in 1/day", True, False, True, ToolBox.Common.eBowserStyle.Name)
        ToolBox.Common.AddClass2PGrid(M0, PGrid, Name, "State variable (M0)", "Total amount of chemical" & vbCrLf & "present at time t=0", True, False, True, ToolBox.Common.eBowserStyle.Name)
        ToolBox.Common.AddProperty2PGrid(Me, "ScriptOut", PGrid, Name, "R-Script", "Kinetic fragment of the 'R' script", True, True, True, ToolBox.Common.eBowserStyle.Description)
        ToolBox.Common.AddProperty2PGrid(Me, "Used", PGrid, Name, "Used", "'True' if model is used for optimisation", True, False, True, ToolBox.Common.eBowserStyle.Description)
        ToolBox.Common.AddProperty2PGrid(Me, "Equation", PGrid, Name, "Equation", "", True, True, True, ToolBox.Common.eBowserStyle.Description)
        ToolBox.Common.AddProperty2PGrid(Me, "DT50", PGrid, Name, "DT50", "DT50 = ln(2)/k", True, False, True, ToolBox.Common.eBowserStyle.Description)
        ToolBox.Common.AddProperty2PGrid(Me, "DT90", PGrid, Name, "DT90", "DT90 = ln(10)/k", True, False, True, ToolBox.Common.eBowserStyle.Description)
    End Sub

    <Browsable(False)> Public Property RateConstant As New KineticParameter("0.1", "k")

    Private m_ScriptOut As String()
    <Xml.Serialization.XmlIgnore()> <Description("")> <[ReadOnly](True)> <Browsable(True)> Public Property ScriptOut As String()
        Get
            ' Regenerated on every read; if createScript throws, the user sees a message box and
            ' an empty array is returned.
            Dim _STList As String() = New String() {}
            Try
                _STList = createScript()
            Catch ex As Exception
                MsgBox("Error creating script")
            End Try
            Return _STList
        End Get

        Set(value As String())
            m_ScriptOut = value
        End Set
    End Property

    Public Function createScript() As String()
        ' Places the rate-constant lines before the M0 lines, each produced by that parameter's
        ' own createScript.
        Dim _STList As New List(Of String)
        _STList.AddRange(RateConstant.createScript("k", 7))
        _STList.AddRange(M0.createScript("M0", 7))
        Return _STList.ToArray
    End Function

End Class
