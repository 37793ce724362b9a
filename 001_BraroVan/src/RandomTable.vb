Public Class RandomTable
    Inherits InterfaceList(Of RandomTable, BraroVan.ITableEntry)
    Implements BraroVan.ITableEntry

    ''' <summary>
    ''' Returns a new item without adding it to the table.
    ''' </summary>
    Public Overloads Function Add() As TableItem
        Add = New TableItem
    End Function

    Public Overloads Sub Add(ByVal ParamArray Items() As String)
        Dim C As Integer

        For C = 0 To UBound(Items)
            Me.Add(New TableItem(Items(C)))
        Next C
    End Sub

    ''' <summary>
    ''' Every entry has equal chance, ignoring ranges; an empty table returns an empty string.
    ''' </summary>
    Public Function Generate() As String Implements ITableEntry.Generate
        Dim Roll As Integer = D(Me.Count) - 1

        If Me.Count = 0 Then
            Generate = ""
        Else
            Generate = Item(Roll).Generate
        End If
    End Function

    ''' <summary>
    ''' Entries are checked in list order; where ranges overlap the earlier one wins. Nested tables
    ''' have no range and are skipped; a roll that no entry covers returns an empty string.
    ''' </summary>
    Public Function Generate(ByVal Roll As Integer) As String

        Dim Entry As ITableEntry

        For Each Entry In Me
            If TypeOf Entry Is TableItem Then
                With CType(Entry, TableItem)
                    If Roll <= .HiValue And Roll >= .LoValue Then Return .Description
                End With
            End If
        Next Entry

        Return ""
    End Function
End Class
