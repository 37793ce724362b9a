' Gives these objects a binary snapshot mechanism. Reading State makes a fresh MemoryStream and
' fills it with the object's Store output. Setting State rewinds the given stream and replays it
' through Read. BaseObject and ObjectList build Assign and Clone on that round trip, so a copy
' holds exactly what Store writes. ObjectList stores a version, a count and then each element in
' turn, while InterfaceList is a plain typed collection with no persistence.
Imports System.IO

Public Class State
    Private M As New MemoryStream
    Public Property Stream() As MemoryStream
        Get
            Return M
        End Get
        Set(ByVal Value As MemoryStream)
            M = Value
        End Set
    End Property
End Class

''' <summary>
''' T must be the deriving class itself with a public parameterless constructor, which is what lets
''' Clone create New T.
''' </summary>
Public MustInherit Class BaseObject(Of T As {BaseObject(Of T), New})

    ' Methods requires for Generic T
    Public Overridable Sub Assign(ByVal Source As T)
        Me.State = Source.State
    End Sub
    Public Overridable Function Clone() As T
        Clone = New T
        Clone.State = Me.State
    End Function
    Public Property State() As State
        Get
            State = New State
            Dim MyStream As New BinaryWriter(State.Stream)

            MyStream.BaseStream.Seek(0, SeekOrigin.Begin)
            Me.Store(MyStream)
        End Get
        Set(ByVal Value As State)
            Dim MyStream As New BinaryReader(Value.Stream)

            ' Rewinding matters because the getter leaves the stream positioned after what Store
            ' wrote; without it Read would start at the end of the stream.
            MyStream.BaseStream.Seek(0, SeekOrigin.Begin)
            Me.Read(MyStream)
        End Set
    End Property
    ' Abstracts for derived classes
    Public MustOverride Sub Read(ByVal File As BinaryReader)
    Public MustOverride Sub Store(ByVal File As BinaryWriter)
    Protected MustOverride Function Version() As Double

End Class

Public Class ObjectList(Of L As {ObjectList(Of L, T), New}, T As {BaseObject(Of T), New})
    Inherits CollectionBase

    ' Methods requires for Generic T
    Public Function Add() As T
        Add = New T
        Add(Add)
    End Function

    Public Sub Add(ByVal NewObject As T)
        List.Add(NewObject)
    End Sub

    Protected Overridable Function Version() As Double
        Return 1.0
    End Function

    Public Overridable Sub Assign(ByVal NewObject As L)
        Me.State = NewObject.State
    End Sub
    Public Overridable Shadows Function Clone() As L
        Clone = New L
        Clone.State = Me.State
    End Function

    Public Overridable Sub Read(ByVal File As BinaryReader)
        ' Layout read here is a Double version, an Int32 count, then that many element records; a
        ' zero count adds nothing.
        Dim V As Double = File.ReadDouble
        Dim I As Integer
        Dim C As Integer
        Dim NewItem As T

        I = File.ReadInt32
        For C = 1 To I
            ' Each record becomes a new element appended after any already held, so Assign onto a
            ' non-empty list keeps its old entries.
            NewItem = Add()
            NewItem.Read(File)
        Next C

    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As T
        Get
            Return List.Item(Index)
        End Get
    End Property

    Public Overridable Sub Store(ByVal File As BinaryWriter)
        Dim I As Integer = 0
        File.Write(Version)
        File.Write(Count)
        For I = 0 To Count - 1
            Item(I).Store(File)
        Next I
    End Sub

    Public Property State() As State
        Get
            State = New State
            Dim MyStream As New BinaryWriter(State.Stream)

            MyStream.BaseStream.Seek(0, SeekOrigin.Begin)
            Me.Store(MyStream)
        End Get
        Set(ByVal Value As State)
            Dim MyStream As New BinaryReader(Value.Stream)

            MyStream.BaseStream.Seek(0, SeekOrigin.Begin)
            Me.Read(MyStream)
        End Set
    End Property

End Class

Public Class InterfaceList(Of L As {InterfaceList(Of L, T), New}, T As IInterfaceObject)
    Inherits CollectionBase

    Public Sub Add(ByVal NewObject As T)
        List.Add(NewObject)
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As T
        Get
            Return List.Item(Index)
        End Get
    End Property

End Class
