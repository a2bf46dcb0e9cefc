' Describes the first order multi compartment kinetic model for a property grid. alpha and beta
' are KineticParameter objects, and mAlpha and mBeta expose their InitialValue strings. DT50, DT90
' and EndPoint are worked out from those two strings each time they are read. The constructor sets
' the application culture to en-US before anything is parsed, so dot-decimal strings such as "0.1"
' parse with Double.Parse. The two add2PGrid methods register the model, its parameters, the
' derived times and the R fragment with the grid, and ScriptOut rebuilds that fragment from alpha,
' beta and M0 on every read.
Option Compare Text
Imports PropertyGridEx
Imports System.ComponentModel
''' <summary>
''' First Order Multi Compartment
'''  M(t)=M(0)/(((t/beta)+1)^alpha)
''' </summary>
<Description("First Order Multi Compartment" & vbCrLf & _
"M(t)=M(0)/(((t/beta)+1)^alpha)")> _
Public Class FOMC
    Inherits KineticStdData

    Sub New()
        ' The default "0.1" strings and every Double.Parse in the getters below depend on a dot
        ' decimal separator, so the culture is fixed here.
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Me.Category = "Kinetic"
        Me.Name = "FOMC"
        Me.Description = "First Order Multi Compartment" & vbCrLf & _
                            "Gustafson and Holden"
        Me.Equation = "M(t)=M(0)/(((t/beta)+1)^alpha)"
        Me.Used = False
    End Sub

    ''' <summary>
    ''' Marked XmlIgnore because the same value is serialized through the alpha property. This is
    ''' only a flat string view onto alpha.InitialValue, so a value set here goes through that
    ''' setter's checks.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <DisplayName("alpha")> _
    <Description("Shape parameter determined by" & vbCrLf & _
"coefficient of variation of k values")> _
    Public Property mAlpha() As String
        Get
            Return Me.alpha.InitialValue
        End Get
        Set(ByVal value As String)
            Me.alpha.InitialValue = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()> _
    <Description("Location parameter")> _
    <DisplayName("beta")> _
    Public Property mBeta() As String
        Get
            Return Me.beta.InitialValue
        End Get
        Set(ByVal value As String)
            Me.beta.InitialValue = value
        End Set
    End Property
    <System.Xml.Serialization.XmlIgnore()> _
    <DisplayName("DT50")> _
    <Browsable(True)> _
    <Description("DT50 = beta * (2^(1/alpha)-1)")> _
    Public ReadOnly Property DT50() As String
        Get
            Dim theDT50 As Double = 0.0
            ' With the defaults alpha = 0.1 and beta = 0.1, 2^(1/0.1) = 1024, minus 1 gives 1023,
            ' and times 0.1 gives 102.3. Text that Double.Parse rejects throws out of the getter.
            ' alpha = 0 with beta above 0 gives 1/0 = Infinity, which also lands above 1000.
            theDT50 = Math.Round(Double.Parse(Me.beta.InitialValue) * (Math.Pow(2.0, (1 / Double.Parse(Me.alpha.InitialValue))) - 1.0), 3)

            ' Values past 1000 days are reported as this text instead of a number. Otherwise the
            ' Double is returned and converted to String by the property type.
            If (theDT50 > 1000.0) Then
                Return " > 1000"
            Else
                Return theDT50
            End If
        End Get
    End Property

    <Description("DT90 = beta * (10^(1/alpha)-1)")> _
    <System.Xml.Serialization.XmlIgnore()> _
    <DisplayName("DT90")> _
    <Browsable(True)> _
    Public ReadOnly Property DT90() As String
        Get
            Dim theDT90 As Double = 0.0
            ' Same form as DT50 with base 10. alpha = 1 and beta = 10 give 10 * (10 - 1) = 90,
            ' while the defaults give about 10^9 and so show " > 1000".
            theDT90 = Math.Round(Double.Parse(Me.beta.InitialValue) * (Math.Pow(10.0, (1 / Double.Parse(Me.alpha.InitialValue))) - 1.0), 3)
            If (theDT90 > 1000.0) Then
                Return " > 1000"
            Else
                Return theDT90
            End If

        End Get
    End Property

    <Browsable(True)> _
    <Description("EndPoint = DT90 *  ln(2) / ln(10)")> _
    <DisplayName("EndPoint")> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property EndPoint() As String
        Get
            Dim DT90 As Double = 0.0
            Dim theEndPoint As Double = 0.0
            ' DT90 is recomputed unrounded here so the result is rounded once, to four places.
            ' Example: alpha = 1 and beta = 10 give DT90 = 90, and 90 * ln(2)/ln(10) = 90 *
            ' 0.30103 = 27.0927.
            DT90 = Double.Parse(Me.beta.InitialValue) * (Math.Pow(10.0, (1 / Double.Parse(Me.alpha.InitialValue))) - 1.0)
            theEndPoint = Math.Round(DT90 * Math.Log(2.0) / Math.Log(10.0), 4)
            If (theEndPoint > 1000.0) Then
                Return " > 1000"
            Else
                Return theEndPoint
            End If
        End Get
    End Property

    Public Sub add2PGridOverview(ByVal PGrid As PropertyGridEx.PropertyGridEx)
        ToolBox.Common.AddClass2PGrid(Me, PGrid, Me.Category, Me.Name, Me.Description, True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)
    End Sub

    ''' <summary>
    ''' Each entry passes its own label and text to the helper. EndPoint is registered here under
    ''' the label "Modelling DT50".
    ''' </summary>
    Public Sub add2PGridDetail(ByVal PGrid As PropertyGridEx.PropertyGridEx)
        ToolBox.Common.AddClass2PGrid(Me.alpha, PGrid, Me.Name, "alpha", "Shape parameter determined by" & vbCrLf & _
"coefficient of variation of k values", True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)
        ToolBox.Common.AddClass2PGrid(Me.beta, PGrid, Me.Name, "beta", "Location parameter", True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)
        ToolBox.Common.AddProperty2PGrid(Me, "DT50", PGrid, Me.Name, "DT50", "Halflive in days" & vbCrLf & _
"DT50 = beta * (2^(1/alpha)-1)", True, False, True, ToolBox.Common.eBowserStyle.Browsable)
        ToolBox.Common.AddProperty2PGrid(Me, "DT90", PGrid, Me.Name, "DT90", "DT90 in days" & vbCrLf & _
"DT90 = beta * (10^(1/alpha)-1)", True, False, True, ToolBox.Common.eBowserStyle.Browsable)
        ToolBox.Common.AddProperty2PGrid(Me, "EndPoint", PGrid, Me.Name, "Modelling DT50", "Modelling DT50 in days" & vbCrLf & _
"Modelling DT50 = DT90 * ln(2)/ln(10)", True, False, True, ToolBox.Common.eBowserStyle.Browsable)

        ToolBox.Common.AddClass2PGrid(Me.M0, PGrid, Me.Name, "State variable (M0)", "Total amount of chemical" & vbCrLf & _
"present at time t=0", True, False, True, ToolBox.Common.eBowserStyle.ItemButtonBoxEdit)

        ToolBox.Common.AddProperty2PGrid(Me, "ScriptOut", PGrid, Me.Name, "R-Script", "Kinetic fragmentof the 'R' script", True, True, True, ToolBox.Common.eBowserStyle.Browsable)
        ToolBox.Common.AddProperty2PGrid(Me, "Used", PGrid, Me.Name, "Used", "'True' if model is used for optimisation", True, False, True, ToolBox.Common.eBowserStyle.Browsable)
        ToolBox.Common.AddProperty2PGrid(Me, "Equation", PGrid, Me.Name, "Equation", "", True, True, True, ToolBox.Common.eBowserStyle.Browsable)
    End Sub

    <Browsable(False)> _
    Public Property alpha As KineticParameter = New KineticParameter("0.1", "alpha")
    <Browsable(False)> _
    Public Property beta As KineticParameter = New KineticParameter("0.1", "beta")
    <[ReadOnly](True)> _
    <Browsable(True)> _
    <Description("")> _
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property ScriptOut() As String()
        Get
            ' Starts as an empty array, so a failure inside createScript yields no lines instead
            ' of an exception when the grid reads the property.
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
        ' Lines are emitted in the order alpha, beta, M0, each block laid out at offset 7 by its
        ' own createScript.
        Dim scr As New List(Of String)
        scr.AddRange(Me.alpha.createScript("alpha", 7))
        scr.AddRange(Me.beta.createScript("beta", 7))
        scr.AddRange(Me.M0.createScript("M0", 7))
        Return scr.ToArray
    End Function
End Class
