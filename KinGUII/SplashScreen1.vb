''' <summary>
''' Splash screen shown while the program starts, and again by About; a click closes it.
''' </summary>
Public NotInheritable Class SplashScreen1
    Inherits System.Windows.Forms.Form

    Private ReadOnly lblTitle As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                                 .Font = New Font("Microsoft Sans Serif", 20, FontStyle.Bold)}
    Private ReadOnly lblVersion As New Label With {.Dock = DockStyle.Bottom, .Height = 40, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.BackColor = Color.White
        Me.Size = New Size(400, 220)
        ' Fill is added before Bottom, and WinForms docks the last-added control first, so the
        ' version strip takes the bottom 40 pixels and the title fills the rest.
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(lblVersion)
        ' Both labels cover the whole form, so clicks land on them and not the form; routing them
        ' to the same handler lets any click close the splash.
        AddHandler lblTitle.Click, AddressOf SplashScreen1_Click
        AddHandler lblVersion.Click, AddressOf SplashScreen1_Click
    End Sub

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An empty assembly title falls back to the assembly name.
        lblTitle.Text = If(My.Application.Info.Title <> "", My.Application.Info.Title, My.Application.Info.AssemblyName)
        lblVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
    End Sub

    Private Sub SplashScreen1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

End Class
