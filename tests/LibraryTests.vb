''' <summary>
''' Checks BraroVan's dice helpers and tables. Dice sums must stay within their ranges. RandomTable
''' draws plain strings, nested tables and dice items at random, or picks a ranged item by roll.
''' GenericTable returns the type's default when no range matches. Clone and Assign carry an item's
''' fields or a list's entries. Each fact builds its own tables, and the random checks loop many
''' times to cover the draws.
''' </summary>
Public Class LibraryTests

    <Fact>
    Public Sub DiceRollWithinTheirRanges()
        ' With 600 rolls a missing face is very unlikely, so checking that the minimum is 1 and
        ' the maximum is 6 also shows that both ends are reached.
        Dim rolls = Enumerable.Range(1, 600).Select(Function(i) D(6)).ToList
        Assert.Equal(1, rolls.Min)
        Assert.Equal(6, rolls.Max)
        For i As Integer = 1 To 200
            Assert.InRange(_1D6(), 1, 6)
            Assert.InRange(_2D6(), 2, 12)
            Assert.InRange(_3D6(), 3, 18)
            Assert.InRange(_4D6(), 4, 24)
        Next
    End Sub

    <Fact>
    Public Sub RandomTableGeneratesEntriesRangesDiceAndNestedTables()
        Dim table As New RandomTable
        ' An empty RandomTable yields an empty string, while an empty GenericTable yields Nothing.
        Assert.Equal("", table.Generate())

        Dim nested As New RandomTable
        nested.Add("Nested")
        table.Add("Plain")
        table.Add(nested)
        table.Add(New TableItem("Dice", 2, 6))
        For i As Integer = 1 To 100
            Dim result As String = table.Generate()
            If result.EndsWith(" Dice") Then
                ' A dice item comes back as its rolled total, a space and its description, and
                ' with range 2 to 6 the total must lie between 2 and 12.
                Assert.InRange(CInt(result.Split(" "c)(0)), 2, 12)
            Else
                Assert.Contains(result, {"Plain", "Nested"})
            End If
        Next

        Dim ranged As New RandomTable
        ranged.Add(New TableItem("Low", 1, 4))
        ranged.Add(New TableItem("High", 3, 6))
        Assert.Equal("Low", ranged.Generate(1))
        ' Roll 3 lies in both overlapping ranges, and Low wins because it was added first.
        Assert.Equal("Low", ranged.Generate(3))
        Assert.Equal("High", ranged.Generate(5))
        ' Roll 4 falls in the Dice item's 2 to 6 range, and chosen by roll the item gives only its
        ' description, with no rolled number.
        Assert.Equal("Dice", table.Generate(4))
    End Sub

    <Fact>
    Public Sub GenericTableGeneratesByRange()
        Dim empty As New GenericTable(Of String)
        Assert.Null(empty.Generate())
        Assert.Null(empty.Generate(1))

        Dim table As New GenericTable(Of Integer)
        table.Add(New GenericItem(Of Integer)(10, 1, 3))
        table.Add(New GenericItem(Of Integer)(20, 3, 6))
        ' 3 lies in both ranges, and the first added value, 10, wins.
        Assert.Equal(10, table.Generate(3))
        Assert.Equal(20, table.Generate(4))
        ' No item's range holds 7, so the Integer default 0 comes back.
        Assert.Equal(0, table.Generate(7))
        Assert.Contains(table.Generate(), {10, 20})
    End Sub

    <Fact>
    Public Sub CopiesThroughStateCarryTheStoredFields()
        Dim item As New TableItem("Copied", 2, 5)
        Dim copy As TableItem = item.Clone()
        Assert.NotSame(item, copy)
        Assert.Equal({"Copied", "2", "5"}, {copy.Description, CStr(copy.LoValue), CStr(copy.HiValue)})
        Dim assigned As New TableItem("Old", 1, 1)
        assigned.Assign(item)
        Assert.Equal({"Copied", "2", "5"}, {assigned.Description, CStr(assigned.LoValue), CStr(assigned.HiValue)})

        Dim list As New GenericTable(Of String)
        list.Add("a", "b")
        Assert.Equal(2, list.Clone().Count)
        Dim target As New GenericTable(Of String)
        target.Add("c")
        target.Assign(list)
        ' For a list, Assign appends to the existing entries, so 1 plus 2 gives 3, while for a
        ' TableItem it overwrites the fields.
        Assert.Equal(3, target.Count)
    End Sub
End Class
