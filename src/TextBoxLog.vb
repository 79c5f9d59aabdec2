' Appends text to one TextBox, keeps the caret at its end, and raises NewText with each piece
' written.
Imports System.Windows.Forms

Public Class TextBoxLog
    Public Event NewText(ByRef Text As String)

    Private txt As TextBox

    Public Sub New(ByRef TextBox As TextBox)
        txt = TextBox
    End Sub

    Public Sub Write(ByRef Text As String)
        txt.AppendText(Text)
        txt.Focus()
        ' Putting the caret at the end with an empty selection keeps the newest text in view.
        txt.SelectionStart = txt.TextLength
        txt.SelectionLength = 0

        RaiseEvent NewText(Text)
    End Sub

    Public Sub WriteLine(ByRef Text As String)
        Write(Text & vbCrLf)
    End Sub
End Class
