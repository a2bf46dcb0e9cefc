' Defines a double-first-order (bi-exponential) kinetic model in which the amount M0 splits into
' two compartments that decay at rates k1 and k2, with g as the fraction placed in compartment 1.
' The parameters are held as KineticParameter objects, and string-typed wrapper properties expose
' their initial values for editing. The DT50 properties convert between half-life and rate
' constant using ln(2)/k. The two grid methods place the model and its parameters on a property
' grid, and createScript joins each parameter's script fragment in the order k1, k2, g, M0, which
' ScriptOut returns for display.
Option Compare Text
Imports System.ComponentModel
Imports System.Math
Imports System.Xml.Serialization
Imports ToolBox
Imports ToolBox.Common

<Description("Double First Order" & vbCrLf &
             "M(t)= M0*(g*exp(-k1*t) + (1-g)*exp(-k2*t))")>
Public Class DFOP
  Inherits KineticStdData
  Sub New()
    ' Setting the culture to en-US before any value is read makes the string-to-number conversions
    ' in this class treat a period as the decimal separator.
    System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    Category = "Kinetic"
    Name = "DFOP"
    Description = "Double First Order" & vbCrLf &
                  "Bi-exponential"
    Equation = "M(t)= M0*(g*exp(-k1*t) + (1-g)*exp(-k2*t))"
    Used = False
  End Sub

  <Description("k in compartment 1 in 1/day")>
  <XmlIgnore()>
  <DisplayName("Rate constant 1 (k1)")>
  Public Property mk1() As String
    Get
      Return k1.InitialValue
    End Get
    Set(ByVal Val As String)
      k1.InitialValue = Val
    End Set
  End Property
  <XmlIgnore()>
  <Description("DT50 = ln(2)/k")>
  <DisplayName("DT50 1")>
  <Browsable(True)>
  <[ReadOnly](False)>
  Public Property DT501() As String
    Get
      ' The half-life is derived from the stored rate string on every read, for example k1 = 0.1
      ' gives ln(2)/0.1 = 6.93147, shown as 6.931; a non-numeric k1 makes Double.Parse throw.
      Return Round(Log(2) / Double.Parse(k1.InitialValue), 3)
    End Get
    Set(ByVal Val As String)
      ' The DT50 string is converted implicitly to Double and inverted back to a rate, for example
      ' a DT50 of 10 stores k1 as ln(2)/10 = 0.069315, rounded to 0.0693.
      k1.InitialValue = Round(Log(2) / Val, 4)
    End Set
  End Property

  <DisplayName("Rate constant 2 (k2)")>
  <XmlIgnore()>
  <Description("k in compartment 2 in 1/day")>
  Public Property mk2() As String
    Get
      Return k2.InitialValue
    End Get
    Set(ByVal Val As String)
      k2.InitialValue = Val
    End Set
  End Property
  <XmlIgnore()>
  <Description("DT50 = ln(2)/k")>
  <DisplayName("DT50 2")>
  <Browsable(True)>
  <[ReadOnly](False)>
  Public Property DT502() As String
    Get
      Return Round(Log(2) / Double.Parse(k2.InitialValue), 3)
    End Get
    Set(ByVal Val As String)
      ' This applies the same inversion as DT501 but writes the result to k2.
      k2.InitialValue = Round(Log(2) / Val, 4)
    End Set
  End Property


  <DisplayName("g")>
  <XmlIgnore()>
  <Description("Fraction of M0 applied" & vbCrLf &
               "to compartment 1")>
  Public Property mg() As String
    Get
      Return g.InitialValue
    End Get
    Set(ByVal Val As String)
      ' A value that cannot be parsed makes Double.Parse throw, and the Catch then leaves g
      ' unchanged with a message.
      Try
        ' Both bounds are inclusive, so 0 and 1 are accepted.
        If Double.Parse(Val) > 1 OrElse
           Double.Parse(Val) < 0 Then
          MsgBox("'g' as a Fraction of" & vbCrLf &
                 " M0 applied to compartment 1" & vbCrLf &
                 " MUST be between 0 and 1" & vbCrLf &
                 "Value : " & Val, MsgBoxStyle.Exclamation)
      ' An out-of-range entry such as 1.5 does not keep the previous g; it resets g to 0.01 after
      ' the warning.
      g.InitialValue = "0.01"
        Else
          g.InitialValue = Val
        End If
      Catch ex As Exception
        MsgBox("Can't parse 'g' : " & Val & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
      End Try
    End Set
  End Property

  Public Sub add2PGridOverview(PGrid As PropertyGridEx.PropertyGridEx)
    Common.AddClass2PGrid(Me, PGrid, Category, Name, Description, True, False, True, Common.eBowserStyle.DblSpinEdit)
  End Sub

  Public Sub add2PGridDetail(PGrid As PropertyGridEx.PropertyGridEx)
    ' Each parameter object is added to the grid on its own under the model's Name, with the
    ' derived DT50 values placed right after the rate they come from.
    AddClass2PGrid(Me.k1, PGrid, Name, "Rate constant 1 (k1)", "k in compartment 1 in 1/day", True, False, True, Common.eBowserStyle.DblSpinEdit)
    AddProperty2PGrid(Me, "DT501", PGrid, Name, "DT50 1", "Halflive for compartment 1" & vbCrLf &
                      "in days; DT50 = ln(2)/k", True, False, True, Common.eBowserStyle.ClassRO)
    AddClass2PGrid(Me.k2, PGrid, Name, "Rate constant 2 (k2)", "k in compartment 2 in 1/day", True, False, True, Common.eBowserStyle.DblSpinEdit)
    AddProperty2PGrid(Me, "DT502", PGrid, Name, "DT50 2", "Halflive for compartment 2" & vbCrLf &
                        "in days; DT50 = ln(2)/k", True, False, True, Common.eBowserStyle.ClassRO)
    AddClass2PGrid(Me.g, PGrid, Name, "g", "Fraction of M0 applied" & vbCrLf &
                                           "to compartment 1", True, False, True, Common.eBowserStyle.DblSpinEdit)
    AddClass2PGrid(Me.M0, PGrid, Name, "State variable (M0)", "Total amount of chemical present at" & vbCrLf &
                                            "time t=0 in compartment 1 and 2", True, False, True, Common.eBowserStyle.DblSpinEdit)
    AddProperty2PGrid(Me, "ScriptOut", PGrid, Name, "R-Script", "Kinetic fragmentof the 'R' script", True, True, True, Common.eBowserStyle.ClassRO)
    AddProperty2PGrid(Me, "Used", PGrid, Name, "Used", "'True' if model is used for optimisation", True, False, True, Common.eBowserStyle.ClassRO)
    AddProperty2PGrid(Me, "Equation", PGrid, Name, "Equation", "", True, True, True, Common.eBowserStyle.ClassRO)
  End Sub

  <Browsable(False)>
  Public Property k1 As KineticParameter = New KineticParameter("0.1", "k1")
  <Browsable(False)>
  Public Property k2 As KineticParameter = New KineticParameter("0.01", "k2")
  <Browsable(False)>
  Public Property g As KineticParameter = New KineticParameter(False, "0.5", "0", "1", "g")

  <Description("")>
  <XmlIgnore()>
  <Browsable(True)>
  <[ReadOnly](True)>
  Public Property ScriptOut As String()
    Get
      Dim S As String() = {}
      ' Any exception from createScript is swallowed here, so the grid then receives an empty
      ' array instead of an error.
      Try
        S = createScript()
      Catch ex As Exception
      End Try
      Return S
    End Get
    Set(ByVal value As String())
      m_ScriptOut = value
    End Set
  End Property
  Private m_ScriptOut As String()

  Public Function createScript() As String()
    Dim Retval As New List(Of String)
    ' M0 is inherited from KineticStdData, and every fragment is requested with the same width
    ' argument of 7.
    Retval.AddRange(k1.createScript("k1", 7))
    Retval.AddRange(k2.createScript("k2", 7))
    Retval.AddRange(g.createScript("g", 7))
    Retval.AddRange(M0.createScript("M0", 7))
    Return Retval.ToArray
  End Function

End Class
