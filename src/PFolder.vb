''' <summary>
''' Folder record whose ToString gives Caption when set, otherwise Path with ItemCount, e.g. "x (3
''' files)".
''' </summary>
Public Class PFolder
    Public Name, Path As String
    Public ItemCount As Integer
    Public Caption As String
    Public Overrides Function ToString() As String
        If Not IsNothing(Me.Caption) Then Return Me.Caption

        Return Me.Path & " (" & Me.ItemCount & " files)"
    End Function
    Public Function HasPath() As Boolean
        Return Not IsNothing(Me.Path)
    End Function
End Class
