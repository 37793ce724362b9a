' Defines the entry and table types used by world generation. Each item class fills the Item,
' LoValue and HiValue members it inherits from GenericItem, tying a result to a low and a high
' bound. The result can be a world type, a size and gravity pair, climate text, a population and
' law pair, government text, a law level, civilization text or hook text. Each table class only
' binds GenericTable to the same result type as its matching item. WorldTypeModifiers stands apart
' and turns a world type into three integer adjustments.
Imports BraroVan

Public Class WorldTypeTableItem
    Inherits GenericItem(Of WorldTypeEnum)

    ''' <summary>
    ''' Sets nothing itself, so Item, LoValue and HiValue keep whatever GenericItem's constructor
    ''' gives them.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets only the result; LoValue and HiValue keep their base defaults.
    ''' </summary>
    Public Sub New(ByVal Item As WorldTypeEnum)
        MyBase.new()
        Me.Item = Item
    End Sub

    Public Sub New(ByVal Item As WorldTypeEnum, ByVal LoValue As Integer, ByVal HiValue As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub
End Class

Public Class WorldTypeTable
    Inherits GenericTable(Of WorldTypeEnum)

End Class

''' <summary>
''' Pairs a whole-number size with a fractional gravity, so one table entry carries both values.
''' </summary>
Public Class SizeGravity

    Public Size As Integer
    Public Gravity As Double

    Public Sub New()

    End Sub

    Public Sub New(ByVal Size As Integer, ByVal Gravity As Double)
        Me.Size = Size
        Me.Gravity = Gravity
    End Sub

End Class

Public Class SizeGravityItem
    Inherits GenericItem(Of SizeGravity)


    Public Sub New(ByVal Item As SizeGravity, ByVal LoValue As Integer, ByVal HiValue As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub
End Class

Public Class SizeGravityTable
    Inherits GenericTable(Of SizeGravity)

End Class

Public Class ClimateItem
    Inherits GenericItem(Of String)

    Public Sub New(ByVal Item As String, ByVal LoValue As Integer, ByVal HiValue As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub
End Class

Public Class ClimateTable
    Inherits GenericTable(Of String)

End Class

''' <summary>
''' Population is a Long, so it can hold counts beyond Integer's limit of about 2.1 billion.
''' </summary>
Public Class PopLaw
    Public Population As Long
    Public LawModifier As Integer

    Public Sub New()

    End Sub

    Public Sub New(ByVal Population As Long, ByVal LawModifier As Integer)
        Me.Population = Population
        Me.LawModifier = LawModifier
    End Sub
End Class

Public Class PopItem
    Inherits GenericItem(Of PopLaw)


    Public Sub New(ByVal Item As PopLaw, ByVal LoValue As Integer, ByVal HiValue As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub
End Class

Public Class PopTable
    Inherits GenericTable(Of PopLaw)

End Class


Public Class GovItem
    Inherits GenericItem(Of String)


    Public Sub New(ByVal Item As String, ByVal LoValue As Integer, ByVal HiValue As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub
End Class

Public Class GovTable
    Inherits GenericTable(Of String)

End Class

Public Class LawItem
    Inherits GenericItem(Of Integer)


    Public Sub New(ByVal Item As Integer, ByVal LoValue As Integer, ByVal HiValue As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub
End Class

Public Class LawTable
    Inherits GenericTable(Of Integer)

End Class


Public Class CivItem
    Inherits GenericItem(Of String)


    Public Sub New(ByVal Item As String, ByVal LoValue As Integer, ByVal HiValue As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub
End Class

Public Class CivTable
    Inherits GenericTable(Of String)

End Class

Public Class HookItem
    Inherits GenericItem(Of String)


    ''' <summary>
    ''' Stores one value as both bounds, so Value 7 gives a range of 7 to 7.
    ''' </summary>
    Public Sub New(ByVal Item As String, ByVal Value As Integer)
        MyBase.New()
        Me.Item = Item
        Me.LoValue = Value
        Me.HiValue = Value
    End Sub
End Class

Public Class HookTable
    Inherits GenericTable(Of String)

End Class

''' <summary>
''' Holds the adjustments a world type applies to diameter, temperature and population.
''' </summary>
Public Class WorldTypeModifiers
    Public Diameter As Integer
    Public Tempature As Integer
    Public Population As Integer

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Fills the fields at construction, while the parameterless constructor leaves all three at 0.
    ''' </summary>
    Public Sub New(ByVal WorldType As WorldTypeEnum)
        FillModifiers(WorldType)
    End Sub

    Public Sub FillModifiers(ByVal WorldType As WorldTypeEnum)

        ' Each listed case overwrites all three fields. A world type with no Case leaves them
        ' unchanged, which is 0 on a new object. For example, Satellite sets Diameter to -5,
        ' Tempature to 5 and Population to -1.
        Select Case WorldType
            Case WorldTypeEnum.Asteroid
                Diameter = 0
                Tempature = 0
                Population = -2

            Case WorldTypeEnum.Satellite
                Diameter = -5
                Tempature = 5
                Population = -1

            Case WorldTypeEnum.Terrestial
                Diameter = 0
                Tempature = 0
                Population = 1

            Case WorldTypeEnum.Hostile
                Diameter = 0
                Tempature = 0
                Population = -2

        End Select
    End Sub
End Class
