Imports Microsoft.WindowsCE.Forms

Public Class ParcellesTests

    <Fact>
    Public Sub Job3_LesBoutonsChangentLaCampagneDUnAn()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            ' Each button moves the shown campaign by one year from the 2026 read at start.
            Accueil.ButtonAnPrec.PerformClick()
            Assert.Equal("2025", Accueil.TextCampagne.Text)
            Accueil.ButtonAnSuiv.PerformClick()
            Accueil.ButtonAnSuiv.PerformClick()
            Assert.Equal("2027", Accueil.TextCampagne.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Job4_LaListeNeMontreQueLesParcellesDeLaCampagne()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuParcTout.PerformClick()
            Assert.True(Accueil.ListParc.Visible)
            ' Only the four parcels of campaign 2026 are listed, and the area column holds the
            ' SAU, for example 12.50 for 00011.
            Assert.Equal({"00011", "00012", "00021", "00022"}, Accueil.ListParc.Items.Cast(Of ListViewItem).Select(Function(l) l.Text))
            Assert.Equal("12.50", Accueil.ListParc.Items(0).SubItems(4).Text)
            Accueil.ButtonAnPrec.PerformClick()
            Accueil.MenuParcTout.PerformClick()
            ' The list is rebuilt for 2025 and holds a single parcel.
            Assert.Equal("00005", Accueil.ListParc.Items.Cast(Of ListViewItem).Single().Text)
        End Using
    End Sub

    <Fact>
    Public Sub Job5_UneParcelleChoisieSAjouteUneParcelleDejaEnListeEstRefusee()
        Using Appareil = Tests.Appareil.SansPlan()
            ' An empty current list leaves the entry menu disabled until a parcel is added.
            Appareil.Ecrire("EnCours\CourParc.txt", "")
            Dim Accueil = Appareil.Accueil()
            Assert.False(Accueil.MenuEnr.Enabled)
            Accueil.MenuParcTout.PerformClick()
            Appareil.Choisir(Accueil.ListParc, "00021")
            Assert.Equal("00021", Accueil.ListCourParc.Items.Cast(Of ListViewItem).Single().Text)
            ' The totals now come from 00021 alone.
            Assert.Equal("10.40", Accueil.TextTotSAU.Text)
            Assert.True(Accueil.MenuEnr.Enabled)
            Appareil.Repondre("OK")
            Appareil.Choisir(Accueil.ListParc, "00011")
            Appareil.Choisir(Accueil.ListParc, "00021")
            ' Choosing 00021 a second time only shows the message. 00011 was added, so two rows
            ' remain.
            Assert.Equal("Parcelle déjà en liste", Appareil.Messages.Single())
            Assert.Equal(2, Accueil.ListCourParc.Items.Count)
            ' 12.50 + 10.40 = 22.90 ha of SAU, and 12.00 + 10.40 = 22.40 ha of SAUE.
            Assert.Equal("22.90", Accueil.TextTotSAU.Text)
            Assert.Equal("22.40", Accueil.TextTotSAUE.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Job5_ApresLEnteteIlotToutLIlotSAjouteSaufLesParcellesDejaEnListe()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuParcTout.PerformClick()
            Appareil.Choisir(Accueil.ListParc, "00021")
            ' Clicking the island heading makes the next choice add the chosen parcel's whole
            ' island.
            Appareil.ClicEntete(Accueil.ListParc, 2)
            Appareil.Repondre("OK")
            Appareil.Choisir(Accueil.ListParc, "00022")
            ' 00021 is already listed, so it is refused with one message while 00022 is still
            ' added.
            Assert.Equal("Parcelle déjà en liste", Appareil.Messages.Single())
            Assert.Equal({"00011", "00012", "00021", "00022"}, Accueil.ListCourParc.Items.Cast(Of ListViewItem).Select(Function(l) l.Text))
            ' 20.75 + 10.40 + 5.60 = 36.75 ha, and 20.00 + 10.40 + 5.50 = 35.90 ha.
            Assert.Equal("36.75", Accueil.TextTotSAU.Text)
            Assert.Equal("35.90", Accueil.TextTotSAUE.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Job6_UneParcelleSeRetireApresConfirmationLEnteteVideLaListe()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            ' Each removal asks for confirmation. The first is answered No, so the list keeps both
            ' parcels; the second is answered Yes.
            Appareil.Repondre("No", "Yes")
            Appareil.Choisir(Accueil.ListCourParc, "00011")
            Assert.Equal(2, Accueil.ListCourParc.Items.Count)
            Appareil.Choisir(Accueil.ListCourParc, "00011")
            Assert.Equal("00012", Accueil.ListCourParc.Items.Cast(Of ListViewItem).Single().Text)
            Assert.Equal("8.25", Accueil.TextTotSAU.Text)
            Assert.Equal("8.00", Accueil.TextTotSAUE.Text)
            Assert.True(Accueil.MenuEnr.Enabled)

            ' Clicking this heading clears the whole current list, blanks the totals and disables
            ' the entry menu, while the campaign's parcel list shows all four parcels.
            Appareil.ClicEntete(Accueil.ListCourParc, 3)
            Assert.Empty(Accueil.ListCourParc.Items)
            Assert.Equal("", Accueil.TextTotSAU.Text)
            Assert.False(Accueil.MenuEnr.Enabled)
            Assert.Equal(4, Accueil.ListParc.Items.Count)
            Appareil.Choisir(Accueil.ListParc, "00022")
            ' The current list then starts again from 00022 alone.
            Assert.Equal("5.60", Accueil.TextTotSAU.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Job7_LaListeEnCoursEstGardeeEtRelueAuDemarrage()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuParcTout.PerformClick()
            Appareil.Choisir(Accueil.ListParc, "00021")
            ' Deactivating the window is what writes the current list to CourParc.txt.
            Appareil.Declencher(Accueil, "OnDeactivate", EventArgs.Empty)
            Dim Lignes = Appareil.Lire("EnCours\CourParc.txt").TrimStart(ChrW(&HFEFF)).Split({vbCrLf}, StringSplitOptions.None)
            ' Each row has a fixed width of 161 characters, and the third row is the parcel just
            ' added.
            Assert.Equal(161, Lignes(2).Length)
            Assert.StartsWith("00021|002|002|Le Moulin ", Lignes(2))
            Assert.EndsWith("|Oléagineux                              |00002", Lignes(2))

            Accueil = Appareil.Redemarrer()
            Assert.Equal({"00011", "00012", "00021"}, Accueil.ListCourParc.Items.Cast(Of ListViewItem).Select(Function(l) l.Text))
            ' The row's last field, 00002, is read back into column 9.
            Assert.Equal("00002", Accueil.ListCourParc.Items(2).SubItems(9).Text)
            ' 20.75 + 10.40 = 31.15.
            Assert.Equal("31.15", Accueil.TextTotSAU.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Job8_LAssolementMontreLeRecapitulatifEtSeFermeSurLEntete()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuParcAssol.PerformClick()
            Assert.True(Accueil.ListAssol.Visible)
            ' The first heading shows the campaign year after its title.
            Assert.Equal("Cultures     2026", Accueil.ColumnHeader28.Text)
            Assert.Equal(4, Accueil.ListAssol.Items.Count)
            Assert.Equal("Blé tendre d'hiver", Accueil.ListAssol.Items(0).Text)
            ' The third crop line sums to 10.40 ha.
            Assert.Equal("10.40", Accueil.ListAssol.Items(2).SubItems(1).Text.Trim())
            ' Clicking this heading hides the summary.
            Appareil.ClicEntete(Accueil.ListAssol, 1)
            Assert.False(Accueil.ListAssol.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Job16_LEcranTourneEtLeClavierNeSertQuALaSaisie()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuRotation.PerformClick()
            ' Each Rotation click toggles the screen between 90 and 0 degrees.
            Assert.Equal(ScreenOrientation.Angle90, SystemSettings.ScreenOrientation)
            Accueil.MenuRotation.PerformClick()
            Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
            Accueil.MenuRotation.PerformClick()
            Accueil.MenuEnrHerb.PerformClick()
            ' After a third turn has set 90 degrees, opening an entry brings the screen back to 0.
            Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
            ' The input panel stays disabled until a product is chosen and the entry panel shows,
            ' and it is disabled again on cancel.
            Assert.False(Accueil.LeSIP.Enabled)
            Appareil.Choisir(Accueil.ListProduit, "001")
            Assert.True(Accueil.PanelEnr.Visible)
            Assert.True(Accueil.LeSIP.Enabled)
            Accueil.ButtonAnnulEnrProd.PerformClick()
            Assert.False(Accueil.LeSIP.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Job18_XFermeLaFenetre()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuQuitter.PerformClick()
            ' Quit hides the main window.
            Assert.False(Accueil.Visible)
        End Using
    End Sub

End Class
