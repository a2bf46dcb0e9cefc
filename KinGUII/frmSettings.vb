' Builds a property grid of settings and keeps the R and working folder values in step between the
' persisted My.Settings store and the shared settings object reached through frmStart.Main. Each
' init routine adds one group of rows to PGridSettings, and callers choose which groups appear by
' which routines they call. Edits arrive in PropertyValueChanged, which picks the target by row
' label, copies the value, saves My.Settings and redraws the grid. String comparisons in this file
' ignore case.
Option Compare Text

Imports ToolBox.Common
Public Class frmSettings


#Region " Constructors "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Me.Text = "KinGUII" & " v" & My.Application.Info.Version.ToString()
        initPGrid(PGridSettings, New System.Drawing.Font("Courier New", 12))
        ' Reads frmStart.Main, so that field must be set before this form is created; a saved
        ' working folder replaces the project's one here.
        If My.Settings.myWorkingDir <> "" Then frmStart.Main.MySettings.ProjectSettings.WorkingPath = My.Settings.myWorkingDir

    End Sub
#End Region


    Public Sub initOptimizer()
        AddClass2PGrid(frmStart.Main.MySettings.GeneralOptimizerSettings, PGridSettings, "Optimizer", "General", "General optimizer settings", True, False, True, eBowserStyle.Folder)
        AddClass2PGrid(frmStart.Main.MySettings.NLLSSettings, PGridSettings, "Optimizer", "NLLS", "Non linear least square settings", True, False, True, eBowserStyle.Folder)
        AddClass2PGrid(frmStart.Main.MySettings.IRLSSettings, PGridSettings, "Optimizer", "IRLS", "Iteratively reweighted least square settings", True, False, True, eBowserStyle.Folder)
        AddClass2PGrid(frmStart.Main.MySettings.MCMCSettings, PGridSettings, "Optimizer", "MCMC", "Markov Chain Monte Carlo settings", True, False, True, eBowserStyle.Folder)
    End Sub

    ''' <summary>
    ''' System path rows are added first, so calling this routine alone gives both groups.
    ''' </summary>
    Public Sub initProjectPaths()
        initSystemPaths()
        AddProperty2PGrid(frmStart.Main.MySettings.ProjectSettings, "TrialPath", PGridSettings, "Paths", "Trial path", "Trial path" & vbCrLf & "enter '?' for Directory browse dialog", True, False, True, eBowserStyle.FileAndFolder)
        AddProperty2PGrid(frmStart.Main.MySettings.ProjectSettings, "SwSedSoil", PGridSettings, "Study Type", "Sw/Sed or Soil kinetics", "Surfacewater/Sediment or Soil kinetics", True, False, True, eBowserStyle.FileAndFolder)
    End Sub

    Public Sub initMetadata()
        AddProperty2PGrid(frmStart.Main.MySettings.ProjectSettings, "TrialName", PGridSettings, "Metadata", "Trial name", "Do not use special chars like '-', space, '?', '\' etc." & vbCrLf & "Will be used as part of the filename", True, False, True, eBowserStyle.FileAndFolder)
        AddProperty2PGrid(frmStart.Main.MySettings.ProjectSettings, "Comments", PGridSettings, "Metadata", "Trial comments", "Comments for this trial", True, False, True, eBowserStyle.FileAndFolder)
    End Sub

    Public Sub initSystemPaths()
        ' These rows edit My.Settings directly; PropertyValueChanged mirrors them into the main
        ' settings by label.
        ' The saved R folder is mirrored first, so that a cancelled folder picker keeps it.
        If IO.Directory.Exists(My.Settings.myRPath) Then frmStart.Main.MySettings.RPaths.RPath = My.Settings.myRPath
        AddProperty2PGrid(My.Settings, "myRPath", PGridSettings, "System Paths", "Path to R", "Path to R , looks like 'R-x.xx.x'" & vbCrLf & "enter '?' for Directory browse dialog", True, False, True, eBowserStyle.FileAndFolder)
        AddProperty2PGrid(My.Settings, "myWorkingDir", PGridSettings, "System Paths", "Working directory", "Working directory" & vbCrLf & "enter '?' for Directory browse dialog", True, False, True, eBowserStyle.FileAndFolder)
    End Sub

    Private Sub PGridSettings_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PGridSettings.KeyPress
        ' Only keystrokes made while the row labelled Trial name is selected are inspected,
        ' matching the label set in initMetadata; characters outside letters and digits match no
        ' case and pass through untouched.
        If PGridSettings.SelectedGridItem.Label = "Trial name" Then
            Dim mystr As String = ""
            Select Case e.KeyChar
                Case "A"c To "Z"c, "a"c To "z"c, "0"c To "9"c
                    mystr = mystr & e.KeyChar
                    If mystr.Length > 9 Then e.Handled = True
            End Select
        End If
    End Sub

    Private Sub PGridSettings_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PGridSettings.PropertyValueChanged
        Dim mystr As String = e.ChangedItem.Label
        ' The row is found by its label text, so these cases must stay identical to the labels
        ' given in initSystemPaths, or edits are no longer mirrored.
        Select Case mystr
            Case "Path to R"
                frmStart.Main.MySettings.RPaths.RPath = CStr(e.ChangedItem.Value)
                ' Read back from the main settings rather than from the edit, so the stored value
                ' is whatever the RPath setter kept.
                My.Settings.myRPath = frmStart.Main.MySettings.RPaths.RPath
            Case "Working directory"
                frmStart.Main.MySettings.ProjectSettings.WorkingPath = CStr(e.ChangedItem.Value)
                My.Settings.myWorkingDir = frmStart.Main.MySettings.ProjectSettings.WorkingPath
        End Select
        ' Saved after every edit, including rows outside these two cases, and the grid is
        ' refreshed so it shows the values read back from the settings.
        My.Settings.Save()
        Me.PGridSettings.Refresh()
    End Sub
End Class
