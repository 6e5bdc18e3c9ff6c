Public Class WatchTests
    Implements IClassFixture(Of Site)

    ''' <summary>
    ''' The host ends in leboncoin.fr, so Site serves a listing, and q=GOLF matches two of the three
    ''' ads regardless of case.
    ''' </summary>
    Const Search = "http://www.leboncoin.fr/voitures/offres/poitou_charentes/charente_maritime/?f=a&th=1&q=GOLF"
    Private ReadOnly site As Site

    Public Sub New(site As Site)
        Me.site = site
        ' xUnit builds this class again for each test, so this rewrite restores the three ads
        ' after a test has appended a fourth to the shared fixture's file.
        IO.File.WriteAllLines(site.Ads, {"Golf IV TDI", "Peugeot 206", "golf VI GTD"})
    End Sub

    ' Main with Lancer pressed on the search, once the baseline is taken.
    Private Function Watching() As Main
        Dim f = Shown()
        f.url.Text = Search
        f.Check.PerformClick()
        Assert.True(Until(Function() f.Text = "LeBonTracker - Surveillance activée..."))
        Return f
    End Function

    <Fact>
    Sub LancerNeedsALeboncoinUrl()
        Using f = Shown()
            f.url.Text = "http://www.example.com/?q=GOLF"
            Assert.Contains("Vous devez coller", Boxes(Sub() f.Check.PerformClick(), 1).Single())
            Assert.True(f.Check.Enabled AndAlso f.url.Enabled)
            Assert.Equal("LeBonTracker", f.Text)
            f.url.Text = Search
            f.Check.PerformClick()
            Assert.False(f.Check.Enabled OrElse f.url.Enabled)
            Assert.Equal("LeBonTracker - Connexion...", f.Text)
        End Using
    End Sub

    <Fact>
    Sub FirstLoadTakesTheListingAsBaseline()
        Using f = Watching()
            ' The baseline is the slice of Site's page from inside the listing's class name to the
            ' next tag, holding only the two GOLF ads; Peugeot 206 has no GOLF, so it is absent.
            Assert.Equal("isting_thumbs""><li>Golf IV TDI</li><li>golf VI GTD</li></ul><", f.matrice.Text)
            Assert.True(f.Timer.Enabled)
        End Using
    End Sub

    <Fact>
    Sub RefreshWithTheSameAdsSaysNoChange()
        Using f = Watching()
            Dim baseline = f.matrice.Text
            ' The marker value 10 shows that a tick ran, since the assertion below expects the
            ' tick to reset the bar to 1.
            f.ProgressBar.Value = 10
            f.Timer.Interval = 100
            Assert.True(Until(Function() f.ProgressBar.Value <> 10))
            ' The timer is stopped so that no further tick moves the bar before it is checked.
            f.Timer.Stop()
            Assert.Equal(1, f.ProgressBar.Value)
            Assert.Equal("LeBonTracker - Rafraichissement de la page web....", f.Text)
            Assert.True(Until(Function() f.Text.StartsWith("LeBonTracker - Dernière contrôle sans changement :")))
            Assert.Equal(baseline, f.matrice.Text)
        End Using
    End Sub

    <Fact>
    Sub NewAdAlertsAndStopsTheWatch()
        Using f = Watching()
            IO.File.AppendAllLines(site.Ads, {"Golf VII GTI"})
            ' The short interval forces a refresh, and the appended ad contains GOLF, so the
            ' listing differs from the baseline and one alert box is expected.
            Dim seen = Boxes(Sub() f.Timer.Interval = 100, 1)
            Assert.Equal("Y'a du nouveau !", seen.Single())
            Assert.StartsWith("LeBonTracker - Nouvelle(s) annonce(s) ! (à ", f.Text)
            Assert.Contains("<li>Golf VII GTI</li>", f.matrice.Text)
            Assert.False(f.Timer.Enabled OrElse f.arret.Enabled)
            Assert.True(f.Check.Enabled AndAlso f.url.Enabled)
            Assert.Equal(0, f.ProgressBar.Value)
            ' Pressing Lancer again after the alert must re-enable Arrêter.
            f.Check.PerformClick()
            Assert.True(f.arret.Enabled)
        End Using
    End Sub

    <Fact>
    Sub ArreterStopsTheWatch()
        Using f = Watching()
            f.arret.PerformClick()
            Assert.False(f.Timer.Enabled)
            Assert.True(f.Check.Enabled AndAlso f.url.Enabled)
            Assert.Equal("LeBonTracker - Arrêté", f.Text)
        End Using
    End Sub

    <Fact>
    Sub VoirLaPageShowsTheSearch()
        Using f = Shown()
            f.url.Text = Search
            f.Voir.PerformClick()
            ' Voir opens a viewer form whose browser fetches the search through the stub engine
            ' from Site, so its document is the same listing.
            Using page = Application.OpenForms.OfType(Of viewer)().Single()
                Assert.True(Until(Function() page.WebBrowser1.DocumentText.Contains("<li>Golf IV TDI</li><li>golf VI GTD</li></ul>")))
            End Using
        End Using
    End Sub
End Class
