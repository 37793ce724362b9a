' Builds one world's profile by filling the public fields in a fixed order. Each step adds region
' and world-type adjustments to D(12) values and passes the total to a lookup table, which a
' private factory method builds fresh on each call. Generate drives the order, and earlier results
' feed later steps. WorldType steers most steps, Diameter feeds the atmosphere, Population gates
' the government, and the private LawModifier carries population's effect into the law roll. The
' Text properties format stored fields for display, and the two enums at the end name the regions
' and world kinds.
Imports BraroVan.CoreModule

''' <summary>
''' Region is never assigned inside this class, so a caller sets it before generating; otherwise it
''' keeps the enum default, Core.
''' </summary>
Public Class Planet1K

    '3.12 World Type
    Public WorldType As WorldTypeEnum


    '3.12 Size 1k-16k < 1k = asteroid, Gravity: 0.01 - 1.4
    Public Diameter As Int32
    ''' <summary>
    ''' Diameter and SurfaceGravity are set together from one size row, or both to 0 for an
    ''' asteroid. DiameterText and SurfaceGravityText test Diameter = 0, not WorldType.
    ''' </summary>
    Public SurfaceGravity As Double

    '3.03 Atmospher
    Public Atmosphere As String

    '3.05 Climate
    Public Climate As String

    '3.06 Hydro
    Public Hydro As Double

    '3.07 Population
    Public Population As Int32

    '3.08 Government
    Public Government As String

    '3.09 Law Level
    Public LawLevel As Int32

    '3.10 TL
    Public TechLevel As String

    '3.11 Hook
    Public Hook As String

    '3.14 Region
    Public Region As RegionEnum

    ''' <summary>
    ''' Holds the second value of the chosen population row for GenerateLaw to add. It stays 0 until
    ''' GeneratePopulation runs, so calling GenerateLaw alone applies no population adjustment.
    ''' </summary>
    Private LawModifier As Int32

    ''' <summary>
    ''' Each read builds a new WorldTypeModifiers from the current WorldType, so it only reflects
    ''' the type once GenerateWorldType has run.
    ''' </summary>
    Public ReadOnly Property Modifiers() As WorldTypeModifiers
        Get
            Return New WorldTypeModifiers(WorldType)
        End Get
    End Property
    Public ReadOnly Property WorldTypeText() As String
        Get
            ' Values outside the four enum members fall to Case Else and give an empty string.
            Select Case WorldType
                Case WorldTypeEnum.Asteroid
                    Return "Asteroid"
                Case WorldTypeEnum.Satellite
                    Return "Satellite"
                Case WorldTypeEnum.Terrestial
                    Return "Terrestial"
                Case WorldTypeEnum.Hostile
                    Return "Hostile"
                Case Else
                    Return ""
            End Select
        End Get
    End Property
    Public ReadOnly Property DiameterText() As String
        Get
            ' Example: a world given the 8000 row shows "8000 km".
            If Diameter = 0 Then
                Return "Asteroid"
            Else
                Return Diameter.ToString() & " km"
            End If
        End Get
    End Property
    Public ReadOnly Property SurfaceGravityText() As String
        Get
            ' An asteroid shows "0.00" whatever SurfaceGravity holds; otherwise two decimals are
            ' kept, so 1 shows "1.00".
            If Diameter = 0 Then
                Return "0.00"
            Else
                Return SurfaceGravity.ToString("0.00")
            End If
        End Get
    End Property
    Public ReadOnly Property HydroText() As String
        Get
            ' The percent format scales the fraction, so Hydro 0.5 shows "50%". Hostile worlds
            ' also get a trailing asterisk.
            If Me.WorldType = WorldTypeEnum.Hostile Then
                Return Hydro.ToString("#0%") & "*"
            Else
                Return Hydro.ToString("#0%")
            End If
        End Get
    End Property

    ''' <summary>
    ''' The order matters. WorldType drives size, atmosphere, climate, hydro and population. Atmosphere needs
    ''' Diameter. Government reads Population, and Law reads the LawModifier set by population.
    ''' </summary>
    Public Sub Generate()

        GenerateWorldType()
        GenerateSizeGravity()
        GenerateAtmosphere()
        GenerateClimate()
        GenerateHydro()
        GeneratePopulation()
        GenerateGovernment()
        GenerateLaw()
        GenerateTL()
        GenerateHook()

    End Sub
    Public Sub GenerateWorldType()
        With CreateWorldTypeTable()
            ' World type rows: 1 to 2 Asteroid, 3 Satellite, 4 to 10 Terrestial, 11 to 12 Hostile.
            WorldType = .Generate(D(12))
        End With
    End Sub
    Public Sub GenerateSizeGravity()
        ' Asteroids skip the table. This leaves Diameter at 0, which the display properties rely
        ' on.
        If WorldType = WorldTypeEnum.Asteroid Then
            Diameter = 0
            SurfaceGravity = 0
        Else
            Dim Tbl As SizeGravityTable
            Dim Item As SizeGravity

            Tbl = CreateSizeGravityTable()
            ' The world-type diameter modifier shifts the row. For example, a total of 6 picks
            ' 6500 km at 0.35 gravity.
            Item = Tbl.Generate(D(12) + Modifiers.Diameter)
            Diameter = Item.Size
            SurfaceGravity = Item.Gravity
        End If
    End Sub
    Public Sub GenerateAtmosphere()
        Select Case WorldType
            Case WorldTypeEnum.Asteroid
                Atmosphere = "None"
            Case WorldTypeEnum.Satellite, WorldTypeEnum.Terrestial
                ' Needs Diameter from GenerateSizeGravity, so it must run after it. A Satellite of
                ' 6500 km or more is not below the limit and gets the D(6) roll like a Terrestial
                ' world.
                If WorldType = WorldTypeEnum.Satellite And Diameter < 6500 Then
                    Atmosphere = "Thin"
                Else
                    ' D(6) values 1 to 3 give Standard, and 4 to 6 give Std, Tainted.
                    Select Case D(6)
                        Case 1 To 3
                            Atmosphere = "Standard"
                        Case 4 To 6
                            Atmosphere = "Std, Tainted"
                    End Select
                End If
            Case WorldTypeEnum.Hostile
                Select Case D(6)
                    Case 1 To 3
                        Atmosphere = "No O2"
                    Case 4 To 6
                        Atmosphere = "Corrosive"
                End Select
        End Select
    End Sub
    Public Sub GenerateClimate()
        If WorldType = WorldTypeEnum.Asteroid Then
            Climate = "Freezing"
        Else
            With CreateClimateTable()
                ' Climate rows run from Blistering at 1 to Freezing at 12 or more, so a higher
                ' modified total means a colder world.
                Climate = .Generate(D(12) + Modifiers.Tempature)
            End With
        End If
    End Sub
    Public Sub GenerateHydro()
        If WorldType = WorldTypeEnum.Asteroid Then
            Hydro = 0
        Else
            ' Worked example: D(12) 7 gives 5, then 0.5 after dividing by 10. Results below 0 are
            ' raised to 0 first, so values 1 and 2 both give 0.
            Hydro = D(12) - 2
            If Hydro < 0 Then Hydro = 0
            Hydro /= 10
        End If
    End Sub
    Public Sub GeneratePopulation()
        Dim Roll As Int32
        Dim Item As PopLaw

        Roll = D(12) + Modifiers.Population
        ' Core and Homeworld add 1 and Marches subtracts 1. Wildspace uses a second D(12) value: 7
        ' to 12 lowers the total by 1, and 1 to 6 raises it by 1.
        Select Case Region
            Case RegionEnum.Core, RegionEnum.Homeworld
                Roll += 1
            Case RegionEnum.Marches
                Roll -= 1
            Case RegionEnum.Wildspace
                Select Case D(12)
                    Case 7 To 12
                        Roll -= 1
                    Case 1 To 6
                        Roll += 1
                End Select
        End Select
        With CreatePopTable()
            ' Example: a total of 7 falls in the 7 to 8 row, giving population 6 and law modifier
            ' 0. A total of -2 or less gives population 0, which makes GenerateGovernment set
            ' None.
            Item = .Generate(Roll)
        End With
        Population = Item.Population
        LawModifier = Item.LawModifier

    End Sub
    Public Sub GenerateGovernment()
        If Population = 0 Then
            Government = "None"
        Else
            Dim Tbl As GovTable
            Dim Roll As Int32

            Tbl = CreateGovTable()
            ' Sums two D(12) values; Core lowers the total by 1 and Wildspace raises it by 1. For
            ' example, 13 lands in Monarchy's 11 to 13 row.
            Roll = D(12) + D(12)
            If Region = RegionEnum.Core Then Roll -= 1
            If Region = RegionEnum.Wildspace Then Roll += 1
            Government = Tbl.Generate(Roll)
        End If
    End Sub
    Public Sub GenerateLaw()
        Dim Tbl As LawTable
        Dim Roll As Int32

        Tbl = CreateLawTable()
        Roll = D(12)
        If Region = RegionEnum.Core Then Roll += 1
        If Region = RegionEnum.Marches Then Roll -= 1
        ' Example: D(12) 7 in Core gives 8. Adding LawModifier -1 from a population 4 or 5 world
        ' gives 7, which falls in the 7 to 8 row for law level -2.
        Roll += LawModifier
        LawLevel = Tbl.Generate(Roll)
    End Sub
    Public Sub GenerateTL()
        Dim Tbl As CivTable
        Dim Roll As Int32

        Tbl = CreateCivTable()
        Roll = D(12)
        ' Only Core and Wildspace change this roll; Homeworld and Marches use D(12) unchanged.
        ' Totals of 0 or less give I, and 6 to 9 give VII.
        Select Case Region
            Case RegionEnum.Core
                Roll += 1
            Case RegionEnum.Wildspace
                Select Case D(12)
                    Case 7 To 12
                        Roll -= 1
                    Case 1 To 6
                        Roll += 1
                End Select
        End Select

        TechLevel = Tbl.Generate(Roll)
    End Sub
    Public Sub GenerateHook()
        Dim Tbl As HookTable
        Dim Roll As Int32

        Tbl = CreateHookTable()
        ' Region and world type do not touch this roll. Each HookItem is tied to a single total
        ' from 2 to 24.
        Roll = D(12) + D(12)


        Hook = Tbl.Generate(Roll)
    End Sub


    Private Function CreateWorldTypeTable() As WorldTypeTable
        Dim T As New WorldTypeTable()

        T.Add(New WorldTypeTableItem(WorldTypeEnum.Asteroid, 1, 2))
        T.Add(New WorldTypeTableItem(WorldTypeEnum.Satellite, 3, 3))
        T.Add(New WorldTypeTableItem(WorldTypeEnum.Terrestial, 4, 10))
        T.Add(New WorldTypeTableItem(WorldTypeEnum.Hostile, 11, 12))

        Return T

    End Function
    Private Function CreateSizeGravityTable() As SizeGravityTable
        Dim T As New SizeGravityTable()

        ' Bounds of -9999 and 9999 on the first and last rows catch modified totals past the ends.
        ' The other tables here repeat this pattern.
        T.Add(New SizeGravityItem(New SizeGravity(1000, 0.01), -9999, 1))
        T.Add(New SizeGravityItem(New SizeGravity(1500, 0.05), 2, 2))
        T.Add(New SizeGravityItem(New SizeGravity(3000, 0.15), 3, 3))
        T.Add(New SizeGravityItem(New SizeGravity(4000, 0.2), 4, 4))

        T.Add(New SizeGravityItem(New SizeGravity(5000, 0.25), 5, 5))
        T.Add(New SizeGravityItem(New SizeGravity(6500, 0.35), 6, 6))
        T.Add(New SizeGravityItem(New SizeGravity(8000, 0.45), 7, 7))
        T.Add(New SizeGravityItem(New SizeGravity(9500, 0.7), 8, 8))
        T.Add(New SizeGravityItem(New SizeGravity(11000, 0.9), 9, 9))
        T.Add(New SizeGravityItem(New SizeGravity(13000, 1), 10, 10))
        T.Add(New SizeGravityItem(New SizeGravity(14500, 1.25), 11, 11))
        T.Add(New SizeGravityItem(New SizeGravity(16000, 1.4), 12, 9999))
        Return T
    End Function
    Private Function CreateClimateTable() As ClimateTable
        Dim T As New ClimateTable()

        T.Add(New ClimateItem("Blistering", 1, 1))
        T.Add(New ClimateItem("Warm", 2, 5))
        T.Add(New ClimateItem("Temperate", 6, 9))
        T.Add(New ClimateItem("Cool", 10, 11))
        T.Add(New ClimateItem("Freezing", 12, 9999))

        Return T

    End Function
    Private Function CreatePopTable() As PopTable
        Dim Tbl As New PopTable
        Dim Item As PopLaw

        Item = New PopLaw(0, 0)
        ' Each PopLaw pairs a population value with the law modifier GeneratePopulation stores.
        ' The modifier climbs from -2 for small populations to +2 for the largest.
        Tbl.Add(New PopItem(Item, -9999, -2))

        Item = New PopLaw(1, -2)
        Tbl.Add(New PopItem(Item, -1, 0))

        Item = New PopLaw(2, -2)
        Tbl.Add(New PopItem(Item, 1, 1))

        Item = New PopLaw(3, -2)
        Tbl.Add(New PopItem(Item, 2, 2))

        Item = New PopLaw(4, -1)
        Tbl.Add(New PopItem(Item, 3, 4))

        Item = New PopLaw(5, -1)
        Tbl.Add(New PopItem(Item, 5, 6))

        Item = New PopLaw(6, 0)
        Tbl.Add(New PopItem(Item, 7, 8))

        Item = New PopLaw(7, 1)
        Tbl.Add(New PopItem(Item, 9, 10))

        Item = New PopLaw(8, 1)
        Tbl.Add(New PopItem(Item, 11, 12))

        Item = New PopLaw(9, 2)
        Tbl.Add(New PopItem(Item, 13, 13))

        Item = New PopLaw(10, 2)
        Tbl.Add(New PopItem(Item, 14, 14))

        Item = New PopLaw(11, 2)
        Tbl.Add(New PopItem(Item, 15, 9999))

        Return Tbl

    End Function

    Private Function CreateGovTable() As GovTable
        Dim Tbl As New GovTable()

        Tbl.Add(New GovItem("Corporate", -9999, 1))
        Tbl.Add(New GovItem("Governor", 2, 3))
        Tbl.Add(New GovItem("Direct Demo", 4, 5))
        Tbl.Add(New GovItem("Oligarchy", 6, 7))
        Tbl.Add(New GovItem("Dicatorship", 8, 10))
        Tbl.Add(New GovItem("Monarchy", 11, 13))
        Tbl.Add(New GovItem("Rep Demo", 14, 16))
        Tbl.Add(New GovItem("Junta", 17, 18))
        Tbl.Add(New GovItem("Theocracy", 19, 20))
        Tbl.Add(New GovItem("Multiple", 21, 22))
        Tbl.Add(New GovItem("Criminal", 23, 23))
        Tbl.Add(New GovItem("Tribal", 24, 24))
        Tbl.Add(New GovItem("Anarchy", 25, 9999))
        Return Tbl

    End Function
    Private Function CreateLawTable() As LawTable
        Dim Tbl As New LawTable()

        ' The first argument is the law level. It falls from 0 at totals of 3 or less to -5 at 11
        ' or more, so higher totals give lower levels.
        Tbl.Add(New LawItem(0, -9999, 3))
        Tbl.Add(New LawItem(-1, 4, 6))
        Tbl.Add(New LawItem(-2, 7, 8))
        Tbl.Add(New LawItem(-3, 9, 9))
        Tbl.Add(New LawItem(-4, 10, 10))
        Tbl.Add(New LawItem(-5, 11, 9999))

        Return Tbl

    End Function
    Private Function CreateCivTable() As CivTable
        Dim Tbl As New CivTable()

        ' -0 equals 0, so this row covers totals of 0 and below.
        Tbl.Add(New CivItem("I", -9999, -0))
        Tbl.Add(New CivItem("II", 1, 1))
        Tbl.Add(New CivItem("III", 2, 2))
        Tbl.Add(New CivItem("IV", 3, 3))
        Tbl.Add(New CivItem("V", 4, 4))
        Tbl.Add(New CivItem("VI", 5, 5))
        Tbl.Add(New CivItem("VII", 6, 9))
        Tbl.Add(New CivItem("VIII", 10, 9999))

        Return Tbl

    End Function
    Private Function CreateHookTable() As HookTable
        Dim Tbl As New HookTable()

        Tbl.Add(New HookItem("Academic", 2))
        Tbl.Add(New HookItem("Administrative", 3))
        Tbl.Add(New HookItem("Agricultural", 4))
        Tbl.Add(New HookItem("Civil Strife", 5))
        Tbl.Add(New HookItem("Colony", 6))
        Tbl.Add(New HookItem("Commerical", 7))
        Tbl.Add(New HookItem("Conspiracy", 8))
        Tbl.Add(New HookItem("Disaster", 9))
        Tbl.Add(New HookItem("Entertainment", 10))
        Tbl.Add(New HookItem("Factionalized", 11))
        Tbl.Add(New HookItem("Hidden Base", 12))
        Tbl.Add(New HookItem("Homeworld", 13))
        Tbl.Add(New HookItem("Interdicted", 14))
        Tbl.Add(New HookItem("Luxury/Rare Goods", 15))
        Tbl.Add(New HookItem("Manufacturing", 16))
        Tbl.Add(New HookItem("Military", 17))
        Tbl.Add(New HookItem("Other", 18))
        Tbl.Add(New HookItem("Psi Quirk", 19))
        Tbl.Add(New HookItem("Resource Extract", 20))
        Tbl.Add(New HookItem("Religous Site", 21))
        Tbl.Add(New HookItem("Ruins", 22))
        Tbl.Add(New HookItem("Wierd Culture", 23))
        Tbl.Add(New HookItem("Xeno(*)", 24))

        Return Tbl

    End Function


End Class

''' <summary>
''' Core is the first member, with value 0, so an unassigned Region counts as Core.
''' </summary>
Public Enum RegionEnum
    Core
    Homeworld
    Marches
    Wildspace
End Enum

''' <summary>
''' Asteroid has value 0, so WorldType reads Asteroid until GenerateWorldType runs.
''' </summary>
Public Enum WorldTypeEnum
    Asteroid
    Satellite
    Terrestial
    Hostile
End Enum
