' Describes one metabolite's fitting settings: its pathway position, name and fixed flag, plus an
' initial value and lower and upper bounds held as text. Each numeric setter stores text only if
' it converts to a number from 0 to 1. Out-of-range input shows a message box, while non-numeric
' input is dropped silently; both leave the previous value in place. Option Compare Text makes
' string comparisons case-insensitive.
Option Compare Text

Imports System.ComponentModel

Public Class MetaboliteFF

    Public Sub New()

    End Sub

    Public Sub New(ByVal InitialValue As String)
        Me.InitialValue = InitialValue

    End Sub

''' <summary>
''' Values are assigned through the property setters, so a rejected value leaves that property at
''' its default (0.1, 0.0 or 1.0) without raising an error.
''' </summary>
Public Sub New(ByVal Fixed As Boolean, _
               ByVal InitialValue As String, _
               ByVal LowerBound As String, _
               ByVal UpperBound As String)
    Me.Fixed = Fixed
    Me.InitialValue = InitialValue
    Me.LowerBound = LowerBound
    Me.UpperBound = UpperBound

End Sub

    Public Sub New(ByVal MetabolitePosition As ePosition, MetaboliteName As String)
        Me.MetabolitePosition = MetabolitePosition
        Me.MetaboliteName = MetaboliteName
    End Sub


    <System.ComponentModel.ReadOnly(False), _
    System.ComponentModel.DisplayName("Pathway position"), _
    System.ComponentModel.Description("Metabolite pathway position" & vbCrLf & _
                "A0-F5"), _
    System.ComponentModel.Browsable(True)> _
    Public Property MetabolitePosition As ePosition = ePosition.NotDefined


    <System.ComponentModel.Description("Metabolite Name"), _
           System.ComponentModel.DisplayName("Metabolite Name"), _
           System.ComponentModel.ReadOnly(False), _
           System.ComponentModel.Browsable(True)> _
    Public Property MetaboliteName As String = ""

    <System.ComponentModel.Description(""), _
    System.ComponentModel.DisplayName("Fixed"), _
    System.ComponentModel.ReadOnly(False), _
    System.ComponentModel.Browsable(True)> _
    Public Property Fixed As Boolean = False


    Private m_InitialValue As String = "0.1"
    <System.ComponentModel.Description(""), _
    System.ComponentModel.DisplayName("Initial value"), _
    System.ComponentModel.ReadOnly(False), _
    System.ComponentModel.Browsable(True)> _
    Public Property InitialValue As String
        Get

            Return m_InitialValue
        End Get
        Set(ByVal value As String)
            Try
                ' Comparing the string with a number converts it first, so non-numeric text throws
                ' here and the Catch swallows it. For example, "1.5" passes this test but is
                ' refused with a message at the next one, while "0.25" passes every check and is
                ' stored.
                If value < 0 Then
                    MsgBox("Initial value can't be negative :" & value, MsgBoxStyle.Exclamation)
                    Exit Property
                End If
                If value > 1 Then
                    MsgBox("Initial value can't be > 1 :" & value, MsgBoxStyle.Exclamation)
                    Exit Property
                End If
                ' Decimal.Parse is the final format check: the value is stored only if it also
                ' parses as Decimal, because a failure jumps to the Catch.
                Decimal.Parse(value)
                m_InitialValue = value
            Catch e As Exception
            End Try
        End Set
    End Property

    Private m_LowerBound As String = "0.0"
    <System.ComponentModel.Description(""), _
    System.ComponentModel.DisplayName("Lower bound"), _
    System.ComponentModel.ReadOnly(False), _
    System.ComponentModel.Browsable(True)> _
    Public Property LowerBound As String
        Get
            Return m_LowerBound
        End Get
        Set(ByVal value As String)
            Try
                ' The rules match InitialValue: 0 and 1 themselves are accepted, and anything
                ' outside that range shows a message and keeps the old bound.
                If value < 0 Then
                    MsgBox("Lower boundary value can't be negative :" & value, MsgBoxStyle.Exclamation)
                    Exit Property
                End If
                If value > 1 Then
                    MsgBox("Lower boundary value can't be > 1 :" & value, MsgBoxStyle.Exclamation)
                    Exit Property
                End If
                Decimal.Parse(value)
                m_LowerBound = value
            Catch e As Exception

            End Try
        End Set
    End Property

    Private m_UpperBound As String = "1.0"
    <System.ComponentModel.ReadOnly(False), _
    System.ComponentModel.DisplayName("Upper bound"), _
    System.ComponentModel.Description(" 'inf' for infinite "), _
    System.ComponentModel.Browsable(True)> _
    Public Property UpperBound As String
        Get
            Return m_UpperBound
        End Get
        Set(ByVal value As String)
            Try
                ' Any casing of "inf" skips parsing and the range tests and is stored exactly as
                ' typed. Other text must parse as Decimal before the range tests, and a Nothing
                ' value throws on ToLower and is ignored.
                If value.ToLower <> "inf" Then
                    Decimal.Parse(value)
                    If value < 0 Then
                        MsgBox("Upper boundary value can't be negative :" & value, MsgBoxStyle.Exclamation)
                        Exit Property
                    End If
                    If value > 1 Then
                        MsgBox("Upper boundary value can't be > 1 :" & value, MsgBoxStyle.Exclamation)
                        Exit Property
                    End If
                End If
                m_UpperBound = value
            Catch e As Exception
            End Try
        End Set
    End Property

End Class
