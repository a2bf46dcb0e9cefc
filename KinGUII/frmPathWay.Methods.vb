' Code-behind for the pathway form: it fills in missing folder settings, saves and loads the model
' as XML, resets the pathway, and handles the menu and compartment clicks. File and model work is
' passed to MyKinGUIIControls, and the outcome is shown in tsStatusLabel, in black for success and
' red for an error. Loading a model replaces MySettings, and saving writes MySettings out with the
' model. Option Compare Text makes the "=" string tests, the InStr matches and the Select Case on
' menu text ignore case.
Option Compare Text

Imports System.IO


Partial Public Class frmPathWay
    Inherits System.Windows.Forms.Form

#Region "Methods Private"


    ''' <summary>
    ''' Check mysettings
    ''' </summary>
    ''' <remarks>
    ''' Check mysettings.MyRpath
    ''' If MyRPath is not set or points to a non-existing path
    ''' search below the parent path of the application directory for "R-"
    ''' Use the first location found as new MyRPath / do this only once
    ''' </remarks>
    Private Sub checkPaths()

        ' Check for MyRPath
        Dim AppDir As String = ""
        Dim foundDirs() As String = {}

        Dim AppParentDir As String = ""
        Dim tmpList As New List(Of String)

        ' When isNetworkDeployed is true, nothing is checked and both settings stay as they are.
        If isNetworkDeployed Then
        Else

            ' AppDir is the parent of the application folder, and AppParentDir is that folder's
            ' parent. For an application in C:\P\K\App, AppDir is C:\P\K and the folder searched
            ' is C:\P.
            AppDir = IO.Directory.GetParent(My.Application.Info.DirectoryPath).FullName

            AppParentDir = My.Computer.FileSystem.GetParentPath(AppDir)
            ' When the application runs from a bin folder, the search uses a fixed directory
            ' instead of the computed grandparent.
            If AppDir.EndsWith("bin") Then
                AppParentDir = "D:\VS201Projects\KinGUII\Release\KinGUII"
            End If

            ' Check mySettings
            If My.Settings.myWorkingDir = "" OrElse Not IO.Directory.Exists(My.Settings.myWorkingDir) _
            Then
                Try
                    ' The array is cleared before each search, so if GetDirectories throws, the
                    ' result is empty rather than left over from an earlier search.
                    foundDirs = {}
                    foundDirs = IO.Directory.GetDirectories(AppParentDir)
                    ' The match is on the folder name only and ignores case, so both
                    ' "MyWorkingDir" and "workingdir2" qualify.
                    foundDirs = foundDirs.Where(Function(d) InStr(IO.Path.GetFileName(d), "WorkingDir") > 0).ToArray
                Catch ex As Exception
                End Try
                ' The setting is taken only if exactly one folder matches; with no match or
                ' several matches, it stays unchanged.
                If foundDirs.Length = 1 Then
                    My.Settings.myWorkingDir = foundDirs.First
                    tmpList.Add("'Working directory' set to " & My.Settings.myWorkingDir)
                Else
                End If
            End If

            ' Directory.Exists returns False for an empty string, so an unset path also starts the
            ' search.
            If Not IO.Directory.Exists(My.Settings.myRPath) Then
                Try
                    ' This clears the matches from the working-directory search, so a failed
                    ' listing here cannot reuse them.
                    foundDirs = {}
                    foundDirs = IO.Directory.GetDirectories(AppParentDir)
                    ' Only the folder name is matched, not the AppParentDir part of the path.
                    foundDirs = foundDirs.Where(Function(d) InStr(IO.Path.GetFileName(d), "R-") > 0).ToArray
                Catch ex As Exception
                End Try
                ' As above, the R path is only set when there is exactly one "R-" candidate.
                If foundDirs.Length = 1 Then
                    My.Settings.myRPath = foundDirs.First
                    tmpList.Add("'R' installation directory' set to " & My.Settings.myRPath)
                Else
                End If
            End If

        End If

    End Sub


    ''' <summary>
    ''' Save the model to an XML file
    ''' </summary>
    ''' <returns>complete path/filename if save is success, "" otherwise</returns>
    ''' <remarks></remarks>
    Private Function saveKinGUIIModel() As String
        Dim saveAs As New SaveFileDialog
        Dim _filename As String = ""

        With saveAs
            ' Reset clears any earlier dialog state before the options are set.
            .Reset()
            .AutoUpgradeEnabled = True
            ' RestoreDirectory puts the process's current directory back after the dialog closes.
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.myWorkingDir
            .CheckPathExists = True
            .AddExtension = True
            .DefaultExt = "xml"
            .Filter = "KinGUII model xml files (*.xml)|*.xml"

            ' Cancelling returns "" before anything is written, so callers can treat "" as "not
            ' saved" in both the cancel case and the error case.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                _filename = .FileName
            Else
                tsStatusLabel.ForeColor = Color.Black
                tsStatusLabel.Text = "IO dialog aborted by user"
                Return ""
            End If
        End With

        Try
            ' The form's controls and the current MySettings are both written to the chosen file.
            MyKinGUIIControls.saveKinGUII2XML(Me, _filename, MySettings)
            tsStatusLabel.ForeColor = Color.Black
            tsStatusLabel.Text = "KinGUII model saved as '" & _filename & "'"
            Return _filename
        Catch ex As Exception
            tsStatusLabel.ForeColor = Color.Red
            tsStatusLabel.Text = ex.Message
            Return ""
        End Try


    End Function

    ''' <summary>
    ''' Load the model from an XML file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub loadKinGUIIModel()
        Dim openDialog As New OpenFileDialog
        Dim _filename As String = ""
        Dim _kinGUIIinfo As New KinGUIIControls.KinGUIIXMLInfo
        With openDialog
            .Reset()
            .AutoUpgradeEnabled = True
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.myWorkingDir
            .CheckFileExists = True
            .AddExtension = True
            .DefaultExt = "xml"
            .Filter = "KinGUII xml files (*.xml)|*.xml"

            ' CheckFileExists means an OK result always names an existing file.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                _filename = .FileName
            Else
                tsStatusLabel.ForeColor = Color.Black
                tsStatusLabel.Text = "IO dialog aborted by user"
                Exit Sub
            End If

        End With
        Try

            ' Loading rebuilds the form's controls from the file and returns an object that
            ' carries the stored settings.
            _kinGUIIinfo = MyKinGUIIControls.loadKinGUIIControlsFromXML(Me, _filename)
            tsStatusLabel.ForeColor = Color.Black
            tsStatusLabel.Text = "Load KinGUII model from '" & _filename & "'"
            ' Only a loaded model replaces the settings; a failed load keeps the current ones.
            MySettings = _kinGUIIinfo.Settings
        Catch ex As Exception
            tsStatusLabel.ForeColor = Color.Red
            tsStatusLabel.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Dispose all controls and reset the KinGUII Pathway
    ''' </summary>
    ''' <remarks>Do not reset KinGUII settings!</remarks>
    Private Sub resetPathway()
        Try
            ' Only the pathway controls are reset, and MySettings is left as it is.
            MyKinGUIIControls.resetKinGUII(Me)
            tsStatusLabel.ForeColor = Color.Black
            tsStatusLabel.Text = "Reset KinGUII Pathway OK"
        Catch ex As Exception
            tsStatusLabel.ForeColor = Color.Red
            tsStatusLabel.Text = ex.Message
        End Try
    End Sub

