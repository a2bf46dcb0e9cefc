Imports System
Imports System.IO
Imports System.Globalization
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' FunctionName is neither saved to XML nor shown, so the file name always comes from the
''' initializer.
''' </summary>
Public Class NLLSSettings

    Sub New()
        ' to make sure that strings and numbers can be converted into
        ' Strings and Numbers
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    ' functions
    ' this is the funtions file (Ini-file), which was modified to
    ' be used out of R
    <System.Xml.Serialization.XmlIgnore()> _
    <Browsable(False)> _
    <[ReadOnly](True)> _
    Property FunctionName As String = "mkinfit.ini"
End Class
