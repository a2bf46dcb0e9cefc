' Shows two image files, a density plot and a correlation plot, in the two panels of a split
' container. The constructor takes both paths, stores them in public fields, loads each picture
' box from its path and shows the paths in the status label and the tooltips. The menu handlers
' choose which panel is visible, flip the split orientation, or open either image in the program
' associated with its file type. The right-click handlers on the images also open those files. All
' of these handlers read the stored fields, so the paths set in the constructor are the ones they
' use.
Imports System.Drawing

Public Class frmMCMCGraphs

    Public DensityFile As String
    Public CorrelationFile As String

    Public Sub New(ByVal DensityFile As String, ByVal CorrelationFile As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Setting the application's CurrentCulture to en-US changes number and date formatting for
        ' the whole UI thread, not only for this form.
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Me.Text = "KinGUII MCMC Viewer"

        Me.DensityFile = DensityFile
        Me.CorrelationFile = CorrelationFile

        ' PictureBox.Load reads the file synchronously, so a missing or unreadable image throws
        ' here and the form is never constructed.
        Me.pbCorrelation.Load(CorrelationFile)
        Me.pbDensity.Load(DensityFile)

        Me.tsslblFilenames.Text = "Density file: " & DensityFile & vbNewLine & _
                                  "Correl. file: " & CorrelationFile

        Me.ToolTip.SetToolTip(Me.pbCorrelation, CorrelationFile)
        Me.ToolTip.SetToolTip(Me.pbDensity, DensityFile)

    End Sub

    Private Sub tsmiExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExit.Click

        Me.Close()

    End Sub

    Private Sub tsmiShowDensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiShowDensity.Click

        ' pbDensity sits in Panel2 and pbCorrelation in Panel1.
        Me.SplitContainer.Panel1Collapsed = True
        Me.SplitContainer.Panel2Collapsed = False

    End Sub

    Private Sub tsmiShowCorrelation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiShowCorrelation.Click

        ' This is the mirror of the density-only view: Panel2, which holds the density plot, is
        ' hidden.
        Me.SplitContainer.Panel1Collapsed = False
        Me.SplitContainer.Panel2Collapsed = True

    End Sub

    Private Sub tsmiShowBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiShowBoth.Click

        Me.SplitContainer.Panel1Collapsed = False
        Me.SplitContainer.Panel2Collapsed = False

    End Sub

    Private Sub tsmiDensityGraph2CLPboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim img As Image = pbDensity.Image

        Clipboard.Clear()
        Clipboard.SetImage(img)

    End Sub

    Private Sub tsmiChangeSplitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiChangeSplitter.Click

        ' Vertical orientation places the panels side by side and horizontal stacks them, so each
        ' click switches between the two layouts.
        If Me.SplitContainer.Orientation = Orientation.Vertical Then
            Me.SplitContainer.Orientation = Orientation.Horizontal
        Else
            Me.SplitContainer.Orientation = Orientation.Vertical
        End If


    End Sub

    Private Sub tsmiDensityGraphFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiDensityGraphFile.Click

        ' Process.Start with a file path opens the file in whatever application the shell
        ' associates with its extension.
        Process.Start(DensityFile)

    End Sub

    Private Sub tsmiCorrelationGraphFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiCorrelationGraphFile.Click

        Process.Start(CorrelationFile)

    End Sub

    Private Sub pbCorrelation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCorrelation.Click

        ' The cast treats the Click as coming from the mouse; only a right click opens the file,
        ' and a left click does nothing.
        Dim MouseArgs As MouseEventArgs = CType(e, MouseEventArgs)

        If MouseArgs.Button = Windows.Forms.MouseButtons.Right Then

            Process.Start(CorrelationFile)

        End If

    End Sub

    Private Sub pbDensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbDensity.Click

        Dim MouseArgs As MouseEventArgs = CType(e, MouseEventArgs)

        If MouseArgs.Button = Windows.Forms.MouseButtons.Right Then

            Process.Start(DensityFile)

        End If

    End Sub

End Class
