''' <summary>
''' Shared helpers that format byte counts and dates as text and join a folder path with a file
''' name.
''' </summary>
Public Class Util
    Public Shared Function FileSizeStr(ByVal size As Integer) As String
        Dim x As Single
        Dim unit As String

        unit = "bytes"

        x = size

        ' The tests use a strict >, so exactly 1024 stays "1024 bytes", while 1536 becomes 1.5 and
        ' then prints as "2 KB".
        If x > 1024 Then
            unit = "KB"
            x /= 1024

            If x > 1024 Then
                unit = "MB"
                x /= 1024

                If x > 1024 Then
                    unit = "GB"
                    x /= 1024
                End If
            End If
        End If

        ' The "###0" format rounds away the fraction but always shows at least one digit, so 0
        ' prints as "0 bytes".
        Return String.Format("{0:###0} {1}", x, unit)
    End Function

    Public Shared Function DateTimeStr(ByRef datetime As Date) As String
        ' The "g" format gives the current culture's short date followed by its short time.
        Return String.Format("{0:g}", datetime)
    End Function

    Public Shared Function PathCombine(ByRef foldername As String, ByRef filename As String) As String
        ' Adds the platform's separator only when it is missing: "C:\" and "a" give "C:\a".
        If foldername.EndsWith(IO.Path.DirectorySeparatorChar) Then Return foldername & filename
        Return foldername & IO.Path.DirectorySeparatorChar & filename
    End Function
End Class
