Public Class Form2

    Public Sub New(ByVal frm As Form1)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        frmMain = frm
    End Sub

    ' The main window, whose clock is read at each rank.
    Private frmMain As Form1
    Private iRank As Integer

    Private Sub btnRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRank.Click
        ' One line a rank: its number and the time the main window's fields show.
        iRank = iRank + 1
        rtbRank.AppendText(iRank.ToString() & "  " & frmMain.txtHours.Text & ":" & frmMain.txtMinutes.Text & ":" & _
            frmMain.txtSeconds.Text & ":" & frmMain.txtMilliSeconds.Text & vbCrLf)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If dlgSave.ShowDialog(Me) = DialogResult.OK Then
            Call SaveRank(dlgSave.FileName)
        End If
    End Sub

    Public Sub SaveRank(ByVal sFile As String)
        rtbRank.SaveFile(sFile, RichTextBoxStreamType.PlainText)
    End Sub
End Class
