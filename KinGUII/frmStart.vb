' Shows the pathway dialog repeatedly and closes the start form when the user is done. A Retry
' result means the dialog runs again as a fresh instance, and any other result ends the session.
' Main is public so other forms can reach the shared settings through it.
Option Compare Text

Public Class frmStart
    Public Main As frmPathWay

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If Not Main Is Nothing Then
            Main.Hide()
            Main.Dispose()
            Main = Nothing
        End If
        Main = New frmPathWay
        Main.myCaller = Me
        Main.ShowDialog()
        If Main.DialogResult = Windows.Forms.DialogResult.Retry Then
            Exit Sub
        Else
            Me.Close()
        End If
    End Sub

    Private Sub StartForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim Startup As Boolean = True
        Try
            ' Errors from closing the splash screen are ignored, so startup continues even if it
            ' cannot be closed.
            SplashScreen1.Close()
        Catch ex As Exception
        End Try
        While Startup = True
            If Not Main Is Nothing Then
                Main.Hide()
                Main.Dispose()
                Main = Nothing
            End If
            Main = New frmPathWay
            Main.myCaller = Me
            Main.ShowDialog()
            If Main.DialogResult = Windows.Forms.DialogResult.Retry Then
                'continue
            Else
                Startup = False
            End If
        End While
        Me.Close()
    End Sub
End Class
