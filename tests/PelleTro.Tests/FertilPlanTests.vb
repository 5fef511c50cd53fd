''' <summary>
''' Tests of entering a fertiliser application from a parcel's fertilisation plan. Ouvert finds the
''' plan window among the open forms and returns Nothing once that window has closed. Because it
''' uses SingleOrDefault, a second open copy of the window makes the test fail. The first test
''' follows a plan line from the plan list to the entry panel, the save and the history view. The
''' second test checks the two messages that refuse listed parcels whose plans differ or are
''' missing.
''' </summary>
Public Class FertilPlanTests

    Private Shared Function Ouvert() As PelleTro.FertilPlan
        Return Application.OpenForms.OfType(Of PelleTro.FertilPlan)().SingleOrDefault()
    End Function

    <Fact>
    Public Sub Job13_LePlanDesParcellesSEnregistreCommeUnApportDEngrais()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuEnrEngraisPlans.PerformClick()
            Dim Plan = Ouvert()
            Assert.Equal({"001 Ammonitrate 33,5 150.00 50 0 0 Premier apport", "002 Engrais 15-15-15 200.00 30 30 30 Fond"},
                         Plan.ListPlan.Items.Cast(Of ListViewItem).Select(Function(l) String.Join(" ", l.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))))
            Appareil.Choisir(Plan.ListPlan, "002")
            ' Choosing a plan line closes the plan window and fills the entry panel with that
            ' line.
            Assert.Null(Ouvert())
            Assert.True(Accueil.PanelEnr.Visible)
            Assert.True(Accueil.PanelEnrNPK.Visible)
            ' The total is 200.00 × 20.75 ha = 4150.00.
            Assert.Equal({"002", "Engrais 15-15-15", "20.75", "200.00", "4150.00", "30", "30", "30", "Fond"},
                         {Accueil.TextEnrNoProd.Text, Accueil.ButtonAnnulEnrProd.Text, Accueil.TextEnrHa.Text, Accueil.TextEnrQteHa.Text, Accueil.TextEnrQteTot.Text,
                          Accueil.TextEnrN.Text, Accueil.TextEnrP.Text, Accueil.TextEnrK.Text, Accueil.TextEnrObs.Text})
            Accueil.ButtonEnr.PerformClick()

            Accueil.MenuConsRecents.PerformClick()
            Accueil.MenuConsEngrais.PerformClick()
            Assert.Equal({"00011", "00012"}, Accueil.ListHisto.Items.Cast(Of ListViewItem).Select(Function(l) l.SubItems(6).Text))
            Appareil.Choisir(Accueil.ListHisto, "00002")
            ' La Noue's record keeps its own area: 200.00 × 8.25 ha = 1650.00.
            Assert.Equal({"La Noue", "200.00", "1650.00", "30", "30", "30"}, {Accueil.TextConsParc.Text.Trim(), Accueil.TextConsQteHa.Text.Trim(), Accueil.TextConsQteTot.Text.Trim(),
                         Accueil.TextConsN.Text.Trim(), Accueil.TextConsP.Text.Trim(), Accueil.TextConsK.Text.Trim()})
        End Using
    End Sub

    <Fact>
    Public Sub Job13_DesParcellesDePlansDifferentsOuSansPlanSontRefusees()
        Using Appareil = Tests.Appareil.SansPlan()
            Dim Accueil = Appareil.Accueil()
            Accueil.MenuParcTout.PerformClick()
            Appareil.Choisir(Accueil.ListParc, "00021")
            ' One OK is queued for each of the two refusal messages below.
            Appareil.Repondre("OK", "OK")
            Accueil.MenuEnrEngraisPlans.PerformClick()
            Assert.StartsWith("Plusieurs Plans sont enregistrés", Appareil.Messages(0))
            Assert.Null(Ouvert())

            ' This header click empties the current list, so 00022 then becomes the only listed
            ' parcel.
            Appareil.ClicEntete(Accueil.ListCourParc, 3)
            Appareil.Choisir(Accueil.ListParc, "00022")
            Accueil.MenuEnrEngraisPlans.PerformClick()
            Assert.StartsWith("Aucun Plan de fertilisation", Appareil.Messages(1))
            Assert.Null(Ouvert())
        End Using
    End Sub

End Class
