''' <summary>
''' Tests Main's start-up version check, how the refresh interval follows the number and unit
''' controls, and the help and quit buttons, reading the message boxes through Ui.
''' </summary>
Public Class MainTests

    <Fact>
    Sub StartShowsTheCheckPageThenCloses()
        ' Built without Shown, so Main's Load handler runs the check, which shows two boxes; the
        ' second ends with the first's text.
        Dim f As New Main()
        Dim seen = Boxes(Sub() f.Show(), 2)
        Assert.Equal("Désolé, cette version n'est plus utilisable :" & seen(0), seen(1))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub RefreshIntervalFollowsNumberAndUnit()
        Using f = Shown()
            f.Radioheure.Checked = True
            f.NumericUpDown1.Value = 2
            ' Two hours is 2 × 3,600,000 ms = 7,200,000.
            Assert.Equal(7200000, f.Timer.Interval)
            f.Radiominute.Checked = True
            f.NumericUpDown1.Value = 30
            f.Buttontimer.PerformClick()
            ' Thirty minutes is 30 × 60,000 ms = 1,800,000.
            Assert.Equal(1800000, f.Timer.Interval)
        End Using
    End Sub

    <Fact>
    Sub AideShowsTheHelp()
        Using f = Shown()
            Dim seen = Boxes(Sub() f.Aide.PerformClick(), 1)
            Assert.Contains("Utilisation", seen.Single())
        End Using
    End Sub

    <Fact>
    Sub QuitterClosesTheWindow()
        Dim f = Shown()
        f.quit.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
