''' <summary>
''' A short walk through BraroVan's own calls: random tables, dice entries, nested tables, ranges and copies.
''' </summary>
Module Program

    ''' <summary>
    ''' Generate with no argument draws an entry at random, while Generate(4) further down picks the
    ''' entry whose range holds 4.
    ''' </summary>
    Sub Main()
        Dim places As New RandomTable
        places.Add("Derelict", "Nebula")
        Dim encounters As New RandomTable
        encounters.Add("Pirates", "Merchants", "Patrol")
        encounters.Add(New TableItem("Raiders", 2, 6))
        ' A whole table can be an entry, and drawing it gives a draw from places, as the nested
        ' table in LibraryTests shows.
        encounters.Add(places)
        For i As Integer = 1 To 5
            Console.WriteLine("Encounter: " & encounters.Generate())
        Next
        Console.WriteLine("Roll 4 by range: " & encounters.Generate(4))

        Dim rewards As New GenericTable(Of Integer)
        rewards.Add(New GenericItem(Of Integer)(100, 2, 6))
        rewards.Add(New GenericItem(Of Integer)(500, 7, 12))
        ' The two reward ranges together cover every 2D6 total from 2 to 12, so every roll finds a
        ' reward.
        Dim roll As Integer = _2D6()
        Console.WriteLine("Reward for " & roll & ": " & rewards.Generate(roll))

        ' Clone gives a separate item with the same description and range.
        Dim copy As TableItem = New TableItem("Raiders", 2, 6).Clone()
        Console.WriteLine("Copy: " & copy.Description & " " & copy.LoValue & " " & copy.HiValue)
    End Sub
End Module
