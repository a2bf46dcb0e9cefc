' Keeps a project's working folder, trial folder, trial name and soil or surface-water/sediment
' choice for a property grid. Entering '?' in a path opens a folder picker seeded from the current
' paths. A trial folder is accepted only if it exists. When no trial name is set yet, the folder's
' last segment, stripped to letters and digits, becomes the trial name. ProjectPath and
' ProjectName ignore the value they are given and copy the trial path and trial name at the moment
' they are assigned.
Option Compare Text

Imports System
Imports System.IO
Imports System.Windows
Imports System.Windows.Forms
Imports System.Globalization
Public Class ProjectSettings

    ''' <summary>
    ''' Empty strings mean "not set", and the path setters also treat an assigned "" as "leave
    ''' unchanged".
    ''' </summary>
    Private myWorkingPath As String = ""
    Private myProjectPath As String = ""
    Private myTrialPath As String = ""

    Private m_ProjectName As String = ""
    Private m_TrialName As String = ""

    Private mySwSedSoil As eSwSedSoil = eSwSedSoil.Soil

    Sub New()
        ' to make sure that strings and numbers can be converted into
        ' Strings and Numbers
        Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' XmlIgnore leaves all three paths out of XML output, so XmlSerializer persists only
    ''' ProjectName, TrialName, SwSedSoil and Comments.
    ''' </summary>
    <System.ComponentModel.Browsable(true)> _
    <System.ComponentModel.DisplayName("Working path")> _
    <System.ComponentModel.Description("Working path , enter '?' for file dialog")> _
    <System.ComponentModel.ReadOnly(False)> _
    <System.Xml.Serialization.XmlIgnore()> _
    Property WorkingPath As String
        Get
            Return myWorkingPath
        End Get
        Set(value As String)
            ' In VB, Nothing equals "", so both leave the path unchanged, as does a cancelled picker.
            If value = "" Then
            ElseIf value.Contains("?") Then
                ' The current working path is passed as the picker's start folder; unlike
                ' TrialPath, the chosen folder is stored without an existence check.
                value = GeneralSettings.selectDirectory(WorkingPath, "")
                If value <> "" Then myWorkingPath = value
            Else
                myWorkingPath = value
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DisplayName("Project path")> _
    <System.ComponentModel.ReadOnly(False)> _
    <System.ComponentModel.Description("Project path , enter '?' for file dialog")> _
    <System.Xml.Serialization.XmlIgnore()> _
    Property ProjectPath As String
        Get
            Return myProjectPath
        End Get
        Set(value As String)
            ' The assigned value is discarded. For example, if TrialPath holds D:\runs\T1, any
            ' assignment here makes ProjectPath D:\runs\T1.
            myProjectPath = myTrialPath
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DisplayName("Trial path")> _
    <System.ComponentModel.ReadOnly(False)> _
    <System.ComponentModel.Description("Trial path , enter '?' for file dialog")> _
    <System.Xml.Serialization.XmlIgnore()> _
    Property TrialPath As String
        Get
            Return myTrialPath
        End Get
        Set(value As String)
            If value = "" Then
            Else
                If value.Contains("?") Then
                    ' The chosen folder is taken below; a cancelled picker gives "", which leaves
                    ' the trial path unchanged.
                    value = GeneralSettings.selectDirectory(TrialPath, WorkingPath)
                End If

                Dim f As FileInfo

                Try
                    ' The FileInfo constructor throws on malformed path text, which skips the
                    ' existence check; the empty Catch then leaves myTrialPath as it was.
                    f = New FileInfo(value)

                    If Directory.Exists(value) Then
                        myTrialPath = value
                    End If

                Catch ex As Exception
                End Try


                ' This runs even when the new path was rejected, so the name then comes from the
                ' previous trial path. GetFileNameWithoutExtension drops any extension, so
                ' 'Study.v2' yields 'Study'.
                If TrialName = "" Then
                    TrialName = Path.GetFileNameWithoutExtension(myTrialPath)
                End If
            End If

        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.DisplayName("Project name")> _
    <System.ComponentModel.Description("Project name taken from the path")> _
    Property ProjectName As String
        Get
            Return m_ProjectName
        End Get
        Set(value As String)
            ' Same pattern as ProjectPath: the value is ignored and the current trial name is
            ' copied.
            m_ProjectName = m_TrialName
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DisplayName("Trial name")> _
    <System.ComponentModel.ReadOnly(True)> _
    <System.ComponentModel.Description("Trial name taken from the path")> _
    Property TrialName As String
        Get
            Return m_TrialName
        End Get
        Set(value As String)
            ' Characters outside a-z, A-Z and 0-9 are dropped, with one warning box for each. For
            ' example, 'Trial 1-b' becomes 'Trial1b' after two warnings.
            Dim newName As String = ""
            For Each ch As Char In value
                If (ch >= "a"c AndAlso ch <= "z"c) OrElse (ch >= "A"c AndAlso ch <= "Z"c) OrElse (ch >= "0"c AndAlso ch <= "9"c) Then
                    newName = newName & ch
                Else
                    MsgBox("Only 'a' to 'z', 'A' to 'Z' and '0' To '9' is allowed", MsgBoxStyle.Exclamation)
                End If
            Next
            value = newName

            Dim f As FileInfo

            Try
                ' FileInfo serves only as a check. An empty cleaned name, for example from input
                ' with no valid characters, throws, so the old name is kept.
                f = New FileInfo(value)

                m_TrialName = value
            Catch ex As Exception
            End Try

        End Set
    End Property


    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DisplayName("SwSed or Soil kinetics")> _
    <System.ComponentModel.Description("Surfacewater/Sediment or Soil kinetics" & vbCrLf &
                                       " std. = Soil")> _
    <System.ComponentModel.ReadOnly(False)> _
    Public Property SwSedSoil As eSwSedSoil
        Get
            Return mySwSedSoil
        End Get
        Set(value As eSwSedSoil)
            mySwSedSoil = value
        End Set
    End Property


    ''' <summary>
    ''' The property starts as an empty array rather than Nothing, so callers can loop over it
    ''' without a null check.
    ''' </summary>
    Public Property Comments() As String() = New String() {}

    Public Enum eSwSedSoil
        Soil
        SwSed
    End Enum
End Class