#End Region 'Methods

#Region "Methods Event Handlers"


    ''' <summary>
    ''' Shared click handler for thirteen compartment controls. The DirectCast relies on every
    ''' handled sender being a KinGUIICompartment.
    ''' </summary>
    Private Sub Compartment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmpA0.Click, CmpA1.Click, CmpB1.Click, CmpC1.Click, CmpD1.Click, CmpA2.Click, CmpA3.Click, CmpB2.Click, CmpB3.Click, CmpC2.Click, CmpC3.Click, CmpD2.Click, CmpD3.Click
        Dim _sender As KinGUIIControls.KinGUIICompartment
        _sender = DirectCast(sender, KinGUIIControls.KinGUIICompartment)

        Try
            ' A compartment with no residue data, or an empty data array, opens no dialog. If the
            ' check itself throws, the error is swallowed and the dialog still opens.
            If IsNothing(_sender.CompartmentResidueData) OrElse _sender.CompartmentResidueData.ResidueData.Length = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            ' do nothing
        End Try


        ' The properties dialog is modal and gets the clicked compartment. It is disposed
        ' afterwards, and focus returns to this form.
        Dim frm As New frmModelProperties(_sender)
        frm.ShowDialog()
        frm.Dispose()
        Me.Focus()

    End Sub

    Private Sub tsmiLoadResidueData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiLoadResidueData.Click
        Try
            ' New data is refused while residue data is already assigned, so the workspace has to
            ' be reset first.
            If Not IsNothing(frmResidueData.ResidueData.CompartmentResidueData) Then
                MsgBox("Please use 'File->Reset Workspace' to clean up before reading new data", MsgBoxStyle.Exclamation, "Reset Workspace")
                Exit Sub
            End If

            ' The residue dialog is shown only when loadResidueData returns True.
            If frmResidueData.loadResidueData Then frmResidueData.ShowDialog()
            ' The status line changes only if a file name was recorded, so cancelling leaves the
            ' old text in place.
            If Not MyResidueData.FileName = "" Then
                tsStatusLabel.Text = "Load residue data from " + MyResidueData.FileName
            End If

        Catch ex As Exception
            MsgBox("Fatal error reading / reassigning residue data!", MsgBoxStyle.Exclamation)
            ' Any failure sets DialogResult to Retry before closing, so whoever opened this form
            ' can see that the residue data load failed.
            Me.DialogResult = Windows.Forms.DialogResult.Retry
            Me.Close()
        End Try
    End Sub

    Private Sub tsmiSaveKinGUIIModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSaveKinGUIIModel.Click
        saveKinGUIIModel()
    End Sub

    Private Sub tsmiLoadKinGUIIModel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiLoadKinGUIIModel.Click
        loadKinGUIIModel()
    End Sub


    Private Sub tsmiViewRScript_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiViewRScript.Click
        Dim frm As New frmViewScript
        Try
            ' A script viewer with no scripts is never shown, and errors from showing it are
            ' swallowed.
            If IsNothing(frm.RScripts) Then Exit Sub
            frm.ShowDialog()
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Switch view from "all compartments" to "used compartments only" and vice versa
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsmiSwitchView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSwitchView.Click
        Dim _sender As ToolStripMenuItem

        _sender = DirectCast(sender, ToolStripMenuItem)

        ' The menu text itself holds the toggle state. Any text other than "All compartments",
        ' including the initial text, takes the Else branch and calls the switch with False.
        Select Case _sender.Text
            Case "All compartments"
                _sender.Text = "Used compartments only"
                MyKinGUIIControls.switchOnOffNotusedControls(Me, True)
            Case Else
                _sender.Text = "All compartments"
                MyKinGUIIControls.switchOnOffNotusedControls(Me, False)
        End Select


    End Sub


#End Region 'Methods Event Handlers

End Class
