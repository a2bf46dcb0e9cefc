''' <summary>
''' The program's main window; clicking the Pathway menu item shows the form held in frmStart.Main.
''' </summary>
Public Class frmKinGUIIMain


    Private Sub tsmiGetResidueData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiGetResidueData.Click

    End Sub

    Private Sub tsmiPathway_Click(sender As System.Object, e As System.EventArgs) Handles tsmiPathway.Click
        frmStart.Main.Show()
    End Sub

End Class
