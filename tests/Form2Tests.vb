''' <summary>
''' Opens the rank window from the main menu, expects it beside the main window's right edge,
''' records two ranks at different clock readings and checks that SaveRank writes them as numbered
''' lines.
''' </summary>
Public Class Form2Tests
    <Fact>
    Public Sub RanksRecordTheClockAndAreSaved()
        Dim frm As Form1 = Form1Tests.Started()
        frm.MenuItem6.PerformClick()
        Dim frmRank As Form2 = CType(frm.frmRank, Form2)
        Assert.Equal(New Point(frm.Left + frm.Width, frm.Top), frmRank.Location)
        Form1Tests.Click(frm.btnStart)
        Form1Tests.Pump(200)
        Dim first As String = Form1Tests.Display(frm)
        frmRank.btnRank.PerformClick()
        Form1Tests.Pump(200)
        Dim second As String = Form1Tests.Display(frm)
        frmRank.btnRank.PerformClick()
        Assert.NotEqual(first, second)

        Dim sFile As String = IO.Path.GetTempFileName()
        frmRank.SaveRank(sFile)
        ' The plain text save keeps one rank a line, because each AppendText ended with vbCrLf.
        Assert.Equal({"1  " & first, "2  " & second}, IO.File.ReadAllLines(sFile))
        IO.File.Delete(sFile)
    End Sub
End Class
