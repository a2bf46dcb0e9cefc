' Holds the options for iteratively reweighted least-squares fitting, shown in a property grid: a
' tolerance and an iteration cap with matching DefaultValue attributes, plus a hidden ini file
' name that XmlIgnore keeps out of saved XML.
Imports System
Imports System.Globalization
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class IRLSSettings

    Sub New()
        ' to make sure that strings and numbers can be converted into
        ' Strings and Numbers
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    <System.Xml.Serialization.XmlIgnore()> _
    <Browsable(False)> _
    <[ReadOnly](True)> _
    Property FunctionName As String = "IRLSkinfit.ini"

    <DisplayName("Error tolerance")> _
    <Description("Absolute error tolerance" + vbCrLf + _
                 "Default is 1e-3")> _
    <DefaultValue(0.001)> _
    Public Property tol As Double = 0.001

    <DefaultValue(10)> _
    <Description("Maximum Number of iterations, std.=10")> _
    <DisplayName("Max. no of iterations")> _
    Public Property maxIter As Integer = 10

End Class
