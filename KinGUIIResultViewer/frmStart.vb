''' <summary>
''' Opens viewer windows for the result viewer.
''' </summary>
Public Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a fresh, empty viewer.
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Viewer As New frmKinGUIIResultViewer(Nothing, False)
        Viewer.myCaller = Me
        Viewer.Show()
    End Sub

End Class
