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
    ''' Entries are checked in list order; where ranges overlap the earlier one wins.
    ''' </summary>
    Public Function Generate(ByVal Roll As Integer) As String

        Dim Entry As New TableItem

        For Each Entry In Me
            If Roll <= Entry.HiValue And Roll >= Entry.LoValue Then Exit For
        Next Entry

        Return Entry.Description
    End Function
End Class
