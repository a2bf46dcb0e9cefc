' Holds the shared data of a kinetic model: a usage flag, an equation text shown read-only and
' left out of XML, and the initial amount M0 with default 100.
Option Compare Text
Imports System.ComponentModel
Imports ToolBox
Imports System.Xml.Serialization
Public Class KineticStdData
    Inherits Common.PGridDesciption

    <Browsable(True)> Public Property Used As Boolean = False

    <Xml.Serialization.XmlIgnore()> _
    <[ReadOnly](True)> _
    <Browsable(True)> Public Property Equation As String

    <DisplayName("State variable"), _
    Description("Total amount of chemical" & vbCrLf & "present at time t=0"), _
    Browsable(False)> Public Property M0 As New KineticParameter("100", "M0")

    Public Sub New()
        ' Forces en-US so numeric strings such as "0.1" parse with a period as the decimal
        ' separator; this sets the culture for the whole UI thread, not just this object.
        Application.CurrentCulture = New Globalization.CultureInfo("en-US")
    End Sub
End Class
