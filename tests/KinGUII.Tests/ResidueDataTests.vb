Imports Xunit
Imports ResidueData

Public Class ResidueDataTests

    <Fact>
    Public Sub AddStoresNaAndScriptOutPadsEveryColumn()
        Dim c As New CompartmentResidueData("Parent")
        c.add(0D, "100.5", "1")
        ' The residue "nan" is stored as "NA".
        c.add(14D, "nan", "1")
        Assert.Equal({"100.5", "NA"}, c.ResidueData)
        Assert.Equal({"   time = c(    0,    14),",
                      "residue = c(100.5,    NA),",
                      " weight = c(    1,     1),"}, c.ScriptOut)
    End Sub

    <Fact>
    Public Sub InverseAndGroupWeightsReplaceEachOther()
        Dim c As New CompartmentResidueData("Met")
        c.add(0D, "0.8", "1")
        c.add(1D, "NA", "1")
        c.add(3D, "3", "1")
        ' An inverse weight is 1/residue to five decimals: 0.8 gives 1.25, 3 gives 0.33333, and NA
        ' gives NaN.
        c.InverseWeights = True
        Assert.Equal({"1.25", "NaN", "0.33333"}, c.Weights)
        ' Setting a group weight turns inverse weights off and gives every point that weight.
        c.GroupWeights = "2"
        Assert.False(c.InverseWeights)
        Assert.Equal({"2", "2", "2"}, c.Weights)
    End Sub

    <Fact>
    Public Sub CompartmentNameKeepsTenLettersOrDigits()
        ' Only letters and digits are kept, and the name is cut to ten characters.
        Assert.Equal("SoilA15x", New CompartmentResidueData("Soil-A 1.5/x").CompartmentName)
        Assert.Equal("ABCDEFGHIJ", New CompartmentResidueData("ABCDEFGHIJKL").CompartmentName)
    End Sub

End Class
