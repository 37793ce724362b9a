' Pairs a value of type T with a LoValue and HiValue range, as an entry of a roll table; its
' persisted form is one version number.
Imports System.IO
Public Class GenericItem(Of T)
    Inherits BaseObject(Of GenericItem(Of T))


    Public Item As T
    Public LoValue As Integer
    Public HiValue As Integer


    Public Sub New()
    End Sub
    Public Sub New(ByVal Item As T)
        Me.Item = Item
    End Sub
    Public Sub New(ByVal Item As T, ByVal LoValue As Integer, ByVal HiValue As Integer)
        Me.Item = Item
        Me.LoValue = LoValue
        Me.HiValue = HiValue
    End Sub


    ''' <summary>
    ''' Reads the version Double written by Store; no further fields follow it in the stream.
    ''' </summary>
    Public Overrides Sub Read(ByVal File As BinaryReader)
        Dim V As Double = File.ReadDouble
        If V >= 1.0 Then
        End If
    End Sub

    Public Overrides Sub Store(ByVal File As BinaryWriter)
        File.Write(Version)
    End Sub

    Protected Overrides Function Version() As Double
        Return 1.0
    End Function

End Class
