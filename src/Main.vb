' Watches a search results page for changes. Check_Click validates the pasted URL and loads it in
' inet with state 1, and the DocumentCompleted handler then cuts the listing section out of the
' HTML into matrice as a baseline and starts Timer. Each Timer tick sets state 2 and reloads the
' page, and the handler compares the freshly cut section with matrice, stopping the watch and
' alerting the user on the first difference. majtimer derives the refresh interval from
' NumericUpDown1 and the Radioheure choice, and on load a remote page is checked for a marker
' string before the form stays open.
Imports System.Windows.Forms 'mieu faire les importations maintenant
Imports System.Threading
Public Class Main

    ''' <summary>
    ''' Drives the DocumentCompleted handler: 0 means idle, 1 means the next loaded page becomes the
    ''' baseline, 2 means the next loaded page is compared against it.
    ''' </summary>
    Public state As Integer
    Dim position, nb_region, nb_catego As Integer
    Dim slice As String
    Dim tab_region(26, 2) As String
    Dim tab_catego(55, 2)

    Private Sub Check_Click(sender As Object, e As EventArgs) Handles Check.Click
        ' InStr returns 0 when the text is absent, which converts to False; any match position is
        ' nonzero and counts as True.
        If (InStr(url.Text, "leboncoin.fr")) Then
            inet.Navigate(url.Text)
            Check.Enabled = False
            url.Enabled = False
            arret.Enabled = True
            Me.Text = "LeBonTracker - Connexion..."
            ' Set so the completion handler takes the baseline branch rather than the comparison
            ' branch.
            state = 1
        Else
            MsgBox("Vous devez coller dans la zone 'url paramétrée' le contenu de la barre d'adresse de votre navigateur internet, une fois vos critères de recherche sur LeBonCoin définis. Exemple : http://www.leboncoin.fr/voitures/offres/poitou_charentes/charente_maritime/?f=a&th=1&q=GOLF", MsgBoxStyle.Critical, "Erreur")
        End If

    End Sub

    Private Sub inet_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles inet.DocumentCompleted
        Me.Text = "LeBonTracker - Page chargée"
        If (state = 1) Then
            'Chargement de la matrice par défaut
            'on traite le code source de la page web dans un textbox pour traitement
            codesource.Text = inet.DocumentText
            'tentative de filtre 1
            TextBox1.Text = codesource.Text

            ' InStr gives the 1-based start of the marker, and Right keeps the last Len - position
            ' characters, so the text begins one character after the marker's first letter.
            ' Example: a marker at 4 in a 20-character page keeps the last 16 characters. If the
            ' marker is missing, position is 0 and the whole page is kept.
            position = InStr(codesource.Text, "listing_thumbs")
            slice = Microsoft.VisualBasic.Right(codesource.Text, Len(codesource.Text) - position)
            codesource.Text = slice
            ' Left keeps text up to and including the first character of this marker; if the
            ' marker is absent, position is 0 and the slice becomes empty.
            position = InStr(slice, "<table class=""google")
            slice = Microsoft.VisualBasic.Left(codesource.Text, position)
            matrice.Text = slice
            'On efface le codesource pour gagner de la mémoire et du temps de traitement
            codesource.Text = ""
            'lancement de la surveillance (timer.enabled=true)
            Me.Text = "LeBonTracker - Surveillance activée..."
            Timer.Start()

        End If
        ' Uses the same extraction as the baseline pass, so both slices are cut the same way and
        ' can be compared.
        If (state = 2) Then 'La 2nd passe par le timer
            'changement de la matrice par défaut
            codesource.Text = inet.DocumentText
            position = InStr(codesource.Text, "listing_thumbs")
            slice = Microsoft.VisualBasic.Right(codesource.Text, Len(codesource.Text) - position)
            codesource.Text = slice
            position = InStr(slice, "<table class=""google")
            slice = Microsoft.VisualBasic.Left(codesource.Text, position)
            ' Exact string comparison: any change inside the section, not only a new listing,
            ' counts as new.
            If slice = matrice.Text Then
                Me.Text = "LeBonTracker - Dernière contrôle sans changement :" + TimeOfDay
            Else
                Me.Text = "LeBonTracker - Nouvelle(s) annonce(s) ! (à " + TimeOfDay + ")"
                If ShowInTaskbar = True Then
                    Me.Show()
                End If
                matrice.Text = slice

                ' Watching stops after the first change; pressing Check again reloads the page and
                ' captures a fresh baseline.
                state = 0
                Timer.Stop()
                arret.Enabled = False
                Check.Enabled = True
                url.Enabled = True
                PlaySound()
                ProgressBar.Value = 0
                Check.Enabled = True
                Me.SetTopLevel(True)
                If visunotif.Checked = True Then
                    MsgBox("Y'a du nouveau !", MsgBoxStyle.OkOnly, "Nouvelle(s) annonce(s) !")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each tick triggers a reload whose completion is compared in state 2; the progress bar only
    ''' counts ticks.
    ''' </summary>
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        state = 2
        Me.Text = "LeBonTracker - Rafraichissement de la page web...."
        inet.Navigate(url.Text)
        ' Wrap at Maximum before adding, or Value would go out of range.
        If ProgressBar.Value = ProgressBar.Maximum Then
            ProgressBar.Value = 0
        End If
        ProgressBar.Value = ProgressBar.Value + 1
    End Sub

    Private Sub arret_Click(sender As Object, e As EventArgs) Handles arret.Click
        state = 0
        Timer.Stop()
        Check.Enabled = True
        url.Enabled = True
        Me.Text = "LeBonTracker - Arrêté"
    End Sub


    Private Sub Voir_Click(sender As Object, e As EventArgs) Handles Voir.Click
        viewer.Show()
        viewer.WebBrowser1.Navigate(url.Text)
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Me.Show()
    End Sub

    ''' <summary>
    ''' The interval is in milliseconds: the numeric value times 3600 seconds when Radioheure is
    ''' checked, otherwise times 60. Example: 5 in minute mode gives 1000 * 5 * 60 = 300000 ms.
    ''' </summary>
    Private Sub majtimer()
        Dim interval As Int32
        If Radioheure.Checked = True Then
            interval = 3600
        Else
            interval = 60
        End If

        interval = 1000 * NumericUpDown1.Value * interval
        Timer.Interval = interval
    End Sub

    ''' <summary>
    ''' Any change to the count, to the unit or a click on Buttontimer recomputes the interval.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        majtimer()
    End Sub

    Private Sub Radioheure_CheckedChanged(sender As Object, e As EventArgs) Handles Radioheure.CheckedChanged
        majtimer()
    End Sub

    Private Sub Radiominute_CheckedChanged(sender As Object, e As EventArgs) Handles Radiominute.CheckedChanged
        majtimer()
    End Sub

    Private Sub Buttontimer_Click(sender As Object, e As EventArgs) Handles Buttontimer.Click
        majtimer()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)

        ' Fixed 30-second interval, kept until majtimer next runs.
        Timer.Interval = 30000
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        PlaySound()
    End Sub
    ''' <summary>
    ''' Plays only when the system sound file exists and the audio option is checked; Audio.Play
    ''' returns without waiting for playback to finish.
    ''' </summary>
    Public Sub PlaySound()
        If My.Computer.FileSystem.FileExists("c:\windows\media\notify.wav") = True Then
            If Audionotif.Checked = True Then
                My.Computer.Audio.Play("c:\windows\media\notify.wav")
            End If
        End If

    End Sub


    Private Sub quit_Click(sender As Object, e As EventArgs) Handles quit.Click
        Me.Close()
    End Sub

    Private Sub Aide_Click(sender As Object, e As EventArgs) Handles Aide.Click
        MsgBox("Utilisation : Lancez votre recherche sur Le Bon Coin en sélectionnant les critères de vos choix (catégorie etc...), n'hésitez pas à utiliser les opérateurs logiques pour affiner au mieux votre recherche (exemple pour une voiture : BMW OR MERCEDES NOT BREAK NOT TOURING). Copiez/Collez l'url de votre navigateur dans le champs 'url paramétrée', et lancez la recherche. Si une mise à jour correpondant à votre recherche est faite, LeBonTracker vous avertira !", MsgBoxStyle.Information)
    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the remote check page; its completion handler decides whether the form stays open.
        Me.webcheck.Navigate("http://tracker-check.example/lbt.html")
    End Sub

    Private Sub webcheck_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles webcheck.DocumentCompleted
        MsgBox(Me.webcheck.DocumentText)
        ' The form closes unless the fetched page contains the expected marker; the page text is
        ' shown to the user in both cases.
        If (InStr(Me.webcheck.DocumentText, "V#0.01")) Then

        Else
            MsgBox("Désolé, cette version n'est plus utilisable :" + Me.webcheck.DocumentText, MsgBoxStyle.Critical)
            Me.Close()

        End If

    End Sub
End Class
