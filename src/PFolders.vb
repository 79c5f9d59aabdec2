' Keeps a read-only list of PFolder items and fills it by scanning the machine's drives. Scan
' reads two flags from Options, walks every drive reported by the Scripting FileSystemObject and
' passes each drive that passes both tests to ScanDrive with the same FileSystemObject. When
' Options is Nothing, both flags stay False, so only removable drives lettered C or later are
' scanned.
Imports System.IO

Partial Public Class PFolders
    Inherits System.Collections.ReadOnlyCollectionBase

    Public Options As MemCardDownload.PersistOptions

    ' People should not be able to add, Remove or change the collection
    Default Public Property Item(ByVal index As Integer) As PFolder
        Get
            Item = InnerList(index)
        End Get
        Set(ByVal Value As PFolder)
            ' Any assignment through the indexer fails, so items can only enter the list through
            ' code inside the class.
            Throw New InvalidOperationException("PhotoFolders is a read-only collection")
        End Set
    End Property

    Public Function IndexOf(ByRef value As PFolder) As Integer
        IndexOf = InnerList.IndexOf(value)
    End Function

    Public Function Contains(ByRef value As PFolder) As Boolean
        Contains = InnerList.Contains(value)
    End Function

    Public Sub Scan()
        Dim d As Scripting.Drive
        Dim fso As Scripting.FileSystemObject
        Dim ScanAB As Boolean
        Dim ScanNonRem As Boolean

        If Not IsNothing(Options) Then
            ScanNonRem = Options.ItemB("ScanNonRem")
            ScanAB = Options.ItemB("ScanAB")
        End If

        fso = New Scripting.FileSystemObject
        For Each d In fso.Drives
            ' A drive passes if it is lettered C or later (or ScanAB is set) and is removable (or
            ' ScanNonRem is set); for example, a removable A: with ScanAB False is skipped because
            ' "A" >= "C" is False.
            If (ScanAB Or d.DriveLetter.ToUpper >= "C") And _
              (ScanNonRem Or d.DriveType = Scripting.DriveTypeConst.Removable) Then
                ScanDrive(d, fso)
            End If
        Next
    End Sub

End Class
