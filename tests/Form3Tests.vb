''' <summary>
''' Opens the About dialog from the main menu and, from a timer tick inside the modal loop, reads
''' its title and clicks OK, then checks its owner, title and that it closed.
''' </summary>
Public Class Form3Tests
    <Fact>
    Public Sub AboutShowsVersionAndOkCloses()
        Dim frm As Form1 = Form1Tests.Started()
        Dim frmAbout As Form3 = Nothing
        Dim title As String = Nothing
        ' ShowDialog returns only when the dialog closes, so OK is clicked from inside its loop.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 tmr.Stop()
                                 ' Single fails unless exactly one Form3 is open, so the dialog
                                 ' must be showing when the tick comes.
                                 frmAbout = Application.OpenForms.OfType(Of Form3)().Single()
                                 title = frmAbout.lblTitle.Text
                                 frmAbout.btnOK.PerformClick()
                             End Sub
        tmr.Start()
        frm.MenuItem2.PerformClick()
        ' These checks run only after ShowDialog returns, which happens once OK has closed the
        ' dialog.
        Assert.Same(frm, frmAbout.Owner)
        Assert.Equal("Chrono.Net 3.03", title)
        Assert.False(frmAbout.Visible)
    End Sub
End Class
