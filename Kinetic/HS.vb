' Describes the hockey stick kinetic model for a property grid: decay at rate kFast up to the
' breakpoint tb, and at kSlow after it. kFast, kSlow and tb are KineticParameter objects, and
' mkFast, mkSlow and mtb expose their InitialValue strings. DT50Fast and DT50Slow convert between
' a rate and a half-life in both directions, writing back into the same parameter. The constructor
' sets the culture to en-US so dot-decimal strings parse. ScriptOut rebuilds the R fragment from
' the parameters on every read.
Option Compare Text
Imports PropertyGridEx
Imports System.ComponentModel
''' <summary>
''' Hockey Stick
'''  M(t)=M(0)*exp(-kFast*min(t,tb))*exp(-kSlow*max(0,t-tb))
''' </summary>
<Description("Hockey Stick" & vbCrLf & _
"M(t)=M(0)*exp(-kFast*min(t,tb))*exp(-kSlow*max(0,t-tb))")> _
Public Class HS
    Inherits KineticStdData

    ''' <summary>
    ''' XmlIgnore because the value is serialized through kFast; this property only forwards to
    ''' kFast.InitialValue.
    ''' </summary>
    <DisplayName("Rate constant (kFast)")> _
    <System.Xml.Serialization.XmlIgnore()> _
    <Description("in 1/day")> _
    Public Property mkFast() As String
        Get
            Return Me.kFast.InitialValue
        End Get
        Set(ByVal value As String)
            Me.kFast.InitialValue = value
        End Set
    End Property

    <DisplayName("DT50 Fast")> _
    <Browsable(True)> _
    <Description("DT50 Fast = ln(2)/kFast")> _
    <System.Xml.Serialization.XmlIgnore()> _
    <[ReadOnly](False)> _
    Property DT50Fast() As String
        Get
            ' Converts the rate to a half-life. With the default kFast = "0.1", ln(2)/0.1 =
            ' 6.9315, shown as 6.931. kFast = "0" divides to Infinity rather than throwing.
            Return Math.Round(Math.Log(2.0) / Double.Parse(Me.kFast.InitialValue), 3)
        End Get
        Set(ByVal Value As String)
            ' Editing the half-life rewrites kFast. Entering "6.931" gives 0.693147/6.931 =
            ' 0.1000, stored as "0.1". The String Value is converted to Double implicitly. The new
            ' rate passes through InitialValue's validation, so a negative half-life yields a
            ' negative rate that is refused there.
            Me.kFast.InitialValue = Math.Round(Math.Log(2.0) / Value, 4)
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    <DisplayName("Rate constant (kSlow)")> _
    <Description("in 1/day")> _
    Public Property mkSlow() As String
        Get
            Return Me.kSlow.InitialValue
        End Get
        Set(ByVal value As String)
            Me.kSlow.InitialValue = value
        End Set
    End Property

    <DisplayName("DT50 Slow")> _
    <Browsable(True)> _
    <System.Xml.Serialization.XmlIgnore()> _
    <[ReadOnly](False)> _
    <Description("DT50 Slow = ln(2)/kFast")> _
    Property DT50Slow() As String
        Get
            ' With the default kSlow = "0.01", 0.693147/0.01 = 69.3147, shown as 69.315.
            Return Math.Round(Math.Log(2.0) / Double.Parse(Me.kSlow.InitialValue), 3)
        End Get
        Set(ByVal Value As String)
            ' Mirrors the DT50Fast setter for kSlow: a half-life of 69.315 gives back 0.01.
            Me.kSlow.InitialValue = Math.Round(Math.Log(2.0) / Value, 4)
        End Set
    End Property

    <DisplayName("Breakpoint (tb)")> _
    <System.Xml.Serialization.XmlIgnore()> _
    <Description("in days")> _
    Public Property mtb() As String
        Get
            ' tb is a plain day value. The equation applies kFast for min(t, tb) days and kSlow
            ' for any time after that.
            Return Me.tb.InitialValue
        End Get
        Set(ByVal value As String)
            Me.tb.InitialValue = value
        End Set
    End Property

    Sub New()
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Me.Category = "Kinetic"
        Me.Name = "HS"
        Me.Description = "Hockey Stick"
        Me.Equation = "M(t)=M(0)*exp(-kFast*min(t,tb))*exp(-kSlow*max(0,t-tb))"
        Me.Used = False
    End Sub

    Public Sub add2PGridOverview(ByVal PGrid As PropertyGridEx.PropertyGridEx)
        ToolBox.Common.AddClass2PGrid(Me, PGrid, Me.Category, Me.Name, Me.Description, True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)
    End Sub

    Public Sub add2PGridDetail(ByVal PGrid As PropertyGridEx.PropertyGridEx)
        ToolBox.Common.AddClass2PGrid(Me.kFast, PGrid, Me.Name, "Rate constant (kFast)", "in 1/day", True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)
        ToolBox.Common.AddProperty2PGrid(Me, "DT50Fast", PGrid, Me.Name, "DT50 Fast", "Halflive for fast compartment" & vbCrLf & _
                                         "in days; DT50 Fast = ln(2)/k", True, False, True, ToolBox.Common.eBowserStyle.Browsable)
        ToolBox.Common.AddClass2PGrid(Me.kSlow, PGrid, Me.Name, "Rate constant (kSlow)", "in 1/day", True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)
        ToolBox.Common.AddProperty2PGrid(Me, "DT50Slow", PGrid, Me.Name, "DT50 Slow", "Halflive for slow compartment" & vbCrLf & _
                                    "in days; DT50 Slow = ln(2)/k", True, False, True, ToolBox.Common.eBowserStyle.Browsable)

        ToolBox.Common.AddClass2PGrid(Me.tb, PGrid, Me.Name, "Breakpoint (tb)", "in days", True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)
        ToolBox.Common.AddClass2PGrid(Me.M0, PGrid, Me.Name, "State variable (M0)", "Total amount of chemical" & vbCrLf & _
"present at time t=0", True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)

        ToolBox.Common.AddProperty2PGrid(Me, "ScriptOut", PGrid, Me.Name, "R-Script", "Kinetic fragment of the 'R' script", True, True, True, ToolBox.Common.eBowserStyle.Browsable)
        ToolBox.Common.AddProperty2PGrid(Me, "Used", PGrid, Me.Name, "Used", "'True' if model is used for optimisation", True, False, True, ToolBox.Common.eBowserStyle.Browsable)
        ToolBox.Common.AddProperty2PGrid(Me, "Equation", PGrid, Me.Name, "Equation", "", True, True, True, ToolBox.Common.eBowserStyle.Browsable)
    End Sub

    <Browsable(False)> _
    Public Property kFast As KineticParameter = New KineticParameter("0.1", "kFast")
    <Browsable(False)> _
    Public Property kSlow As KineticParameter = New KineticParameter("0.01", "kSlow")
    <Browsable(False)> _
    Public Property tb As KineticParameter = New KineticParameter("3", "tb")
    <Description("")> _
    <System.Xml.Serialization.XmlIgnore()> _
    <[ReadOnly](True)> _
    <Browsable(True)> _
    Public Property ScriptOut() As String()
        Get
            ' An empty array is returned if script generation throws, so reading the property does
            ' not fail.
            Dim sF(-1) As String
            Try

                sF = createScript()
            Catch ex As Exception

            End Try


            Return sF
        End Get
        Set(ByVal value As String())
            m_ScriptOut = value
        End Set
    End Property
    Private m_ScriptOut() As String

    Function createScript() As String()
        Dim scr As New List(Of String)
        ' Script names differ from the property names. kFast is written as k1 and kSlow as k2,
        ' followed by tb and M0, each laid out at offset 7.
        scr.AddRange(Me.kFast.createScript("k1", 7))
        scr.AddRange(Me.kSlow.createScript("k2", 7))
        scr.AddRange(Me.tb.createScript("tb", 7))
        scr.AddRange(Me.M0.createScript("M0", 7))
        Return scr.ToArray
    End Function
End Class
