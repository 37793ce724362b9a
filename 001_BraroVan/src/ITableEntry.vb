''' <summary>
''' An entry that produces a generated string and can be held in an InterfaceList.
''' </summary>
Public Interface ITableEntry
    Inherits IInterfaceObject
    Function Generate() As String
End Interface
