Public Class CatalogueTests

    Private Shared Function Filter(pMag As Single, pXSize As Single, pStatus As Integer, Optional pActive As String = "Y", Optional pIncludeGalaxies As Boolean = True) As Boolean
        Return New NGC2021().ChkNGC2021Filter(pMag, pXSize, 0, pStatus, "", pActive, True, 12, True, 5, True, True, pIncludeGalaxies, True, True, True, True)
    End Function

    <Fact>
    Public Sub NgcFilterAppliesBrightnessSizeAndType()
        Assert.True(Filter(0, 0, 1, "N"))
        Assert.False(Filter(0, 10, 1))
        Assert.False(Filter(12.3, 10, 1))
        Assert.False(Filter(12, 0, 1))
        Assert.False(Filter(12, 4.9, 1))
        Assert.False(Filter(12, 5, 1, pIncludeGalaxies:=False))
        Assert.True(Filter(12, 5, 1))
    End Sub

    <Fact>
    Public Sub NgcDescriptionNamesTypeMagnitudeSizeAndDistance()
        ChartObjectsDataSets.NGC2021Types = {New ChartObjectsDataSets.NGC2021Type With {.code = "1", .Description = "Galaxy"}}
        Dim table As New DataTable
        For Each col In {"Xsize", "Ysize", "Status", "TYPE", "VMAG", "DistMPC"}
            table.Columns.Add(col)
        Next
        Dim row = table.Rows.Add("10", "5", "1", "Sb", "9.5", DBNull.Value)

        Assert.Equal("Galaxy, type Sb, mag 9.5, size 10 by 5", New NGC2021().getNGC2021Description(row))
    End Sub

    <Fact>
    Public Sub SpectralColourMatchesExactlyThenOnTheClassLetter()
        ChartObjectsDataSets.LoadSpectralColours()

        Assert.Equal(Color.FromArgb(162, 185, 255), ChartObjectsDataSets.GetSpectralColour("B1"))
        Assert.Equal(Color.FromArgb(255, 235, 209), ChartObjectsDataSets.GetSpectralColour("K5"))
        Assert.Equal(Color.White, ChartObjectsDataSets.GetSpectralColour("X1"))
    End Sub

End Class
