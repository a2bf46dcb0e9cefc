''' <summary>
''' Holds residue data and pathway info, and sets the Windows Forms culture to en-US when
''' constructed.
''' </summary>
Public Class KinGUII
    Public Property ResidueData As New ResidueData.ResidueData
    Public Property PathWayInfo As KinGUIIControls.KinGUIIXMLInfo

    Public Sub New()
        System.Windows.Forms.Application.CurrentCulture = New Globalization.CultureInfo("en-US")
    End Sub
End Class
