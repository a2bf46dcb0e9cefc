' Holds the Markov Chain Monte Carlo run options shown in a property grid: total iterations, how
' many samples to output, how many initial iterations to discard, and whether to start from
' earlier fitted parameters. The ini file name is hidden and never serialized.
Imports System
Imports System.Globalization
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class MCMCSettings

    Sub New()
        ' to make sure that strings and numbers can be converted into
        ' Strings and Numbers
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Because XmlIgnore skips this property, a deserialized object keeps the initializer value
    ''' rather than anything stored in a file.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()> _
    <Browsable(False)> _
    <[ReadOnly](True)> _
    Property FunctionName As String = "mcmckinfit.ini"

    <DefaultValue(50000)> _
    <Description("Number of iterations")> _
    <DisplayName("No of Iterations")> _
    Public Property NIter As Integer = 50000

    <DefaultValue(10000)> _
    <Description("the length of the output MCMC samples")> _
    <DisplayName("Output length")> _
    Public Property Outputlength As Integer = 10000

    ''' <summary>
    ''' With the defaults, 10000 of the 50000 iterations are discarded as burn-in and 10000 samples
    ''' are output.
    ''' </summary>
    <DefaultValue(10000)> _
    <Description("Number of initial iterations to be removed from output" & vbCrLf & _
                 "Default = 10000")> _
    <DisplayName("Burn-in length")> _
    Public Property Burninlength As Integer = 10000

    <DefaultValue(True)> _
    <Description("if TRUE, using the fitted parameters from either " & vbCrLf & _
                 "the NLLS or the IRLS method")> _
    <DisplayName("Fit start")> _
    Public Property Fitstart As Boolean = True

End Class
