' Holds one fit parameter of a kinetic model as strings: its initial value, its lower and upper
' bounds, and whether it is fixed. Each setter checks the text and keeps the old value on bad
' input, mostly with a message box. On success it stores the value and raises update. The class
' handles its own update event by regenerating the R list fragment through createScript and
' storing it. The ScriptOut getter, by contrast, builds a fresh fragment under the name "ParName".
' Values stay strings and are written into the script as entered, with "Inf" allowed as the upper
' bound.
Option Compare Text
Imports PropertyGridEx
Imports System.ComponentModel
Public Class KineticParameter

    Sub New()
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")

    End Sub
    Sub New(ByVal InitialValue As String)
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Me.InitialValue = InitialValue
    End Sub
    Sub New(ByVal InitialValue As String, ByVal ParameterName As String)
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Me.InitialValue = InitialValue
        Me.ParameterName = ParameterName
    End Sub
    ''' <summary>
    ''' Unlike the other constructors, this one leaves the culture unchanged. Each value still goes
    ''' through its property setter, so invalid text is refused and the field keeps its default.
    ''' </summary>
    Sub New(ByVal Fixed As Boolean, ByVal InitialValue As String, ByVal LowerBound As String, ByVal UpperBound As String, ByVal ParameterName As String)
        Me.Fixed = Fixed
        Me.InitialValue = InitialValue
        Me.LowerBound = LowerBound
        Me.UpperBound = UpperBound
        Me.ParameterName = ParameterName
    End Sub
    Public Event update()
    Public Event inputError(ByVal msg As String)

    Private m_Fixed As Boolean = False
    <DisplayName("Fixed")> _
    <[ReadOnly](False)> _
    <DefaultValue(False)> _
    <Description("Is this parameter to be optimized or fix")> _
    <Browsable(True)> _
    Property Fixed() As Boolean
        Get
            Return m_Fixed
        End Get
        Set(ByVal value As Boolean)
            m_Fixed = value
            ' Raises update on every assignment, even when the value is unchanged.
            RaiseEvent update()
        End Set
    End Property

    ''' <summary>
    ''' Used only when no initial value is passed; the model classes pass their own.
    ''' </summary>
    Private m_InitialValue As String = "0.2"
    <Description("The initial parameter value" & vbCrLf & _
                        "must be => 0 ")> _
    <DisplayName("Initial value")> _
    <[ReadOnly](False)> _
    <Browsable(True)> _
    Property InitialValue() As String
        Get
            Return m_InitialValue
        End Get
        Set(ByVal value As String)
            Try
                ' Zero is accepted and negatives are refused. Text that Double.Parse rejects
                ' throws into the Catch, which also keeps the old value. Only an accepted value
                ' raises update.
                If Double.Parse(value) < 0 Then
                    MsgBox("Initial value can't be negative : " & value, MsgBoxStyle.Exclamation, "Input Error")
                    Exit Property
                End If
                m_InitialValue = value
                RaiseEvent update()

            Catch ex As Exception
                MsgBox("General Error in 'Initial value' : " & value & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "General Error")
            End Try
        End Set

    End Property

    Private m_LowerBound As String = "0.0"
    <Description("Lower boundary of the parameter" & vbCrLf & _
                        "must be >= 0 ")> _
    <DefaultValue("0.0")> _
    <[ReadOnly](False)> _
    <Browsable(True)> _
    <DisplayName("Lower bound")> _
    Property LowerBound() As String
        Get
            Return m_LowerBound
        End Get
        Set(ByVal value As String)
            Try
                ' Text must pass both CDbl and Double.Parse to be stored. Zero is allowed here,
                ' unlike for the upper bound.
                If CDbl(value) < 0 Then
                    MsgBox("Lower boundary value can't be negative : " & value, MsgBoxStyle.Exclamation, "Input Error")
                    Exit Property
                Else
                    Double.Parse(value)
                End If
                m_LowerBound = value
                RaiseEvent update()

            Catch ex As Exception
                MsgBox("General Error in 'Lower bound' : " & value & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "General Error")
            End Try
        End Set

    End Property

    Private m_UpperBound As String = "Inf"
    <Description("Upper boundary of the parameter" & vbCrLf & _
                        "'inf' for infinite, must be > 0 ")> _
    <DefaultValue("inf")> _
    <[ReadOnly](False)> _
    <Browsable(True)> _
    <DisplayName("Upper bound")> _
    Property UpperBound() As String
        Get
            Return m_UpperBound
        End Get
        Set(ByVal value As String)
            Try
                Try
                    ' "inf" in any letter case is stored as R's "Inf" and leaves at once, without
                    ' raising update.
                    If value.ToLower <> "inf" Then
                        Double.Parse(value)
                    Else
                        m_UpperBound = "Inf"
                        Exit Property
                    End If
                Catch ex As Exception
                    ' Text that is neither "inf" nor a number is dropped here without any message,
                    ' leaving the previous bound in place.
                    Exit Property
                End Try
                ' The upper bound must be strictly positive. For example, "0" is refused and the
                ' stored bound is unchanged.
                If CDbl(value) <= 0 Then
                    MsgBox("Upper boundary value can't be negative or zero : " & value)
                    Exit Property
                End If
                m_UpperBound = value
                RaiseEvent update()

            Catch ex As Exception
                MsgBox("General Error in 'Upper bound' : " & value & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "General Error")
            End Try

        End Set

    End Property

    <Description("")> _
    <System.Xml.Serialization.XmlIgnore()> _
    <[ReadOnly](True)> _
    <Browsable(False)> _
    Property ScriptOut() As String()
        Get
            ' Starts empty, so a failure in createScript returns no lines instead of throwing into
            ' the grid. "ParName" is only a placeholder name for this view.
            Dim theScript() As String = New String() {}
            Try
                theScript = Me.createScript("ParName", 6).ToArray
            Catch ex As Exception

            End Try
            Return theScript
        End Get
        Set(ByVal value As String())
            m_ScriptOut = value
        End Set
    End Property
    Private m_ScriptOut() As String

    Function createScript(ByVal ParameterName As String, ByVal Offset As Integer) As List(Of String)
        Dim Lines2Add As New List(Of String)
        Dim theLine As String = ""
        Dim theAddline As String = ""
        ' A parameter still carrying the default name adopts the name passed in. Under Option
        ' Compare Text this comparison ignores letter case.
        If Me.ParameterName = "ParameterName" Then
            Me.ParameterName = ParameterName
        End If
        If Offset < ParameterName.Length + 2 Then
            Offset = ParameterName.Length + 2
        End If

        theLine = ParameterName & " ="
        ' Right-aligns "name =" within Offset columns so names of different lengths line up. At
        ' offset 7, "k1" becomes "   k1 =" and "alpha" stays "alpha =", so both opening lines
        ' become 13 characters once " list(" is added.
        theLine = theLine.PadLeft(Offset)
        theLine = theLine & " list("
        ' Offset becomes the width of the opening text, so the fixed, lower and upper lines start
        ' directly under "ini". For "alpha" at offset 7 this gives "alpha = list(ini   = 0.1,"
        ' followed by "fixed = 0,", "lower = 0.0," and "upper = Inf),", each indented 13 spaces.
        Offset = theLine.Length
        Lines2Add.Add(theLine & "ini   = " & m_InitialValue & ",")

        Offset = theLine.Length
        If Fixed Then
            theAddline = "fixed = 1,"
        Else
            theAddline = "fixed = 0,"
        End If
        ' Padding to Offset plus the text length puts exactly Offset spaces in front.
        Lines2Add.Add(theAddline.PadLeft(Offset + theAddline.Length))
        theAddline = "lower = " & LowerBound & ","
        Lines2Add.Add(theAddline.PadLeft(Offset + theAddline.Length))
        ' Closes this parameter's list; the trailing comma lets another parameter's block follow.
        theAddline = "upper = " & UpperBound & "),"
        Lines2Add.Add(theAddline.PadLeft(Offset + theAddline.Length))
        Return Lines2Add
    End Function
    <System.Xml.Serialization.XmlIgnore()> _
    <Browsable(False)> _
    Public Property ParameterName As String = "ParameterName"

    Private Sub KineticParameter_update() Handles Me.update
        ' Runs after each accepted change. It rebuilds the fragment under the current
        ' ParameterName at offset 6 and stores it through the ScriptOut setter.
        Me.ScriptOut = Me.createScript(Me.ParameterName, 6).ToArray
    End Sub

End Class
