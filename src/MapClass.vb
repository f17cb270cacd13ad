Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' The six faces of a cell, in the order of textureNum and of the constants in the C# scripts.
''' Tokusyuhoui is the surround view, not a face.
''' </summary>
Public Enum komaway
    Floor = 0
    XP = 1
    XM = 2
    ZP = 3
    ZM = 4
    Ceil = 5
    Tokusyuhoui = 6
End Enum

Public Module MapModule
    ''' <summary>
    ''' The open map. Nothing while no map is open.
    ''' </summary>
    Public map As MapClass

    ''' <summary>
    ''' Opens a file or folder in the desktop's viewer or file browser. Mono's shell execute does
    ''' not hand a path to the desktop's opener, so there xdg-open is started with the path.
    ''' </summary>
    Public Sub OpenInDesktop(ByVal path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & path & """")
        Else
            Process.Start(path)
        End If
    End Sub
End Module

''' <summary>
''' One cell: a texture number for each face (-1 for none), the way a stair climbs (0 for none),
''' and an event mark (-1 for none, 0 to 3 for the four colours).
''' </summary>
<Serializable()> Public Class koma
    Public textureNum() As Integer = {-1, -1, -1, -1, -1, -1}
    Public onStep As Integer = 0
    Public onEventMark As Integer = -1
    Public onEventVisible As Boolean = False
End Class

''' <summary>
''' Five floors of 30x30 cells and 50 texture slots. textures holds file names inside MainFolder,
''' and "" is an empty slot.
''' </summary>
Public Class MapClass
    Implements IDisposable

    Public map(4, 29, 29) As koma
    Public textures(49) As String
    Public MainFolder As String = ""
    Public DungeonName As String = ""

    Public Sub New()
        For z As Integer = 0 To 4
            For x As Integer = 0 To 29
                For y As Integer = 0 To 29
                    map(z, x, y) = New koma
                Next
            Next
        Next
        For i As Integer = 0 To 49
            textures(i) = ""
        Next
    End Sub

    Public Sub SaveAs(ByVal path As String)
        Using fs As New FileStream(path, FileMode.Create)
            Dim bf As New BinaryFormatter
            bf.Serialize(fs, map)
            bf.Serialize(fs, textures)
        End Using
    End Sub

    ''' <summary>
    ''' The map is named after the file: "a.b.ddm" in C:\maps gives DungeonName "a.b" and
    ''' MainFolder "C:\maps", so a later 保存 writes back to the same file.
    ''' </summary>
    Public Sub Load(ByVal path As String)
        Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
            Dim bf As New BinaryFormatter
            map = CType(bf.Deserialize(fs), koma(,,))
            textures = CType(bf.Deserialize(fs), String())
        End Using
        Dim inf As New FileInfo(path)
        MainFolder = inf.DirectoryName
        DungeonName = IO.Path.GetFileNameWithoutExtension(inf.Name)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        map = Nothing
        textures = Nothing
    End Sub
End Class
