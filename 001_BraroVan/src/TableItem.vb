' A text table entry that persists its description and bounds through BaseObject's State. Generate
' returns either the description alone or a dice total followed by it.
Imports System.IO
Public Class TableItem
    Inherits BaseObject(Of TableItem)
    Implements BraroVan.ITableEntry


    Public Description As String
    Public LoValue As Integer
    Public HiValue As Integer


    Public Sub New()
    End Sub
    Public Sub New(ByVal Description As String)
        Me.Description = Description
    End Sub
    Public Sub New(ByVal Description As String, ByVal LoValue As Integer, ByVal HiValue As Integer)
        Me.Description = Description
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub


    Public Overrides Sub Read(ByVal File As BinaryReader)
        Dim V As Double = File.ReadDouble
        ' Fields follow only for version 1.0 or above; HiValue comes before LoValue, matching the
        ' order Store writes them.
        If V >= 1.0 Then
            Description = File.ReadString
            HiValue = File.ReadInt32
            LoValue = File.ReadInt32
        End If
    End Sub

    Public Overrides Sub Store(ByVal File As BinaryWriter)
        File.Write(Version)
        File.Write(Description)
        File.Write(HiValue)
        File.Write(LoValue)
    End Sub

    Protected Overrides Function Version() As Double
        Return 1.0
    End Function

    Public Function Generate() As String Implements ITableEntry.Generate
        Dim C As Integer = 0
        Dim Roll As Integer = 0

        ' When both bounds are positive, LoValue counts dice and HiValue gives their sides, so
        ' LoValue 2 with HiValue 6 sums two D(6) rolls and returns, say, 7, a space and the
        ' Description.
        If LoValue > 0 And HiValue > 0 Then
            For C = 1 To LoValue
                Roll += D(HiValue)
            Next C
            Return Roll & " " & Description
        Else
            Return Description
        End If
    End Function
End Class
