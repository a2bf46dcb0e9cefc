' Builds a report appendix in a rich text box. It copies the chosen result text, then for each
' compound in the selector pastes images of the fit and residual graphs through the clipboard. The
' same content goes into the overview form's appendix where that works. Graph and axis titles
' follow their text boxes as they are edited, and they can be saved to user settings along with
' the appendix mode. The finished appendix can be saved as an RTF file and opened.
Imports ZedGraph

Partial Public Class frmKinGUIIResultViewer
    Inherits System.Windows.Forms.Form

    Sub Appendix(ByVal SourceForm As frmKinGUIIResultViewer)

        ' With no compounds in the selector there is nothing to loop over, so the existing
        ' appendix is left as it is.
        If tscbxShowCompounds.Items.Count = 0 Then
            Return
        End If

        ' Clearing first makes each rebuild replace the appendix rather than extend it, and the
        ' result text that follows is shown in Courier New.
        SourceForm.rtbAppendix.Clear()
        SourceForm.rtbAppendix.Font = New Font("Courier New", 8)

        If tsmiStdAppendix.Checked Then
            SourceForm.rtbAppendix.Text = Me.rtfResultStd.Text
        Else
            SourceForm.rtbAppendix.Text = Me.rtfResultDetailed.Text
        End If

        ' Writing to the overview form is best-effort: any exception is swallowed so the local
        ' appendix is still built. Its box is not cleared, so text is appended to whatever it
        ' already holds.
        Try
            If tsmiStdAppendix.Checked Then
                My.Forms.frmOverview.rtbAppendix.AppendText(Me.rtfResultStd.Text)
            Else
                My.Forms.frmOverview.rtbAppendix.AppendText(Me.rtfResultDetailed.Text)
            End If
        Catch ex As Exception
        End Try

        Dim i As Integer
        For i = 0 To tscbxShowCompounds.Items.Count - 1
            ' Both graphs are captured right after compound i is selected, so the images show
            ' whatever the selection change leaves on zedPlot and zedResidues.
            SourceForm.tscbxShowCompounds.SelectedIndex = i

            SourceForm.rtbAppendix.AppendText(ControlChars.CrLf)
            SourceForm.rtbAppendix.AppendText(ControlChars.CrLf)
            SourceForm.rtbAppendix.AppendText(ControlChars.CrLf)

            Try
                My.Forms.frmOverview.rtbAppendix.AppendText(ControlChars.CrLf)
                My.Forms.frmOverview.rtbAppendix.AppendText(ControlChars.CrLf)
                My.Forms.frmOverview.rtbAppendix.AppendText(ControlChars.CrLf)
            Catch Exception As System.Exception
            End Try

            ' Each image travels through the clipboard. It is cleared, loaded with a 500 by 350
            ' image rendered at 300 dpi, then pasted into both boxes. Anything the user had on the
            ' clipboard is overwritten.
            Clipboard.Clear()
            Clipboard.SetImage(SourceForm.zedPlot.GraphPane.GetImage(500, 350, 300))
            SourceForm.rtbAppendix.Paste()

            Try
                My.Forms.frmOverview.rtbAppendix.Paste()
            Catch Exception As System.Exception
            End Try


            Clipboard.Clear()
            Clipboard.SetImage(SourceForm.zedResidues.GraphPane.GetImage(500, 350, 300))
            SourceForm.rtbAppendix.Paste()

            Try
                My.Forms.frmOverview.rtbAppendix.Paste()
            Catch Exception As System.Exception
            End Try

        Next

        SourceForm.rtbAppendix.AppendText(ControlChars.CrLf)
        SourceForm.rtbAppendix.AppendText(ControlChars.CrLf)
        SourceForm.rtbAppendix.AppendText(ControlChars.CrLf)

        Try
            My.Forms.frmOverview.rtbAppendix.AppendText(ControlChars.CrLf)
            My.Forms.frmOverview.rtbAppendix.AppendText(ControlChars.CrLf)
            My.Forms.frmOverview.rtbAppendix.AppendText(ControlChars.CrLf)
        Catch Exception As System.Exception
        End Try

        ' The loop leaves the selector on the last compound, so it is set back to the first.
        SourceForm.tscbxShowCompounds.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Shared handler for all six title boxes. Any edit rewrites every title on both panes, then
    ''' AxisChange recomputes axis layout before the form repaints.
    ''' </summary>
    Private Sub GraphTitlesChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFitTitle.TextChanged, txtFitXAxis.TextChanged, txtFitYAxis.TextChanged, txtResidualsTitle.TextChanged, txtResidualsXAxis.TextChanged, txtResidualsYAxis.TextChanged
        myPaneFit.Title.Text = txtFitTitle.Text
        myPaneFit.YAxis.Title.Text = txtFitYAxis.Text
        myPaneFit.XAxis.Title.Text = txtFitXAxis.Text

        myPaneResidue.Title.Text = txtResidualsTitle.Text
        myPaneResidue.YAxis.Title.Text = txtResidualsYAxis.Text
        myPaneResidue.XAxis.Title.Text = txtResidualsXAxis.Text

        Me.zedPlot.AxisChange()
        Me.zedResidues.AxisChange()

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Stores the current titles and appendix mode in user settings, and Save writes them out so
    ''' they persist.
    ''' </summary>
    Private Sub tsmiSaveTitle2pref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSaveTitle2pref.Click

        My.Settings.FitTitle = txtFitTitle.Text
        My.Settings.FitYAxis = txtFitYAxis.Text
        My.Settings.FitXAxis = txtFitXAxis.Text
        My.Settings.ResidueTitle = txtResidualsTitle.Text
        My.Settings.ResidueYAxis = txtResidualsYAxis.Text
        My.Settings.ResidueXAxis = txtResidualsXAxis.Text
        My.Settings.AppendixStd = tsmiStdAppendix.Checked

        My.Settings.Save()

    End Sub

    Private Sub SaveAppendixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAppendixToolStripMenuItem.Click
        Dim fdlgSaveFile As New SaveFileDialog()

        With fdlgSaveFile
            .Title = "Save Appendix rtf to file"
            .CheckPathExists = True
            .DefaultExt = ".rtf"
            .Filter = "Rich text file (*.rtf)|*.rtf"
            If .ShowDialog() = DialogResult.OK Then

                ' After saving as RTF, Process.Start opens the file with the program the system
                ' associates with it.
                Me.rtbAppendix.SaveFile(.FileName, RichTextBoxStreamType.RichText)

                System.Diagnostics.Process.Start(.FileName)
            End If
        End With
    End Sub

    Private Sub tsmiStdAppendix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiStdAppendix.Click

        ' The check state is flipped by hand, then the appendix is rebuilt from the result text
        ' that matches the new state.
        tsmiStdAppendix.Checked = Not tsmiStdAppendix.Checked
        Appendix(Me)

    End Sub

End Class
