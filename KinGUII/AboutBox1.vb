' Sets up the about dialog on load from the assembly metadata: the window title, product name and
' version. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Titel des Dialogfelds festlegen.
        Dim ApplicationTitle As String
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ' When no title is set, the assembly name with any extension removed is used instead.
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Info {0}", ApplicationTitle)

        ' Abrufen der Werte aus der AssemblyInfo
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

    End Sub

End Class
