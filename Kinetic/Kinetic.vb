' Groups one instance each of the SFO, HS, FOMC and DFOP classes as browsable, editable
' properties, so a property grid showing a Kinetic object offers all four from one place. Each
' backing field is created with New when a Kinetic is constructed, so a getter returns Nothing
' only if its setter was given Nothing. Creating the HS and FOMC instances runs their
' constructors, which set the application culture to en-US.
Option Compare Text
Imports System.ComponentModel
Public Class Kinetic

    <Description("Single First Order" & vbCrLf & _
    "M(t)=M0*(-k*t)")> _
    <Browsable(True)> _
    <[ReadOnly](False)>
    Public Property SFO() As SFO
        Get
            Return m_SFO
        End Get
        Set(ByVal value As SFO)
            m_SFO = value
        End Set
    End Property
    Private m_SFO As New SFO

    <Description("Hockey Stick" & vbCrLf & _
"M(t)=M(0)*exp(-kFast*min(t,tb))*exp(-kSlow*max(0,t-tb))")> _
    <Browsable(True)> _
    <[ReadOnly](False)>
    Public Property HS() As HS
        Get
            Return m_HS
        End Get
        Set(ByVal value As HS)
            m_HS = value
        End Set
    End Property
    Private m_HS As New HS


    <Description("First Order Multi Compartment" & vbCrLf & _
    "M(t)=M(0)/(t/beta+1)^alpha")> _
    <Browsable(True)> _
    <[ReadOnly](False)>
    Public Property FOMC() As FOMC
        Get
            Return m_FOMC
        End Get
        Set(ByVal value As FOMC)
            m_FOMC = value
        End Set
    End Property
    Private m_FOMC As New FOMC

    <Description("Double First Order" & vbCrLf & _
"M(t)= M0*(g*(exp(-k1*t) + (1-g)*exp(-k2*t)")> _
    <Browsable(True)> _
    <[ReadOnly](False)>
    Public Property DFOP() As DFOP
        Get
            Return m_DFOP
        End Get
        Set(ByVal value As DFOP)
            m_DFOP = value
        End Set
    End Property
    Private m_DFOP As New DFOP
End Class
