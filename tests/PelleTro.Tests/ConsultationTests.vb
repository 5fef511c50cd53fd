''' <summary>
''' Tests of the history screens of Accueil: the general and recent lists with their activity
''' filters, the current-parcel and current-campaign filters, and the detail panel that each kind of
''' record opens. Each test builds a device folder with Appareil.SansPlan, whose Image.txt does not
''' start with "O", so the main window opens without the plan dialog. The tests click menus and
''' compare the list's rows through Lignes. Records saved with EnregistrementTests.Enregistrer show
''' up in the recent list.
''' </summary>
Public Class ConsultationTests

    Private Shared Function Lignes(ByVal Accueil As PelleTro.Accueil) As String()
        ' Each row becomes its text followed by its trimmed fourth column, for example "00001
        ' Inter".
        Return Accueil.ListHisto.Items.Cast(Of ListViewItem)().Select(Function(l) l.Text & " " & l.SubItems(3).Text.Trim()).ToArray()
    End Function

    <Fact>
    Public Sub Job14_LHistoriqueGeneralEtLesRecentsSeFiltrentParActivite()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuConsHistoGen.PerformClick()
            Assert.True(Accueil.ListHisto.Visible)
            Assert.Equal({"00001 Inter", "00002 Semis", "00003 Engrais", "00004 Herbicides", "00005 Recolte"}, Lignes(Accueil))
            Accueil.MenuConsInter.PerformClick()
            Assert.Equal({"00001 Inter"}, Lignes(Accueil))
            ' The answer is queued before the click because the message box is modal; Appareil's
            ' timer presses OK and keeps the box's text in Messages.
            Appareil.Repondre("OK")
            Accueil.MenuConsIrrig.PerformClick()
            Assert.Equal("Rien en Fichier", Appareil.Messages.Single())
            Assert.False(Accueil.ListHisto.Visible)

            ' After these two saves the recent list holds two Herbicides rows and two Irrigation
            ' rows, so each call adds two rows.
            EnregistrementTests.Enregistrer(Accueil, Accueil.MenuEnrHerb, "001", "2")
            EnregistrementTests.Enregistrer(Accueil, Accueil.MenuEnrIrrig, "001", Nothing)
            Accueil.MenuConsRecents.PerformClick()
            Assert.Equal({"00001 Herbicides", "00002 Herbicides", "00003 Irrigation", "00004 Irrigation"}, Lignes(Accueil))
            Accueil.MenuConsIrrig.PerformClick()
            Assert.Equal({"00003 Irrigation", "00004 Irrigation"}, Lignes(Accueil))
            Assert.Equal("La Noue", Accueil.ListHisto.Items(1).SubItems(2).Text.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub Job14_ParcellesEnCoursEtCampagneEnCoursFiltrentLHistorique()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuConsCourParc.PerformClick()
            ' The filter menus are clicked before MenuConsHistoGen, which rebuilds the list with
            ' whichever filters are then set.
            Accueil.MenuConsHistoGen.PerformClick()
            Assert.Equal({"00001 Inter", "00002 Semis", "00003 Engrais", "00005 Recolte"}, Lignes(Accueil))
            Accueil.MenuConsCourParc.PerformClick()
            Accueil.MenuConsCampagne.PerformClick()
            Accueil.MenuConsHistoGen.PerformClick()
            Assert.Equal({"00001 Inter", "00002 Semis", "00003 Engrais"}, Lignes(Accueil))
            Accueil.MenuParcTout.PerformClick()
            Accueil.MenuConsHistoGen.PerformClick()
            Assert.Equal({"00001 Inter", "00002 Semis", "00003 Engrais", "00004 Herbicides"}, Lignes(Accueil))
        End Using
    End Sub

    <Fact>
    Public Sub Job15_ChaqueGenreDeFicheDeLHistoriqueSeMontreEnDetail()
        Using Appareil = Tests.Appareil.SansPlan()
            ' The Inter record's area is written with a comma: it counts whole in the total time.
            Appareil.Remplacer("Histo\HistoInter.txt", "|12.50 |", "|12,50 |")
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuConsHistoGen.PerformClick()
            ' Selecting a row is enough to open its detail panel; the panel that shows depends on
            ' the record's kind.
            Appareil.Choisir(Accueil.ListHisto, "00001")
            Assert.True(Accueil.PanelCons.Visible)
            Assert.True(Accueil.PanelConsTemps.Visible)
            ' The total time is the area times the time per hectare: 12.50 ha × 1 h 30 = 18.75 h,
            ' shown as "18 : 45".
            Assert.Equal({"Inter", "15/10/2025", "Labour", "01 : 30", "18 : 45"}, {Accueil.ButtonConsTitre.Text, Accueil.TextConsDate.Text, Accueil.TextConsIntit.Text.Trim(), Accueil.TextConsHeuresHa.Text, Accueil.TextConsHeuresTot.Text})
            Appareil.Choisir(Accueil.ListHisto, "00002")
            Assert.True(Accueil.PanelConsSem.Visible)
            Assert.Equal({"Blé tendre d'hiver", "Apache", "2000.00", "350"}, {Accueil.TextConsCulture.Text.Trim(), Accueil.TextConsVariété.Text.Trim(), Accueil.TextConsSemTot.Text, Accueil.TextConsDensDm.Text.Trim()})
            Appareil.Choisir(Accueil.ListHisto, "00003")
            Assert.True(Accueil.PanelConsNPK.Visible)
            Assert.Equal({"La Noue", "50", "8.25"}, {Accueil.TextConsParc.Text.Trim(), Accueil.TextConsN.Text.Trim(), Accueil.TextConsSup.Text})
            Appareil.Choisir(Accueil.ListHisto, "00004")
            Assert.False(Accueil.PanelConsNPK.Visible)
            Assert.True(Accueil.PanelConsQte.Visible)
            ' The total divided by the area gives the rate: 31.20 / 10.40 = 3.00.
            Assert.Equal({"3.00", "31.20", "10.40"}, {Accueil.TextConsQteHa.Text.Trim(), Accueil.TextConsQteTot.Text.Trim(), Accueil.TextConsSup.Text})
            Appareil.Choisir(Accueil.ListHisto, "00005")
            Assert.Equal({"Colza", "437.50", "Rendement pesé"}, {Accueil.TextConsIntit.Text.Trim(), Accueil.TextConsQteTot.Text, Accueil.TextConsObs.Text.Trim()})
            ' The title button closes the detail panel.
            Accueil.ButtonConsTitre.PerformClick()
            Assert.False(Accueil.PanelCons.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Job15_UneFicheRecenteSeMontreAvecLesValeursSaisies()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            EnregistrementTests.Enregistrer(Accueil, Accueil.MenuEnrInter, "001", Nothing)
            EnregistrementTests.Enregistrer(Accueil, Accueil.MenuEnrEngrais, "002", "200")
            Accueil.MenuConsRecents.PerformClick()
            Appareil.Choisir(Accueil.ListHisto, "00002")
            Assert.True(Accueil.PanelConsTemps.Visible)
            ' 8.25 ha × 1.5 h = 12.375 h, which shows as "12 : 22", so the leftover half minute is
            ' dropped.
            Assert.Equal({"La Noue", "01 : 30", "8.25", "12 : 22"}, {Accueil.TextConsParc.Text.Trim(), Accueil.TextConsHeuresHa.Text, Accueil.TextConsSup.Text.Trim(), Accueil.TextConsHeuresTot.Text})
            Appareil.Choisir(Accueil.ListHisto, "00003")
            Assert.True(Accueil.PanelConsNPK.Visible)
            ' The area is the total over the rate: 2500 / 200 = 12.50 ha.
            Assert.Equal({"Engrais 15-15-15", "200.00", "2500.00", "30", "12.50"}, {Accueil.TextConsIntit.Text.Trim(), Accueil.TextConsQteHa.Text.Trim(), Accueil.TextConsQteTot.Text.Trim(), Accueil.TextConsN.Text.Trim(), Accueil.TextConsSup.Text})
        End Using
    End Sub

End Class
