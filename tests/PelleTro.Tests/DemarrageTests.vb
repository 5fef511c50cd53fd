''' <summary>
''' Start-up tests: each one opens the main window on a prepared device folder and then checks what
''' the program wrote or showed. The first test deletes the whole data folder so that the program
''' runs its first-use initialisation. The others start from Appareil.SansPlan and read back the
''' campaign, the current parcels and the logs. AttendreJournal polls the device root for the log
''' file that a launched program writes, so the menu tests can check what the program passed to it.
''' </summary>
Public Class DemarrageTests

    <Fact>
    Public Sub Job1_LaPremiereUtilisationInitialiseLAppareil()
        Using Appareil As New Appareil("GalreNia")
            ' Removing the data folder recursively is what makes this run a first use, and the
            ' queued OK answers the single message that initialisation shows.
            Directory.Delete(Appareil.Chemin(""), True)
            Appareil.Repondre("OK")
            Dim Accueil = PelleTro.My.MyProject.Forms.Accueil
            ' The window closes itself during its Load; Mono's Show may then fail on the closed window.
            Try
                Accueil.Show()
            Catch ex As NullReferenceException
            End Try
            ' The marker file may begin with a byte-order mark, so that mark is stripped before
            ' the prefix is checked.
            Assert.StartsWith("Client", File.ReadAllText(Path.Combine(Appareil.Racine, "Program Files", "PelleTroInst", "Init.txt")).TrimStart(ChrW(&HFEFF)))
            For Each Dossier In {"EnCours", "Histo", "Prop", "ImText"}
                Assert.True(Directory.Exists(Appareil.Chemin(Dossier)), Dossier)
            Next
            ' A fresh image list holds only its count, which is zero.
            Assert.Equal("0", Appareil.Lire("ImText\ListCourImages.txt").Trim())
            Assert.Contains("Le logiciel a été initialisé", Appareil.Messages.Single())
            Assert.False(Accueil.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Job2_LeDemarrageLitLaCampagneEtLesParcellesEnCours()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Assert.Equal("2026", Accueil.TextCampagne.Text)
            Assert.Equal(2, Accueil.ListCourParc.Items.Count)
            Assert.Equal("00011", Accueil.ListCourParc.Items(0).Text)
            Assert.Equal("La Noue", Accueil.ListCourParc.Items(1).SubItems(3).Text)
            ' The totals add the two listed parcels: 12.50 + 8.25 = 20.75 ha of SAU and 12.00 +
            ' 8.00 = 20.00 ha of SAUE.
            Assert.Equal("20.75", Accueil.TextTotSAU.Text)
            Assert.Equal("20.00", Accueil.TextTotSAUE.Text)
            Assert.True(Accueil.MenuEnr.Enabled)
            ' Areas below one hectare, written with a comma, count in the totals.
            Appareil.Remplacer("EnCours\CourParc.txt", "|8.25  |8.00  |", "|0,50  |0,40  |")
            Accueil = Appareil.Redemarrer()
            ' With La Noue at 0,50 and 0,40, the totals become 12.50 + 0.50 = 13.00 and 12.00 +
            ' 0.40 = 12.40, and the row shows the area written with a point.
            Assert.Equal({"0.50", "13.00", "12.40"}, {Accueil.ListCourParc.Items(1).SubItems(4).Text, Accueil.TextTotSAU.Text, Accueil.TextTotSAUE.Text})
        End Using
    End Sub

    ''' <summary>Waits for a stand-in, started by the program, to write its log in the device root.</summary>
    Private Shared Function AttendreJournal(ByVal Appareil As Appareil, ByVal Nom As String) As String
        Dim Fichier As String = Path.Combine(Appareil.Racine, Nom)
        ' The loop makes up to 100 tries, 100 ms apart, which is about ten seconds. On time-out it
        ' returns an empty string, so the caller's Contains check fails instead of hanging.
        For Essai = 1 To 100
            If File.Exists(Fichier) Then Return File.ReadAllText(Fichier)
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub Job11_LaCartographieRecoitLaCampagneAffichee()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            ' The previous-year button sets the shown campaign to 2025 before the map menu runs.
            ' The file and the log must therefore carry 2025, not the 2026 read at start.
            Accueil.ButtonAnPrec.PerformClick()
            Accueil.MenuParcCarto.PerformClick()
            Assert.StartsWith("2025", Appareil.Lire("EnCours\Campagne.txt").TrimStart(ChrW(&HFEFF)))
            Assert.Contains("campagne 2025", AttendreJournal(Appareil, "Carto.log"))
        End Using
    End Sub

    <Fact>
    Public Sub Job17_LAideOuvreLeManuelDansLeNavigateur()
        Using Appareil = Tests.Appareil.SansPlan()
            Appareil.Accueil().MenuAide.PerformClick()
            Dim Journal As String = AttendreJournal(Appareil, "iexplore.log")
            ' The log must hold the manual's path, written with forward slashes, and the manual's
            ' title text.
            Assert.Contains("Program Files/PelleTroInst/Manuel_TELSARA_Mobile.htm", Journal)
            Assert.Contains("Manuel d'utilisation", Journal)
        End Using
    End Sub

End Class
