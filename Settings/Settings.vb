' Holds the program's settings objects, grouped with attributes for display in a property grid,
' and checks the folder layout of an R installation. Setting RPaths.RPath validates the chosen
' root and its bin\i386, Packages and SourceFunctions subfolders. If a subfolder is missing, the
' root is cleared. The three subfolder properties are always computed from the root and never
' stored. GeneralSettings bundles RPaths with the optimizer, NLLS, IRLS, MCMC and project
' settings, and supplies the shared folder picker that RPath opens when the user types '?'.
Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Globalization
Imports System.Xml.Serialization
Imports System.Runtime.CompilerServices


Public Class Settings
End Class

Public Class RPaths
    Private myRPath As String
    Sub New()
        myRPath = ""
        ' Each new instance sets the application's culture to en-US, so later formatting and
        ' parsing on this thread follow en-US conventions.
        Application.CurrentCulture = New CultureInfo("en-US")
    End Sub

    <Category("R-Paths")> _
    <Browsable(False)> _
    <[ReadOnly](False)> _
    <DisplayName("Path to R")> _
    <Description("Path to R , looks like 'R-x.xx.x'" + vbNewLine + _
                 "enter '?' for file dialog")> _
        Public Property RPath() As String
        Get
            Return myRPath
        End Get
        Set(ByVal value As String)
            ' An empty value is ignored and leaves the stored path unchanged.
            If value = "" Then
            Else
                If value.Contains("?") Then
                    ' A '?' anywhere in the input opens the folder picker. A cancelled picker
                    ' returns "" and keeps the stored path.
                    value = GeneralSettings.selectDirectory(RPath)
                    If value = "" Then Exit Property
                    myRPath = value
                Else
                    myRPath = value
                End If

                ' The assignments below to RExecPath, RPackages and RSourceFunctions go to setters
                ' that discard the value. The checks read back the getters, which combine the
                ' just-stored root; for example, root C:\R gives C:\R\bin\i386.
                Try
                    If Not Directory.Exists(myRPath) Then

                        MsgBox("'" + myRPath + "' is not a valid 'R' path", MsgBoxStyle.Critical, "Wrong 'R' path")
                        Exit Property
                    Else
                        RExecPath = Path.Combine(myRPath, "bin\i386")
                        If Not Directory.Exists(RExecPath) Then
                            MsgBox("Path to R-Executables not exists" + vbNewLine + RExecPath, MsgBoxStyle.Critical, _
                                   "Path doesn't exists")
                            ' A missing subfolder clears the root, so RPath then reads "" and each
                            ' derived getter yields only the bare subfolder name.
                            myRPath = ""
                            RExecPath = ""
                            Exit Property
                        End If

                        RPackages = Path.Combine(myRPath, "Packages")
                        If Not Directory.Exists(RPackages) Then
                            MsgBox("Path to R-Packages not exists" + vbNewLine + RPackages, MsgBoxStyle.Critical, _
                                   "Path doesn't exists")
                            myRPath = ""
                            RPackages = ""
                            Exit Property
                        End If

                        RSourceFunctions = Path.Combine(myRPath, "SourceFunctions")
                        If Not Directory.Exists(RSourceFunctions) Then
                            MsgBox("Path to R-Sourcefunctions not exists" + vbNewLine + RSourceFunctions, MsgBoxStyle.Critical, _
                                   "Path doesn't exists")
                            myRPath = ""
                            RSourceFunctions = ""
                            Exit Property
                        End If
                    End If
                Catch ex As Exception
                    ' Exceptions raised during the checks are shown in a message box instead of
                    ' propagating to the caller.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If

        End Set
    End Property
    ''' <summary>
    ''' Read-only in the property grid. The getter always derives the value from RPath, and the
    ''' setter ignores assignments.
    ''' </summary>
    <[ReadOnly](True)> _
 Public Property RPackages() As String
        Get
            Return Path.Combine(RPath, "Packages")
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    <[ReadOnly](True)> _
    Public Property RExecPath() As String
        Get
            Return Path.Combine(RPath, "bin\i386")
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    <[ReadOnly](True)> _
    Public Property RSourceFunctions() As String
        Get
            Return Path.Combine(RPath, "SourceFunctions")
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class

Public Class GeneralSettings
    Public Const Category As String = "General Settings"

    Sub New()
        Application.CurrentCulture = New CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' XmlIgnore keeps the R paths out of XML serialization of this object, while the other
    ''' settings objects are included. Each property starts as a new default instance.
    ''' </summary>
    <Browsable(True)> <XmlIgnore> _
    Public Property RPaths As New RPaths

    Public Property GeneralOptimizerSettings As New GeneralOptimizerSettings
    Public Property NLLSSettings As New NLLSSettings
    Public Property IRLSSettings As New IRLSSettings
    Public Property MCMCSettings As New MCMCSettings
    Public Property ProjectSettings As New ProjectSettings


    Public Shared Function selectDirectory( _
                               Optional ByVal PropertyName As String = Nothing, _
                               Optional ByVal StartDir As String = "") As String
        ' Using disposes the dialog on every exit path, including the early Return.
        Using newFBD As New FolderBrowserDialog

        With newFBD
            ' Reset clears earlier dialog state before the description and start folder are
            ' applied. A Nothing PropertyName concatenates as empty text.
            .Reset()
            .Description = "Select " + PropertyName + " directory"
            .ShowNewFolderButton = True
            If Not StartDir = "" Then
                .SelectedPath = StartDir
            End If

            ' The chosen folder is returned only when the user confirms and the folder exists.
            ' Cancelling or choosing a missing folder falls through to "".
            If .ShowDialog = DialogResult.OK AndAlso Directory.Exists(.SelectedPath) Then
                Return .SelectedPath
            End If
        End With
        End Using
        Return ""
    End Function
End Class
