' Holds one compartment's residue measurements as three parallel arrays: time points, residue
' strings and weight strings. Add grows all three together, but the property setters accept arrays
' of any length. The same data is shown in a property grid, plotted as a ZedGraph point list and
' written out as aligned R vector assignments. Weights are either parsed per point or regenerated
' from the residues: the InverseWeights and GroupWeights setters rebuild them, and a change to
' Digits rebuilds them again while inversion is on.
Option Compare Text
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports PropertyGridEx
Imports ZedGraph
Public Class CompartmentResidueData

    Sub New()
        ' Forces en-US so that Decimal.Parse, Double.Parse and CStr read and write "." as the
        ' decimal separator.
        Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    Sub New(NameFromFile As String)
        Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        Me.NameFromFile = NameFromFile
        Me.CompartmentName = NameFromFile
    End Sub

    <[ReadOnly](True)>
    Property NameFromFile As String


    Private m_CompartmentName As String = ""
    <Browsable(False)>
    <[ReadOnly](True)>
    Property CompartmentName As String
        Get
            Return m_CompartmentName
        End Get
        Set(value As String)
            ' Keeps only ASCII letters and digits and stops once ten are collected, so "Soil-Layer
            ' 1 top" becomes "SoilLayer1".
            Dim d As String = ""
            For Each c As Char In value
                If (c >= "a"c AndAlso c <= "z"c) OrElse (c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "0"c AndAlso c <= "9"c) Then
                    d += c
                    If d.Length > 9 Then Exit For
                End If
            Next
            m_CompartmentName = d
        End Set
    End Property

    Sub add(TimePoint As Decimal, ResidueData As String, Weight As String)
        Dim myTimes As New List(Of Decimal)
        Dim myResidue As New List(Of String)
        Dim myWeigts As New List(Of String)

        ' Existing entries are carried over only when ResidueData is non-empty. Time points or
        ' weights stored without residues are therefore dropped here.
        If Not Me.ResidueData.Length = 0 Then
            myTimes.AddRange(TimePoints)
            myResidue.AddRange(Me.ResidueData)
            myWeigts.AddRange(Weights)
        End If


        myTimes.Add(TimePoint)

        Try
            ' "NaN" and "na" in any case are stored as "NA". Any other text must parse as a
            ' Decimal or the whole point is rejected.
            If ResidueData.ToLower = "nan" Then
                myResidue.Add("NA")
            ElseIf ResidueData.ToLower = "na" Then
                myResidue.Add("NA")
            Else
                ' The parsed value is discarded. The parse only checks the text, and the original
                ' string is what gets stored.
                Decimal.Parse(ResidueData)
                myResidue.Add(ResidueData)
            End If

            If Weight.ToLower = "nan" Then
                myWeigts.Add("NA")
            ElseIf Weight.ToLower = "na" Then
                myWeigts.Add("NA")
            Else
                Decimal.Parse(Weight)
                myWeigts.Add(Weight)
            End If

            ' The arrays are replaced only after both values pass, so a failed parse leaves all
            ' three arrays unchanged.
            Me.Weights = myWeigts.ToArray
            Me.TimePoints = myTimes.ToArray
            Me.ResidueData = myResidue.ToArray

        Catch ex As Exception
            MsgBox("Can't parse '" & ResidueData & "' / weight '" & Weight & "'" + vbNewLine + ex.Message, MsgBoxStyle.Critical)
        End Try



    End Sub


    <XmlIgnore>
    <Browsable(False)>
    <[ReadOnly](True)>
    Property ZEDGraphPointList As ZedGraph.PointPairList
        Get
            Dim myResult As New ZedGraph.PointPairList
            For i = 0 To Me.TimePoints.Length - 1
                Try
                    ' Points whose residue does not parse, such as "NA", or that have no residue
                    ' at that index are skipped. The list can therefore be shorter than
                    ' TimePoints.
                    myResult.Add(Convert.ToDouble(Me.TimePoints(i)), Double.Parse(Me.ResidueData(i)))
                Catch ex As Exception

                End Try

            Next
            Return myResult
        End Get
        Set(value As ZedGraph.PointPairList)

        End Set
    End Property


    <Description("Measurement times in" & vbNewLine & _
"days after 1st measurement, decimal")>
    <[ReadOnly](False)>
    <ComponentModel.DisplayName("Measurement times")>
    <Browsable(True)>
    Public Property TimePoints() As Decimal()
        Get
            Return m_TimePoints
        End Get
        Set(ByVal value As Decimal())
            m_TimePoints = value
        End Set
    End Property


    Private m_TimePoints() As Decimal = {}

    <Description("")>
    <Browsable(True)>
    <DisplayName("Residue data")>
    <[ReadOnly](False)>
    Public Property ResidueData() As String()
        Get
            Return m_ResidueData
        End Get
        Set(ByVal value As String())
            m_ResidueData = value
        End Set
    End Property


    Private m_ResidueData() As String = {}

    <Description("")>
    <Browsable(True)>
    <[ReadOnly](False)>
    Public Property Weights() As String()
        Get
            Return m_Weights
        End Get
        Set(ByVal value As String())
            m_Weights = value
        End Set
    End Property


    Private m_Weights() As String = {}


    <Description("ScriptOut as String()")>
    <Browsable(True)>
    <DisplayName("R-Script")>
    <[ReadOnly](True)>
    <XmlIgnore>
    Public Property ScriptOut() As String()
        Get
            Dim myResult As New List(Of String)
            Dim myCMD_Time, myCMD_RD, myCMD_w As String
            myCMD_Time = "" : myCMD_RD = "" : myCMD_w = ""
            Dim myCMDLength As Integer = 0

            For i = 0 To Me.TimePoints.Length - 1
                ' The pad width is the longest text across all three arrays, which keeps the
                ' columns of the three R lines aligned. With times {0, 7, 14} and residues
                ' {"12.5", "3.1", "0.8"}, the width is 4 and the first line is "   time = c(   0,
                ' 7,   14),".
                If CStr(Me.TimePoints(i)).Length > myCMDLength Then
                    myCMDLength = CStr(Me.TimePoints(i)).Length
                End If

            Next

            For i = 0 To Me.ResidueData.Length - 1
                If Me.ResidueData(i).Length > myCMDLength Then
                    myCMDLength = Me.ResidueData(i).Length
                End If
            Next

            For i = 0 To Me.Weights.Length - 1
                If Me.Weights(i).Length > myCMDLength Then
                    myCMDLength = Me.Weights(i).Length
                End If

            Next


            Dim myStringList As New List(Of String)

            myStringList.Clear()
            For i = 0 To TimePoints.Length - 1
                myStringList.Add(CStr(TimePoints(i)).PadLeft(myCMDLength))
            Next
            ' The prefixes "   time", "residue" and " weight" are each seven characters, so the
            ' "=" signs line up. Every line ends in a comma.
            myCMD_Time = "   time = c(" + Join(myStringList.ToArray, ", ") + "),"


            myStringList.Clear()
            For i = 0 To Me.ResidueData.Length - 1
                myStringList.Add(Me.ResidueData(i).PadLeft(myCMDLength))
            Next
            myCMD_RD = "residue = c(" + Join(myStringList.ToArray, ", ") + "),"

            myStringList.Clear()
            For i = 0 To Me.Weights.Length - 1
                myStringList.Add(Me.Weights(i).PadLeft(myCMDLength))
            Next
            myCMD_w = " weight = c(" + Join(myStringList.ToArray, ", ") + "),"

            myStringList.Clear()
            myStringList.Add(myCMD_Time)
            myStringList.Add(myCMD_RD)
            myStringList.Add(myCMD_w)

            Return myStringList.ToArray
        End Get
        Set(ByVal value As String())

        End Set
    End Property


    Private m_InverseWeights As Boolean = False

    <Description("")>
    <XmlIgnore>
    <[ReadOnly](False)>
    <Browsable(True)>
    Public Property InverseWeights() As Boolean
        Get
            Return m_InverseWeights
        End Get
        Set(ByVal value As Boolean)
            ' Only True is acted on. Assigning False leaves both the flag and the current weights
            ' as they were.
            If value Then
                Try
                    makeinverseWeights()
                    m_InverseWeights = value
                Catch ex As Exception

                End Try
                Console.WriteLine("Weights invertet")

            End If
        End Set
    End Property

    Sub makeinverseWeights()
        Dim myWeightList As New List(Of String)
        For Each myRD In Me.ResidueData
            Try
                ' Each weight is 1/residue rounded to Digits places: "3" with 5 digits gives
                ' "0.33333". A residue that fails to parse, is zero, or meets a Digits value
                ' outside Decimal rounding's 0–28 range yields "NaN".
                myWeightList.Add(CStr(Math.Round(Decimal.Divide(1, Decimal.Parse(myRD)), Digits)))
            Catch ex As Exception
                myWeightList.Add("NaN")
            End Try
        Next
        Me.Weights = myWeightList.ToArray
    End Sub


    Private m_Digits As Integer = 5
    <XmlIgnore>
    <Description("")>
    <[ReadOnly](False)>
    <Browsable(True)>
    Public Property Digits() As Integer
        Get
            Return m_Digits
        End Get
        Set(ByVal value As Integer)
            Try
                ' The new digit count is stored before the weights are rebuilt, so it is kept even
                ' if the rebuild fails.
                m_Digits = value
                If Me.InverseWeights Then makeinverseWeights()
            Catch ex As Exception
            End Try

        End Set
    End Property

    Private m_GroupWeights As String = "1"
    <Browsable(True)>
    <XmlIgnore>
    <[ReadOnly](False)>
    <Description("")>
    Public Property GroupWeights() As String
        Get
            Return m_GroupWeights
        End Get
        Set(ByVal value As String)
            Try
                ' Switching to group weights turns the inverse flag off, so later Digits changes
                ' no longer overwrite these weights.
                makegroupWeights(value)
                m_InverseWeights = False
                m_GroupWeights = value
                Console.WriteLine("GroupWeights set to " & m_GroupWeights)
            Catch ex As Exception

            End Try
        End Set
    End Property


    Sub makegroupWeights(myGroupWeight As String)
        Dim myWeightList As New List(Of String)
        Try
            ' The given string is copied once per residue entry without being checked as a number.
            ' Empty residue data gives an empty weight array.
            For Each myRD In Me.ResidueData
                myWeightList.Add(myGroupWeight)
            Next
            Me.Weights = myWeightList.ToArray
        Catch ex As Exception
            MsgBox("Can't assign group weight '" & myGroupWeight & "'" + vbNewLine + ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
