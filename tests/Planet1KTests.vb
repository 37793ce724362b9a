''' <summary>
''' Checks Planet1K's generation steps against WorldType and Region. The physical steps are called
''' as size and gravity, atmosphere, climate, hydrography, and the social ones as population,
''' government, law. One object is regenerated inside loops so that random results are tried many
''' times. Asteroids get fixed empty values, a satellite under 6500 in diameter gets a thin
''' atmosphere, and a hostile world marks its water with an asterisk. Population ranges follow the
''' world type and region.
''' </summary>
Public Class Planet1KTests

    <Fact>
    Public Sub AsteroidsHaveNoSizeAirOrWater()
        Dim planet As New Planet1K With {.WorldType = WorldTypeEnum.Asteroid}
        planet.GenerateSizeGravity()
        planet.GenerateAtmosphere()
        planet.GenerateClimate()
        planet.GenerateHydro()
        ' Asteroid values are fixed, so one run is enough; gravity shows two decimals and
        ' hydrography shows a percentage.
        Assert.Equal({0, "Asteroid", "0.00", "None", "Freezing", "0%"},
                     {planet.Diameter, planet.DiameterText, planet.SurfaceGravityText, planet.Atmosphere, planet.Climate, planet.HydroText})
    End Sub

    <Fact>
    Public Sub SmallSatellitesAreThinAndHostileWaterIsMarked()
        Dim planet As New Planet1K With {.WorldType = WorldTypeEnum.Satellite}
        For i As Integer = 1 To 100
            planet.GenerateSizeGravity()
            planet.GenerateAtmosphere()
            planet.GenerateHydro()
            Assert.InRange(planet.Diameter, 1000, 8000)
            ' Both directions are checked: a diameter under 6500 must give Thin, and 6500 or more
            ' must not.
            Assert.Equal(planet.Diameter < 6500, planet.Atmosphere = "Thin")
            Assert.DoesNotContain("*", planet.HydroText)
        Next
        planet.WorldType = WorldTypeEnum.Hostile
        planet.GenerateHydro()
        ' Changing only WorldType changes the next hydrography text, with the asterisk after the
        ' percent sign.
        Assert.EndsWith("%*", planet.HydroText)
    End Sub

    <Fact>
    Public Sub PopulationFollowsWorldTypeAndRegionAndSetsGovernmentAndLaw()
        Dim planet As New Planet1K With {.WorldType = WorldTypeEnum.Asteroid, .Region = RegionEnum.Marches}
        For i As Integer = 1 To 300
            planet.GeneratePopulation()
            planet.GenerateGovernment()
            planet.GenerateLaw()
            Assert.InRange(planet.Population, 0, 7)
            ' Population 0 must give government None, and any other population must give something
            ' else.
            Assert.Equal(planet.Population = 0, planet.Government = "None")
            ' Populations 1 to 3 take 2 off the law roll, so the two strictest levels are out of reach.
            If planet.Population > 0 And planet.Population <= 3 Then Assert.InRange(planet.LawLevel, -3, 0)
        Next
        planet.WorldType = WorldTypeEnum.Terrestial
        planet.Region = RegionEnum.Core
        For i As Integer = 1 To 300
            planet.GeneratePopulation()
            ' A terrestrial world in the Core region stays between 4 and 10, unlike the asteroid's
            ' 0 to 7.
            Assert.InRange(planet.Population, 4, 10)
        Next
    End Sub
End Class
