''' <summary>
''' Record-entry tests: each one drives the entry panel of the main window as a user would, then
''' reads the fixed-width files that the program writes under EnCours. Saisir wraps typing into a
''' box, and Enregistrer wraps the sequence of menu, product, quantity and OK. Fiches turns a
''' written file into its non-empty records. Each test starts from Appareil.SansPlan, where parcels
''' 00011 (12.50 ha, 12.00 ha SAUE) and 00012 (8.25, 8.00) form the current list. The record counts
''' and totals checked below follow from those two parcels.
''' </summary>
Public Class EnregistrementTests

    ''' <summary>Types a quantity in a box and leaves it.</summary>
    Private Shared Sub Saisir(ByVal Boite As TextBox, ByVal Texte As String)
        Boite.Text = Texte
        ' Setting Text alone is not enough: the form recalculates the other quantity box and the
        ' totals when focus leaves the box. The tests read those values only after this event has
        ' been raised.
        Appareil.Declencher(Boite, "OnLostFocus", EventArgs.Empty)
    End Sub

    ''' <summary>Enregistrer > Menu, the product chosen, a quantity per ha typed (if any), then OK.</summary>
    Friend Shared Sub Enregistrer(ByVal Accueil As PelleTro.Accueil, ByVal Menu As MenuItem, ByVal Produit As String, ByVal QteHa As String)
        Menu.PerformClick()
        Appareil.Choisir(Accueil.ListProduit, Produit)
        If QteHa IsNot Nothing Then Saisir(Accueil.TextEnrQteHa, QteHa)
        ' Seeding has its own panel and OK button, while every other activity uses ButtonEnr.
        If Accueil.PanelEnrSem.Visible Then Accueil.ButtonEnrSem.PerformClick() Else Accueil.ButtonEnr.PerformClick()
    End Sub

    ''' <summary>The records of a file that the program writes, one per carriage return.</summary>
    Private Shared Function Fiches(ByVal Appareil As Appareil, ByVal Relatif As String) As List(Of String)
        ' The byte-order mark is dropped, the text is split on carriage returns and a following
        ' line feed is trimmed. Blank pieces, such as the one after the final separator, are left
        ' out.
        Return Appareil.Lire(Relatif).TrimStart(ChrW(&HFEFF)).Split(ChrW(13)).Select(Function(l) l.Trim(ChrW(10))).Where(Function(l) l <> "").ToList()
    End Function

    <Fact>
    Public Sub Job12_ChaqueActiviteEnregistreUneFicheParParcelleEtLeJournal()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            ' Each tuple holds the menu, the file name the activity writes, the quantity per ha to
            ' type (Nothing when none is typed) and the expected length of each record.
            Dim Activites = {
                Tuple.Create(Accueil.MenuEnrInter, "Inter", CStr(Nothing), 218),
                Tuple.Create(Accueil.MenuEnrSemPlant, "Semis", CStr(Nothing), 342),
                Tuple.Create(Accueil.MenuEnrEngrais, "Engrais", "200", 247),
                Tuple.Create(Accueil.MenuEnrHerb, "Herbicides", "2.5", 229),
                Tuple.Create(Accueil.MenuEnrInsect, "Insecticides", "0.08", 229),
                Tuple.Create(Accueil.MenuEnrFongi, "Fongicides", "1", 229),
                Tuple.Create(Accueil.MenuEnrDivers, "Divers", "2", 229),
                Tuple.Create(Accueil.MenuEnrIrrig, "Irrigation", "30", 229)}
            For Each Activite In Activites
                Enregistrer(Accueil, Activite.Item1, "001", Activite.Item3)
                Dim Ecrites = Fiches(Appareil, "EnCours\" & Activite.Item2 & ".txt")
                ' One record is written per listed parcel, numbered from 00001 in each activity's
                ' own file.
                Assert.Equal({"00001", "00002"}, Ecrites.Select(Function(f) f.Substring(0, 5)))
                Assert.All(Ecrites, Sub(f) Assert.Equal(Activite.Item4, f.Length))
                ' The parcel number sits at offset 17 of every record.
                Assert.Equal({"00011", "00012"}, Ecrites.Select(Function(f) f.Substring(17, 5)))
                Assert.False(Accueil.PanelEnr.Visible)
            Next
            Dim Journal = Fiches(Appareil, "EnCours\Journal.txt")
            ' Eight activities times two parcels give 16 journal lines, numbered across all
            ' activities. The last line is therefore 00016, and it points back to Irrigation
            ' record 00002 of parcel 00012.
            Assert.Equal(16, Journal.Count)
            Assert.Equal("00016", Journal(15).Substring(0, 5))
            Assert.Equal("Irrigation  |Irrigation enrouleur                    |00002|00012|", Journal(15).Substring(58))
            ' For parcel 00011, 200 per ha × 12.50 ha = 2500.00, and 33.5 % of 200 gives 67 units
            ' of N.
            Assert.Contains("|Ammonitrate 33,5                        |200.00     |2500.00    |67   |     |     |Azote minéral ", Fiches(Appareil, "EnCours\Engrais.txt")(0))
        End Using
    End Sub

    <Fact>
    Public Sub Job12_LaListeDesProduitsSuitLaDispositionDeSonActivite()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuEnrSemPlant.PerformClick()
            ' The heading of this column follows the activity: it reads Dens/Ha for seeding, N for
            ' fertiliser, and the column is hidden (width 0) for interventions.
            Assert.Equal("Dens/Ha", Accueil.ColumnHeader45.Text)
            Assert.Equal({"001", "Céréales", "Blé tendre d'hiver", "Apache", "160.00", "3500000", "350", "55", ""},
                         Accueil.ListProduit.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Accueil.MenuEnrEngrais.PerformClick()
            Assert.Equal("N", Accueil.ColumnHeader45.Text)
            Assert.Equal({"003", "", "", "Bovins fumier", "", "5", "3", "8", "Fumier de bovins, par tonne"},
                         Accueil.ListProduit.Items(2).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
            Accueil.MenuEnrInter.PerformClick()
            Assert.Equal(0, Accueil.ColumnHeader45.Width)
            ' For interventions, the per-ha value in the product list is a time in hh:mm.
            Assert.Equal("01:30", Accueil.ListProduit.Items(0).SubItems(4).Text)
            Appareil.Choisir(Accueil.ListProduit, "001")
            Assert.Equal("Labour", Accueil.ButtonAnnulEnrProd.Text)
            Assert.Equal("20.75", Accueil.TextEnrHa.Text)
            ' The area is the list total, and it cannot be edited for this product.
            Assert.False(Accueil.TextEnrHa.Enabled)
            ' Time scales with the area: 90 min × 20.75 ha = 1867.5 min, shown rounded as 31:08.
            Assert.Equal("31:08", Accueil.TextEnrQteTot.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Job12_LeTempsParHectareEtLeTempsTotalSeConvertissent()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuEnrInter.PerformClick()
            Appareil.Choisir(Accueil.ListProduit, "002")
            Saisir(Accueil.TextEnrQteHa, "02:15")
            ' 135 min/ha × 20.75 ha = 2801 min.
            Assert.Equal("46:41", Accueil.TextEnrQteTot.Text)
            Dim DeuxPoints As New KeyPressEventArgs(":"c)
            Appareil.Declencher(Accueil.TextEnrQteHa, "OnKeyPress", DeuxPoints)
            ' The colon must reach the box rather than be swallowed by the key filter, so that a
            ' time can be typed as hh:mm.
            Assert.False(DeuxPoints.Handled)
            Saisir(Accueil.TextEnrQteTot, "10:00")
            ' 600 min / 20.75 ha = 29 min/ha.
            Assert.Equal("00:29", Accueil.TextEnrQteHa.Text)
            Accueil.ButtonEnr.PerformClick()
            ' Hours and minutes are stored as two-digit fields at offset 104 of the intervention
            ' record.
            Assert.Equal("|00|29|", Fiches(Appareil, "EnCours\Inter.txt")(0).Substring(104, 7))

            ' One parcel left, its area emptied: a total time changes nothing; whole hours alone.
            Appareil.Repondre("Yes")
            ' Choosing a listed parcel asks whether to remove it. The queued Yes removes 00011,
            ' which leaves 00012 alone in the list.
            Appareil.Choisir(Accueil.ListCourParc, "00012")
            Accueil.MenuEnrInter.PerformClick()
            Appareil.Choisir(Accueil.ListProduit, "002")
            Accueil.TextEnrHa.Text = ""
            Saisir(Accueil.TextEnrQteTot, "10:00")
            Assert.Equal("00:45", Accueil.TextEnrQteHa.Text)
            Saisir(Accueil.TextEnrQteHa, "2")
            Accueil.ButtonEnr.PerformClick()
            ' Records 0 and 1 come from the first save, so the new record is at index 2.
            Assert.Equal("|02|00|", Fiches(Appareil, "EnCours\Inter.txt")(2).Substring(104, 7))
        End Using
    End Sub

    <Fact>
    Public Sub Job12_LesEngraisOrganiquesSeComptentSurLaSAUEParTonne()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuEnrEngrais.PerformClick()
            Appareil.Choisir(Accueil.ListProduit, "003")
            ' A product with an NPK content shows the N, P and K boxes.
            Assert.True(Accueil.PanelEnrNPK.Visible)
            ' The organic product 003, counted per tonne, takes the SAUE total of 20.00 ha, not
            ' the SAU.
            Assert.Equal("20.00", Accueil.TextEnrHa.Text)
            Saisir(Accueil.TextEnrQteHa, "30")
            ' 30 t/ha × 20.00 ha = 600.00, and N, P and K are 5, 3 and 8 per tonne × 30 = 150, 90
            ' and 240.
            Assert.Equal({"600.00", "150", "90", "240"}, {Accueil.TextEnrQteTot.Text, Accueil.TextEnrN.Text, Accueil.TextEnrP.Text, Accueil.TextEnrK.Text})

            Accueil.MenuEnrEngrais.PerformClick()
            Appareil.Choisir(Accueil.ListProduit, "002")
            ' The mineral product 002 takes the SAU total, 20.75 ha.
            Assert.Equal("20.75", Accueil.TextEnrHa.Text)
            Saisir(Accueil.TextEnrQteTot, "415")
            ' Typing the total works the other way: 415 / 20.75 = 20.00 per ha, and 15 % of 20
            ' gives 3 for each nutrient.
            Assert.Equal({"20.00", "3", "3", "3"}, {Accueil.TextEnrQteHa.Text, Accueil.TextEnrN.Text, Accueil.TextEnrP.Text, Accueil.TextEnrK.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Job12_UneQuantiteNulleEstRefuseeUneSecondeSaisieContinueLaNumerotation()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Appareil.Repondre("OK")
            ' A zero per-ha quantity is refused with a message, and nothing is written: neither
            ' the activity file nor the journal.
            Enregistrer(Accueil, Accueil.MenuEnrHerb, "002", "0")
            Assert.Equal("Vérifiez la quantité Hectare", Appareil.Messages.Single())
            Assert.False(File.Exists(Appareil.Chemin("EnCours\Herbicides.txt")))
            Assert.False(File.Exists(Appareil.Chemin("EnCours\Journal.txt")))

            Enregistrer(Accueil, Accueil.MenuEnrHerb, "002", "2")
            Enregistrer(Accueil, Accueil.MenuEnrFongi, "001", "1")
            Enregistrer(Accueil, Accueil.MenuEnrHerb, "001", "3")
            ' Numbering continues within each activity file, so the herbicide records run from
            ' 00001 to 00004 over two saves. The journal, by contrast, numbers all six records
            ' across the activities.
            Assert.Equal({"00001", "00002", "00003", "00004"}, Fiches(Appareil, "EnCours\Herbicides.txt").Select(Function(f) f.Substring(0, 5)))
            Dim Journal = Fiches(Appareil, "EnCours\Journal.txt")
            Assert.Equal({"00001", "00002", "00003", "00004", "00005", "00006"}, Journal.Select(Function(f) f.Substring(0, 5)))
            ' The journal's last line points to herbicide record 00004 of parcel 00012.
            Assert.Equal("|00004|00012|", Journal(5).Substring(111))

            ' A record that cannot be written is reported, and the entry stays on screen.
            Directory.Delete(Appareil.Chemin("EnCours"), True)
            Appareil.Repondre("OK")
            Enregistrer(Accueil, Accueil.MenuEnrHerb, "001", "3")
            Assert.StartsWith("Enregistrement impossible", Appareil.Messages.Last())
            ' The panel stays open, so the entry can be saved again once writing works.
            Assert.True(Accueil.PanelEnr.Visible)
        End Using
    End Sub

End Class
