''' <summary>
''' Marks the types that InterfaceList holds; ITableEntry builds on it.
''' </summary>
Public Interface IInterfaceObject
End Interface
