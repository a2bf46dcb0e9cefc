Imports Xunit

Public Class SettingsTests

    <Fact>
    Public Sub CancellingTheFolderPickerKeepsThePaths()
        Dim folder = IO.Path.GetTempPath
        With New Settings.GeneralSettings().ProjectSettings
            .WorkingPath = folder
            .TrialPath = folder
            ' Each "?" assignment comes after a dialog answer of Nothing; the asserts show that
            ' both paths keep the temp folder.
            PathWayTests.AnswerDialog(Nothing)
            .WorkingPath = "?"
            PathWayTests.AnswerDialog(Nothing)
            .TrialPath = "?"
            Assert.Equal(folder, .WorkingPath)
            Assert.Equal(folder, .TrialPath)
        End With
    End Sub

End Class
