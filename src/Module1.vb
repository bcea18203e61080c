' Keeps each time text box at a fixed width by left-padding with zeros and keeping only the
' rightmost characters.
Option Strict On

Module Module1
    Public sVersion As String = "3.03"

    Public Sub CheckControl(ByVal ctl As TextBox, ByVal iMaxLen As Integer)
        Dim iPosition As Integer
        With ctl
            iPosition = .SelectionStart
            ' Typing "3" after "12" gives "0123", which is cut to "23", so the newest digit pushes
            ' out the oldest one.
            ctl.Text = Right(New String("0"c, iMaxLen) & _
                ctl.Text, iMaxLen)
            .SelectionStart = iPosition
        End With
    End Sub
End Module

Public Class ThreadedClass
    Public rtb As RichTextBox
End Class
