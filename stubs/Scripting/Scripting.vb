' Stand-in for the Windows Script Runtime's drive and folder objects (Scripting.FileSystemObject),
' a COM library that Linux lacks. It holds only the members that PFolders calls. Linux has no
' drive letters, so the drive table comes from the environment variable SCRIPTING_DRIVES, entries
' LETTER:TYPE:FOLDER separated by ";", e.g. "E:Removable:/media/card;C:Fixed:/".

Public Enum DriveTypeConst
    UnknownType
    Removable
    Fixed
    Remote
    CDRom
    RamDisk
End Enum

Public Class FileSystemObject
    Public ReadOnly Property Drives() As Drive()
        Get
            Dim result As New List(Of Drive)
            For Each entry As String In (Environment.GetEnvironmentVariable("SCRIPTING_DRIVES") & "").Split(";"c)
                Dim parts() As String = entry.Split(New Char() {":"c}, 3)
                If parts.Length = 3 Then
                    result.Add(New Drive(parts(0), CType([Enum].Parse(GetType(DriveTypeConst), parts(1), True), DriveTypeConst), parts(2)))
                End If
            Next
            Return result.ToArray()
        End Get
    End Property
End Class

Public Class Drive
    Public ReadOnly DriveLetter As String
    Public ReadOnly DriveType As DriveTypeConst
    Private ReadOnly Folder As String

    Public Sub New(ByVal DriveLetter As String, ByVal DriveType As DriveTypeConst, ByVal Folder As String)
        Me.DriveLetter = DriveLetter
        Me.DriveType = DriveType
        Me.Folder = Folder
    End Sub

    ' A drive is ready when its folder exists, as a card reader is once a card is in.
    Public ReadOnly Property IsReady() As Boolean
        Get
            Return IO.Directory.Exists(Folder)
        End Get
    End Property

    Public ReadOnly Property RootFolder() As Folder
        Get
            Return New Folder(Folder)
        End Get
    End Property
End Class

Public Class Folder
    Public ReadOnly Path As String

    Public Sub New(ByVal Path As String)
        Me.Path = Path
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return IO.Path.GetFileName(Path)
        End Get
    End Property

    ' Sorted by name, in the order that a Windows drive lists them.
    Public ReadOnly Property SubFolders() As Folder()
        Get
            Dim paths() As String = IO.Directory.GetDirectories(Path)
            Array.Sort(paths)
            Return Array.ConvertAll(paths, Function(p) New Folder(p))
        End Get
    End Property

    Public ReadOnly Property Files() As ICollection
        Get
            Return IO.Directory.GetFiles(Path)
        End Get
    End Property
End Class
