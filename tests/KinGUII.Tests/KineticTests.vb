Imports Xunit
Imports Kinetic

Public Class KineticTests

    <Fact>
    Public Sub KineticParameterWritesAnRListFragmentAlignedUnderIni()
        ' The arguments are the fixed flag, initial value, lower bound, upper bound and name, and
        ' True is written as fixed = 1. With offset 7 the continuation lines indent so fixed,
        ' lower and upper sit under ini, and shorter names are padded on the left so their = falls
        ' in the same column.
        Dim p As New KineticParameter(True, "0.1", "0.01", "5", "alpha")
        Assert.Equal({"alpha = list(ini   = 0.1,",
                      "             fixed = 1,",
                      "             lower = 0.01,",
                      "             upper = 5),"}, p.createScript("alpha", 7).ToArray)
        ' Short names are right-aligned to the offset.
        Assert.Equal("   M0 = list(ini   = 0.2,", New KineticParameter().createScript("M0", 7)(0))
    End Sub

    <Fact>
    Public Sub UpperBoundKeepsInfAndDropsText()
        Dim p As New KineticParameter("0.3", "k")
        p.UpperBound = "abc"
        Assert.Equal("Inf", p.UpperBound)
        p.UpperBound = "2"
        Assert.Equal("2", p.UpperBound)
        ' Any letter case is written as R's Inf.
        p.UpperBound = "inf"
        ' Any letter case of inf is accepted and written back as Inf.
        Assert.Equal("Inf", p.UpperBound)
    End Sub

    <Fact>
    Public Sub EachModelWritesItsParametersInOrder()
        ' Each parameter writes four lines and only its first holds list(, so the text before its
        ' first = is the parameter's name. Index 4 is therefore SFO's M0 after k's four lines, and
        ' index 8 is DFOP's g after k1 and k2.
        Dim names = Function(lines As String()) lines.Where(Function(l) l.Contains("list(")).Select(Function(l) l.Split("="c)(0).Trim).ToArray
        Assert.Equal({"k", "M0"}, names(New SFO().ScriptOut))
        Assert.Equal({"k1", "k2", "g", "M0"}, names(New DFOP().ScriptOut))
        Assert.Equal({"k1", "k2", "tb", "M0"}, names(New HS().ScriptOut))
        Assert.Equal({"alpha", "beta", "M0"}, names(New FOMC().ScriptOut))
        Assert.Equal("   M0 = list(ini   = 100,", New SFO().ScriptOut(4))
        Assert.Equal("    g = list(ini   = 0.5,", New DFOP().ScriptOut(8))
    End Sub

End Class
