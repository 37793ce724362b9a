Public Class GenericTable(Of T)
    Inherits ObjectList(Of GenericTable(Of T), BraroVan.GenericItem(Of T))

    ''' <summary>
    ''' Returns a new TableItem without adding it to this table.
    ''' </summary>
    Public Overloads Function Add() As TableItem
        Add = New TableItem
    End Function

    Public Overloads Sub Add(ByVal ParamArray Items() As T)
        Dim C As Integer

        For C = 0 To UBound(Items)
            Me.Add(New GenericItem(Of T)(Items(C)))
        Next C
    End Sub

    ''' <summary>
    ''' Equal chance per entry, ignoring ranges; an empty table returns Nothing, the default of T.
    ''' </summary>
    Public Function Generate() As T
        Dim Roll As Integer = D(Me.Count) - 1

        If Me.Count = 0 Then
            Generate = Nothing
        Else
            Generate = Item(Roll).Item
        End If
    End Function

    ''' <summary>
    ''' Entries are checked in list order; where ranges overlap the earlier one wins. An empty table,
    ''' or a roll that no entry covers, returns Nothing, the default of T.
    ''' </summary>
    Public Function Generate(ByVal Roll As Integer) As T
        Dim Entry As GenericItem(Of T) = Nothing

        For Each Entry In Me
            If Roll <= Entry.HiValue And Roll >= Entry.LoValue Then Return Entry.Item
        Next Entry

        Return Nothing
    End Function

End Class
